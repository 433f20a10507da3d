using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using WindowsFormsApplication1;
using Xunit;

public class SpectrumTests : IDisposable
{
    readonly Form1 form = new Form1();

    public SpectrumTests() { form.Show(); }

    public void Dispose() { form.Dispose(); }

    System.Windows.Forms.DataVisualization.Charting.DataPointCollection Points(string series)
    {
        return form.chart1.Series[series].Points;
    }

    void MoveMouse(int x)
    {
        typeof(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic | BindingFlags.Instance)
            .Invoke(form.chart1, new object[] { new MouseEventArgs(MouseButtons.None, 0, x, 100, 0) });
    }

    string Export(Action<Form2> choose)
    {
        string path = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".txt");
        Dialogs.Run(form.button4.PerformClick, f =>
        {
            if (f is Form2 dialog) { choose(dialog); dialog.button1.PerformClick(); }
            else Dialogs.Save(form.saveFileDialog1, path);
        });
        string text = File.ReadAllText(path);
        File.Delete(path);
        return text;
    }

    [Fact]
    public void StartShowsThirdEditionForSoilThreeAndHighRisk()
    {
        Assert.Equal("Spectrum (2800 Code)", form.Text);
        Assert.Equal("2.168", form.label5.Text);
        Assert.Equal(2.75, Points("S1")[1].YValues[0]);
        Assert.Empty(Points("S2"));
        Assert.Equal(1, Points("S4").Single().XValue);
    }

    [Fact]
    public void EditionButtonsRedrawTheirCurvesAndReadouts()
    {
        form.radioButton2.Checked = true;
        Assert.Empty(Points("S1"));
        Assert.NotEmpty(Points("S2"));
        Assert.Equal("2.047", form.label6.Text);
        Assert.Equal("4", form.label9.Text);
        form.radioButton11.Checked = true;
        Assert.NotEmpty(Points("S1"));
        Assert.NotEmpty(Points("S2"));
        Assert.Equal("3", form.label9.Text);
    }

    [Theory]
    [InlineData("radioButton3", "radioButton9", 0.1, 0.4, 2.5)]
    [InlineData("radioButton4", "radioButton9", 0.1, 0.5, 2.5)]
    [InlineData("radioButton5", "radioButton10", 0.15, 0.7, 2.75)]
    [InlineData("radioButton6", "radioButton7", 0.15, 1.0, 3.25)]
    [InlineData("radioButton6", "radioButton9", 0.15, 1.0, 2.75)]
    public void SoilAndRiskSetThePlateau(string soil, string risk, double t0, double ts, double plateau)
    {
        ((RadioButton)form.Controls.Find(soil, true)[0]).Checked = true;
        ((RadioButton)form.Controls.Find(risk, true)[0]).Checked = true;
        Assert.Equal(new[] { t0, ts }, new[] { Points("S1")[1].XValue, Points("S1")[2].XValue });
        Assert.Equal(plateau, Points("S1")[2].YValues[0], 9);
    }

    [Fact]
    public void MouseMovesTheMarkerAndReadouts()
    {
        MoveMouse(44 + 2 * 80);
        Assert.Equal("2", form.label8.Text);
        Assert.Equal(2, Points("S4").Single().XValue);
        Assert.Equal("1.366", form.label5.Text);
        MoveMouse(30);
        Assert.Empty(Points("S4"));
        Assert.Equal("2", form.label8.Text);
    }

    [Theory]
    [InlineData("radioButton11", "radioButton9", 0.1, "2.167", "2.2")]
    [InlineData("radioButton2", "radioButton9", 2.35, null, "1.106")]
    [InlineData("radioButton2", "radioButton7", 2.35, null, "0.967")]
    [InlineData("radioButton2", "radioButton9", 4.5, null, "0.727")]
    [InlineData("radioButton2", "radioButton8", 4.5, null, "0.582")]
    public void MarkerFollowsEachBranchOfTheCurve(string edition, string risk, double t, string third, string fourth)
    {
        ((RadioButton)form.Controls.Find(edition, true)[0]).Checked = true;
        ((RadioButton)form.Controls.Find(risk, true)[0]).Checked = true;
        MoveMouse(44 + (int)Math.Round(t * 80));
        if (third != null) Assert.Equal(third, form.label5.Text);
        Assert.Equal(fourth, form.label6.Text);
        Assert.Equal(t, Points("S5").Single().XValue, 9);
    }

    [Fact]
    public void ExportWritesTheChosenCurve()
    {
        form.radioButton11.Checked = true;
        string[] lines = Export(dialog => { }).Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries);
        Assert.Equal(new[] { "0          1", "0.15       2.75", "0.7        2.75" }, lines.Take(3));
        Assert.StartsWith("0.8        2.51", lines[12]);
        Assert.StartsWith("5          0.74", lines.Last());
        MoveMouse(44 + 2 * 80);
        Assert.Equal(2, Points("S5").Single().XValue);
    }

    [Fact]
    public void FourthEditionExportRunsToPeriodFourWhateverTheLastPeriod()
    {
        form.radioButton2.Checked = true;
        string[] lines = Export(dialog =>
        {
            Assert.True(dialog.radioButton2.Checked);
            dialog.textBox1.Text = "3";
            dialog.textBox2.Text = "0.05";
        }).Split(new[] { Environment.NewLine }, StringSplitOptions.RemoveEmptyEntries);
        Assert.Equal(new[] { "0          1.1", "0.05       1.65", "0.1        2.2", "0.15       2.75" }, lines.Take(4));
        Assert.StartsWith("4          0.818", lines.Last());
    }

    [Fact]
    public void AboutOpensForm3()
    {
        Form opened = null;
        Dialogs.Run(form.button3.PerformClick, f => { opened = f; f.Close(); });
        Assert.IsType<Form3>(opened);
    }
}
