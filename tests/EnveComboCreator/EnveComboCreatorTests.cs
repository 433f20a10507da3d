using System;
using System.ComponentModel;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

public class EnveComboCreatorTests : IDisposable
{
    readonly Host host = new Host();
    readonly ETABSv17.cSapModel model;
    readonly Form form;

    public EnveComboCreatorTests()
    {
        model = host.Start(new[] { "DCon2", "Wind1", "DCon1" });
        form = Application.OpenForms.OfType<EnveComboCreator.Form1>().Last();
    }

    public void Dispose() { form.Dispose(); }

    T Find<T>(string name) where T : Control { return (T)form.Controls.Find(name, true)[0]; }

    string[] Items(string listBox) { return Find<ListBox>(listBox).Items.Cast<string>().ToArray(); }

    void Click(string button) { Dialogs.Run(Find<Button>(button).PerformClick, Dialogs.Boxes()); }

    void Import(params string[] selected)
    {
        Click("Button2");
        foreach (string name in selected)
            Find<ListBox>("ListBox1").SetSelected(Array.IndexOf(Items("ListBox1"), name), true);
    }

    [Fact]
    public void StartOpensForm1()
    {
        Assert.True(form.Visible);
        Assert.Equal("EnveComboCreator", form.Text);
    }

    [Fact]
    public void ImportListsTheModelsCombinationsSorted()
    {
        Click("Button2");
        Assert.Equal(new[] { "DCon1", "DCon2", "Wind1" }, Items("ListBox1"));
        Assert.Equal(new[] { "Load Combinations Imported" }, Dialogs.Messages);
        Import("DCon1");
        Click("Button1");
        Click("Button2");
        Assert.Equal(new[] { "DCon2", "Wind1" }, Items("ListBox1"));
        Assert.Equal(new[] { "DCon1" }, Items("ListBox2"));
    }

    [Fact]
    public void SingleArrowsMoveOnlyTheFirstSelectedCombination()
    {
        Import("DCon2", "Wind1");
        Click("Button1");
        Assert.Equal(new[] { "DCon2" }, Items("ListBox2"));
        Assert.Equal(new[] { "DCon1", "Wind1" }, Items("ListBox1"));
        Find<ListBox>("ListBox2").SetSelected(0, true);
        Click("Button6");
        Assert.Equal(new[] { "DCon1", "DCon2", "Wind1" }, Items("ListBox1"));
        Assert.Empty(Items("ListBox2"));
    }

    [Fact]
    public void DoubleArrowsMoveEverySelectedCombination()
    {
        Import("Wind1", "DCon1");
        Click("Button3");
        Assert.Equal(new[] { "DCon1", "Wind1" }, Items("ListBox2"));
        Assert.Equal(new[] { "DCon2" }, Items("ListBox1"));
        Find<ListBox>("ListBox2").SetSelected(0, true);
        Find<ListBox>("ListBox2").SetSelected(1, true);
        Click("Button5");
        Assert.Equal(new[] { "DCon1", "DCon2", "Wind1" }, Items("ListBox1"));
        Assert.Empty(Items("ListBox2"));
    }

    [Theory]
    [InlineData("Button1")]
    [InlineData("Button3")]
    [InlineData("Button6")]
    [InlineData("Button5")]
    public void MoveWithNothingSelectedAsksForASelection(string button)
    {
        Import();
        Click(button);
        Assert.Equal(new[] { "Please select a Load Combination" }, Dialogs.Messages);
        Assert.Equal(3, Items("ListBox1").Length);
    }

    [Fact]
    public void AddCreatesAnEnvelopeOfTheRightList()
    {
        Import("DCon1", "Wind1");
        Click("Button3");
        Find<TextBox>("TextBox1").Text = "ENV";
        Click("Button4");
        Assert.Equal(new[] { "ENV has been successfully added" }, Dialogs.Messages);
        Assert.EndsWith("ENV  type 1" + Environment.NewLine
            + "    LoadCombo  DCon1  1" + Environment.NewLine
            + "    LoadCombo  Wind1  1" + Environment.NewLine, Host.Report(model));
        Find<TextBox>("TextBox1").Text = "DCon2";
        Click("Button4");
        Assert.Equal(new[] { "DCon2 could not be added" }, Dialogs.Messages);
        Assert.StartsWith("DCon2  type 0" + Environment.NewLine + "Wind1", Host.Report(model));
    }

    [Theory]
    [InlineData(true)]
    [InlineData(false)]
    public void ClosingTellsTheHostFinish(bool closeButton)
    {
        if (closeButton) Find<Button>("Button7").PerformClick();
        else form.Close();
        Assert.Equal(0, host.Status);
    }

    [Fact]
    public void YoutubeLinkHandsItsAddressToProcessStart()
    {
        // Mono here finds no opener for the address and throws from Process.Start.
        var link = Find<LinkLabel>("LinkLabel2");
        var error = Assert.Throws<TargetInvocationException>(() =>
            typeof(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(link, new object[] { new LinkLabelLinkClickedEventArgs(link.Links[0]) }));
        Assert.IsType<Win32Exception>(error.InnerException);
        Assert.Contains("Process.Start", error.InnerException.StackTrace);
    }
}
