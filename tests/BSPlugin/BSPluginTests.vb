''' <summary>
''' Each test gets a fresh Host that loads SampleModel.e2k from the test output folder and starts
''' the plug-in, and the constructor takes the Form1 the plug-in opened. Tests drive that form by
''' control name. Run fills in the inputs and presses RunTcr through Click. Click closes each
''' message box as it appears and records its text in Messages, and Run then reads the grid back as
''' space-joined rows. Dispose closes every window so that nothing carries over to the next test.
''' The expected figures follow from the contents of the sample model file.
''' </summary>
Public Class BSPluginTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so each test starts with its own
    ''' host and model.
    ''' </summary>
    Private ReadOnly aHost As New ETABSv1Host.Host
    Private ReadOnly aForm As Form1
    Private ReadOnly Messages As New List(Of String)

    Public Sub New()
        aHost.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleModel.e2k"))
        ' Start returns only the model, so the form is looked up among the open forms. Last takes
        ' the newest one, in case earlier windows are still open.
        aForm = Application.OpenForms.OfType(Of Form1)().Last()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the collection first, because disposing a form removes it from OpenForms
        ' during the loop.
        For Each aWindow As Form In Application.OpenForms.Cast(Of Form)().ToList()
            aWindow.Dispose()
        Next
    End Sub

    Private Function Find(Of T As Control)(ByVal Name As String) As T
        ' Searches nested controls as well and takes the first match. It throws if no control has
        ' that name.
        Return CType(aForm.Controls.Find(Name, True)(0), T)
    End Function

    Private Function Items(ByVal Name As String) As String()
        Return Find(Of ComboBox)(Name).Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>Clicks a button and closes each message box that opens, keeping its text.</summary>
    Private Sub Click(ByVal Name As String)
        ' Windows that are already open before the click go into Seen, so they are never taken for
        ' message boxes.
        Dim Seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        ' A modal message box blocks PerformClick until it closes. The timer's Tick still runs in
        ' the modal box's message loop, so it can close the box every 20 ms.
        Using Ticks As New Timer With {.Interval = 20}
            AddHandler Ticks.Tick,
                Sub()
                    For Each Box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        Dim Text As FieldInfo = Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        ' Only forms with a private msgbox_text field count as message boxes.
                        ' Seen.Add is False for a box already handled, so its text is recorded
                        ' once even if it is still in OpenForms.
                        If Text IsNot Nothing AndAlso Seen.Add(Box) Then
                            Messages.Add(CStr(Text.GetValue(Box)))
                            Box.Close()
                        End If
                    Next
                End Sub
            Ticks.Start()
            ' This returns only after every message box the click opened has been closed.
            Find(Of Button)(Name).PerformClick()
        End Using
    End Sub

    ''' <summary>Runs with the given combination and settings; gives one line per row of the grid.</summary>
    Private Function Run(ByVal Combination As String, Optional ByVal Design As Boolean = False, Optional ByVal PhiT As String = "0.75",
                         Optional ByVal MaxStep As String = "5", Optional ByVal Tolerance As String = "10",
                         Optional ByVal FromOne As Boolean = True) As String()
        If Not Design Then
            Find(Of ComboBox)("ComboBox1").Text = Combination
        Else
            Find(Of RadioButton)("RadioButton2").Checked = True
            Find(Of ComboBox)("ComboBox2").Text = Combination
        End If
        Find(Of TextBox)("TextBox1").Text = PhiT
        Find(Of TextBox)("TextBox2").Text = MaxStep
        Find(Of TextBox)("TextBox3").Text = Tolerance
        Find(Of CheckBox)("CheckBox1").Checked = FromOne
        Click("RunTcr")
        Dim Grid = Find(Of DataGridView)("DataGridView1")
        ' The last row of the grid is left out. Each remaining row becomes its cell values joined
        ' by spaces, for example "Story1 B12 DCon1 2.405 2.405 0.5009".
        Return Enumerable.Range(0, Grid.RowCount - 1).Select(
            Function(i) String.Join(" ", Grid.Rows(i).Cells.Cast(Of DataGridViewCell)().Select(Function(Cell) CStr(Cell.Value)))).ToArray()
    End Function

    <Fact>
    Public Sub StartListsTheCombinationsAndTheGridColumns()
        Assert.Equal({"DCon1", "DCon2", "Serv1"}, Items("ComboBox1"))
        Assert.Equal("DCon1", Find(Of ComboBox)("ComboBox1").Text)
        Assert.Equal({"Story", "Beam", "Load Combination", "Tu (tonf.m)", " phi*Tcr (tonf.m)", "T modifier"},
                     Find(Of DataGridView)("DataGridView1").Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText))
        Dim NoCombos As String = IO.Path.GetTempFileName()
        ' Dropping every line that contains COMBO removes the combinations and also every TORSION
        ' line, since those lines name a COMBO. A second Start must still open a visible Form1
        ' with an empty list.
        IO.File.WriteAllLines(NoCombos, IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleModel.e2k")).Where(Function(Line) Not Line.Contains("COMBO")))
        aHost.Start(NoCombos)
        ' Deleting the file straight away is possible because the model reads the whole file in
        ' its constructor.
        IO.File.Delete(NoCombos)
        Dim Opened As Form1 = Application.OpenForms.OfType(Of Form1)().Last()
        Assert.NotSame(aForm, Opened)
        Assert.True(Opened.Visible)
        Assert.Equal(0, CType(Opened.Controls.Find("ComboBox1", True)(0), ComboBox).Items.Count)
    End Sub

    <Fact>
    Public Sub DesignCombinationsListTheConcreteDesignCombinations()
        Find(Of RadioButton)("RadioButton2").Checked = True
        Assert.Equal({"All Design Combo", "DCon1", "DCon2"}, Items("ComboBox2"))
        Assert.Equal("All Design Combo", Find(Of ComboBox)("ComboBox2").Text)
    End Sub

    <Fact>
    Public Sub RunIteratesTheConcreteBeamsUnderOneCombination()
        Assert.Equal({"Story1 B12 DCon1 2.405 2.405 0.5009",
                      "Story1 B14 DCon1 3 4.76 1",
                      "Story2 B15 DCon1 2.1 2.1 0.5001",
                      "Story2 B16 DCon1 0.001 2.405 1"}, Run("DCon1"))
        Assert.Equal({"Compelete in 2nd Try!"}, Messages)
    End Sub

    <Fact>
    Public Sub AllDesignComboNamesTheGoverningCombinationOfEachBeam()
        Assert.Equal({"DCon2", "DCon1", "DCon2", "DCon2"}, Run("All Design Combo", Design:=True).Select(Function(Row) Row.Split(" "c)(2)))
    End Sub

    <Fact>
    Public Sub OneDesignCombinationIsTheOnlyOneRead()
        Assert.Equal({"Story1 B12 DCon2 2.405 2.405 0.4624", "Story1 B14 DCon2 2.8 4.76 1"}, Run("DCon2", Design:=True).Take(2))
    End Sub

    <Theory>
    <InlineData(True, "1")>
    <InlineData(False, "0.5")>
    Public Sub MaxStepZeroReportsTheStartingModifiersAndAMissedTolerance(ByVal FromOne As Boolean, ByVal B15 As String)
        ' With MaxStep 0 no step changes B15's torsion modifier. It reads 1 when the run starts
        ' from one, and 0.5 otherwise.
        Assert.EndsWith(" " & B15, Run("DCon1", MaxStep:="0", FromOne:=FromOne)(2))
        Assert.Equal({"Compelete but Tolerance Not OK!"}, Messages)
    End Sub

    <Fact>
    Public Sub ALooseToleranceCompletesInTheFirstTryAndPhiScalesTheCapacity()
        ' With phi 1, phi*Tcr for B12 reads 3.206 instead of 2.405. A tolerance of 10000 lets the
        ' first try pass with the modifier left at 1.
        Assert.Equal("Story1 B12 DCon1 4.8 3.206 1", Run("DCon1", PhiT:="1", Tolerance:="10000")(0))
        Assert.Equal({"Compelete in 1st Try!"}, Messages)
    End Sub

    <Theory>
    <InlineData("x", "5", "10")>
    <InlineData("0.75", "x", "10")>
    <InlineData("0.75", "5", "x")>
    Public Sub NonNumericInputEndsTheRunWithTheError(ByVal PhiT As String, ByVal MaxStep As String, ByVal Tolerance As String)
        Assert.Empty(Run("DCon1", False, PhiT, MaxStep, Tolerance))
        ' Any input that cannot be parsed ends the run with a single error box and an empty grid,
        ' and the RunTcr button is hidden.
        Assert.StartsWith("The following error terminated the Plugin:" & vbNewLine, Messages.Single())
        Assert.False(Find(Of Button)("RunTcr").Visible)
    End Sub

    <Fact>
    Public Sub ResultsAndAboutOpenTheirWindows()
        Run("DCon1")
        Click("Button1")
        ' Controls looks only at the top-level controls of the Form2 window.
        Dim Results = CType(Application.OpenForms.OfType(Of Form2)().Single().Controls("DataGridView1"), DataGridView)
        ' One less than RowCount, matching the rows that Run reads from Form1's grid.
        Assert.Equal(4, Results.RowCount - 1)
        Assert.Equal("B16", Results.Rows(3).Cells(1).Value)
        Click("Button2")
        Assert.Single(Application.OpenForms.OfType(Of Form3)())
    End Sub

    <Fact>
    Public Sub ClosingTellsTheHostFinish()
        aForm.Close()
        ' Status starts at -1, so a 0 shows that closing Form1 called Finish with 0.
        Assert.Equal(0, aHost.Status)
    End Sub
End Class
