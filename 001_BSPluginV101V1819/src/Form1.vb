' Runs an ETABS plugin window that repeatedly rescales the torsion stiffness modifier of concrete
' beams until each beam's design torsion Tu is close to a computed cracking torque phi*Tcr. The
' host has to pass the model and callback through setSapModel before the form loads, because
' Form1_Load unlocks and saves the model and lists its response combinations straight away. RunTcr
' starts TCR, which picks the beams, then repeats a cycle: run the analysis, read the torsion for
' the chosen combination(s), compute a new modifier per beam. It stops once the largest mismatch
' falls under the tolerance or the pass limit is reached, and writes one grid row per beam.
' Choosing the design-combo option fills the second list by scanning the saved model file's text,
' and Button1 copies the finished grid into a Form2 window.
Imports ETABSv1
Imports System.IO


Public Class Form1


    ' The cPlugin parent that contains this form
    Protected ParentPluginObject As cPlugin

    ' A reference to the SapModel object
    Protected SapModel As cSapModel

    ' The interface to Sap
    Protected ISapPlugin As cPluginCallback

    ' Subroutine to set this form's reference to the main plugin object
    Public Sub setParentPluginObject(ByRef inParentPluginObject As cPlugin)
        ParentPluginObject = inParentPluginObject
    End Sub

    ' Subroutine to set this form's references to the Sap objects
    Public Sub setSapModel(ByRef inSapModel As cSapModel, ByRef inISapPlugin As cPluginCallback)
        ' Both references must be set before the form is shown: Form1_Load and every later handler
        ' call into SapModel, and Form1_Closing calls ISapPlugin.
        SapModel = inSapModel
        ISapPlugin = inISapPlugin
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' set the finished flag for this object so the plugin will fully unload
        ISapPlugin.Finish(0)
    End Sub

    ''' <summary>
    ''' Works wholly in kgf and cm; torques are kgf·cm until they are divided by 100000 for display.
    ''' Any exception, including bad text in the input boxes, goes up to the Catch in
    ''' RunTcr_Click_1. On success it leaves through Exit Sub. Otherwise it ends after the final
    ''' pass, with the model holding the last modifiers it applied.
    ''' </summary>
    Private Sub TCR()
        Dim ret As Integer = -1
        Dim NumberNames As Long
        Dim MyName() As String
        Dim FrameIndex As Integer
        Dim ComboCount As Integer
        Dim NumberSelected As Integer

        Dim SelectedFrames() As String
        Dim Def As Long
        Dim Ori As Long
        Dim i As Integer
        Dim j As Integer
        Dim Tu() As Double
        Dim PhiTcr() As Single
        Dim RecProp As String
        Dim RecMaterial As String
        Dim SAuto As String
        Dim RecFileName As String
        Dim Comment As String
        Dim GUID As String
        Dim t2 As Double
        Dim t3 As Double
        Dim Color As Long
        Dim SSType As Long
        Dim SSHysType As Long
        Dim FC As Double
        Dim IsLightweight As Boolean
        Dim FcsFactor As Double
        Dim StrainAtFc As Double
        Dim StrainUltimate As Double
        Dim FrictionAngle As Double
        Dim DilatationalAngle As Double
        Dim phiT As Single

        Dim FMaxStep As Integer
        Dim Modifier() As Double
        Dim PropModifier() As Double
        Dim NewModifier() As Double
        Dim MaxError As Double
        Dim MaxTolerance As Single
        Dim MaxValue() As Double
        Dim MaxComboIndex() As Integer
        Dim DName() As String
        Dim LName() As String
        Dim TUAll() As Double
        Dim NumResults As Long
        Dim ItemTypeElm As eItemTypeElm
        Dim Obj() As String
        Dim ObjSta() As Double
        Dim Elm() As String
        Dim ElmSta() As Double
        Dim LoadCase() As String
        Dim eStep() As String
        Dim StepNum() As Double
        Dim P() As Double
        Dim V2() As Double
        Dim V3() As Double
        Dim Tor() As Double
        Dim M2() As Double
        Dim M3() As Double

        ' CDbl throws on empty or non-numeric text, and this runs before the model is unlocked or
        ' changed.
        phiT = CDbl(TextBox1.Text)
        ' The tolerance is compared with differences in kgf·cm, so the entered value is scaled by
        ' 100, which treats it as kgf·m.
        MaxTolerance = CDbl(TextBox3.Text) * 100
        ' Analysis results lock the model, so it must be unlocked before any modifier is written.
        ret = SapModel.SetModelIsLocked(False)
        ' Every force, dimension and f'c below is read in kgf and cm. The formula at PhiTcr
        ' and the /100000 conversion to tonf.m depend on this unit setting.
        ret = SapModel.SetPresentUnits(eUnits.kgf_cm_C)

        ' get the list of all frames
        ret = SapModel.FrameObj.GetNameList(NumberNames, MyName)

        NumberSelected = 0
        ' SelectedFrames grows by one slot per match through ReDim Preserve, so its order follows
        ' the order of the model's name list.
        For FrameIndex = 0 To NumberNames - 1
            ' get the frame obj design procedure
            ret = SapModel.FrameObj.GetDesignProcedure(MyName(FrameIndex), Def)

            ' Only frames with concrete frame design (procedure 2) and beam orientation (2) are
            ' kept. With none, NumberSelected stays 0 and no frame loop runs.
            If Def = 2 Then
                ret = SapModel.FrameObj.GetDesignOrientation(MyName(FrameIndex), Ori)
                If Ori = 2 Then

                    ReDim Preserve SelectedFrames(NumberSelected)
                    SelectedFrames(NumberSelected) = MyName(FrameIndex)
                    NumberSelected = NumberSelected + 1
                End If
            End If
        Next FrameIndex

        ' Resets the torsion entry (index 3 of the API's modifier array) on each selected beam's
        ' section property to 1, so the frame-object modifier alone sets the beam's torsion
        ' stiffness. Beams that share a section reset the same property more than once, which has
        ' no further effect.
        For FrameIndex = 0 To NumberSelected - 1
            ret = SapModel.FrameObj.GetSection(SelectedFrames(FrameIndex), RecProp, SAuto)
            ret = SapModel.PropFrame.GetModifiers(RecProp, PropModifier)
            PropModifier(3) = 1
            ret = SapModel.PropFrame.SetModifiers(RecProp, PropModifier)
        Next

        ' The count includes the "All Design Combo" entry at index 0 when the second list has been
        ' filled.
        ComboCount = ComboBox2.Items.Count

        ' Every per-beam array gets NumberSelected+1 slots because ReDim takes an upper bound, so
        ' the last slot is never used.
        ReDim NewModifier(NumberSelected)
        ReDim TUAll(ComboCount)
        ReDim MaxComboIndex(NumberSelected)
        ReDim LName(NumberSelected)
        ReDim DName(NumberSelected)
        ReDim Tu(NumberSelected)
        ReDim PhiTcr(NumberSelected)
        ReDim MaxValue(NumberSelected)

        ' When checked, the iteration starts from an uncracked torsion modifier of 1; otherwise it
        ' starts from whatever frame modifiers the model already holds.
        If CheckBox1.Checked = True Then
            For i = 0 To NumberSelected - 1
                ret = SapModel.FrameObj.GetModifiers(SelectedFrames(i), Modifier)
                Modifier(3) = 1
                ret = SapModel.FrameObj.SetModifiers(SelectedFrames(i), Modifier)
            Next i
        End If

        FMaxStep = 1
        ' With a limit of N in TextBox2 the loop makes up to N+1 passes. Example: N=3 gives passes
        ' 1–4; modifiers can change after passes 1, 2 and 3, and pass 4 only checks the last ones.
        While FMaxStep < CDbl(TextBox2.Text) + 2
            ret = SapModel.Analyze.RunAnalysis
            For FrameIndex = 0 To NumberSelected - 1
                ret = SapModel.FrameObj.GetModifiers(SelectedFrames(FrameIndex), Modifier)
                ret = SapModel.FrameObj.GetSection(SelectedFrames(FrameIndex), RecProp, SAuto)
                ret = SapModel.FrameObj.GetLabelFromName(SelectedFrames(FrameIndex), DName(FrameIndex), LName(FrameIndex))
                ' t3 is the depth and t2 the width in cm; FC comes back in kgf/cm² under the units
                ' set above.
                ret = SapModel.PropFrame.GetRectangle(RecProp, RecFileName, RecMaterial, t3, t2, Color, Comment, GUID)
                ret = SapModel.PropMaterial.GetOConcrete(RecMaterial, FC, IsLightweight, FcsFactor, SSType, SSHysType, StrainAtFc, StrainUltimate, FrictionAngle, DilatationalAngle)

                ' Converts f'c to MPa, applies (1/3)·phi·sqrt(f'c)·Acp²/Pcp and converts back to
                ' kgf·cm. Example: a 30×50 cm beam, f'c 280 and phi 0.75 give sqrt(27.46)=5.240
                ' and Acp²/Pcp=2,250,000/160=14,062.5. Then 0.25·5.240·14,062.5·10.197 ≈ 187,850
                ' kgf·cm, shown as 1.879 tonf·m.
                PhiTcr(FrameIndex) = ((1 / 3) * phiT * (FC * 9.80665 / 100) ^ 0.5 * (t3 * t2) ^ 2 / (2 * (t3 + t2))) * 100 / 9.80665
                ' Clears output selections from the previous beam or pass, so the torsion read
                ' next comes only from the combination(s) chosen below.
                ret = SapModel.Results.Setup.DeselectAllCasesAndCombosForOutput
                If RadioButton1.Checked = True Then 'select one
                    ret = SapModel.Results.Setup.SetComboSelectedForOutput(ComboBox1.Text, True)
                    ret = SapModel.Results.FrameForce(SelectedFrames(FrameIndex), ItemTypeElm, NumResults, Obj, ObjSta, Elm, ElmSta, LoadCase, eStep, StepNum, P, V2, V3, Tor, M2, M3)
                    ReDim Tor(NumResults)
                    For i = 0 To NumResults - 1
                        Tor(i) = 0
                    Next
                    ret = SapModel.Results.FrameForce(SelectedFrames(FrameIndex), ItemTypeElm, NumResults, Obj, ObjSta, Elm, ElmSta, LoadCase, eStep, StepNum, P, V2, V3, Tor, M2, M3)
                    ' Tu is the largest absolute torsion over every station and step returned for
                    ' this beam.
                    Tu(FrameIndex) = 0
                    For i = 0 To NumResults - 1
                        If Tu(FrameIndex) < Math.Abs(Tor(i)) Then
                            Tu(FrameIndex) = Math.Abs(Tor(i))
                        End If
                    Next
                Else 'all design combo
                    If ComboBox2.Text = "All Design Combo" Then
                        ' Starts at 1 to skip the "All Design Combo" entry. Selections are not
                        ' cleared between combos, so TUAll(j) is the maximum over combos 1 to j
                        ' and never decreases.
                        For j = 1 To ComboCount - 1
                            ret = SapModel.Results.Setup.SetComboSelectedForOutput(ComboBox2.Items(j), True)
                            ret = SapModel.Results.FrameForce(SelectedFrames(FrameIndex), ItemTypeElm, NumResults, Obj, ObjSta, Elm, ElmSta, LoadCase, eStep, StepNum, P, V2, V3, Tor, M2, M3)
                            TUAll(j) = 0
                            For i = 0 To NumResults - 1
                                If TUAll(j) < Math.Abs(Tor(i)) Then
                                    TUAll(j) = Math.Abs(Tor(i))
                                End If
                            Next i
                        Next j
                        ' TUAll(0) is never written and stays 0. Because the comparison is strict
                        ' and TUAll only grows, the first j that reaches the overall maximum is
                        ' kept, and that is the combo producing it. If every value is 0, index 1
                        ' is reported.
                        Tu(FrameIndex) = 0
                        MaxComboIndex(FrameIndex) = 1
                        For j = 0 To ComboCount - 1
                            If Tu(FrameIndex) < TUAll(j) Then
                                Tu(FrameIndex) = TUAll(j)
                                MaxComboIndex(FrameIndex) = j
                            End If
                        Next j

                    Else 'only one design combo
                        ret = SapModel.Results.Setup.SetComboSelectedForOutput(ComboBox2.Text, True)
                        ret = SapModel.Results.FrameForce(SelectedFrames(FrameIndex), ItemTypeElm, NumResults, Obj, ObjSta, Elm, ElmSta, LoadCase, eStep, StepNum, P, V2, V3, Tor, M2, M3)
                        Tu(FrameIndex) = 0
                        For i = 0 To NumResults - 1
                            If Tu(FrameIndex) < Math.Abs(Tor(i)) Then
                                Tu(FrameIndex) = Math.Abs(Tor(i))
                            End If
                        Next i
                    End If
                End If

                ' Torsion under 100 kgf·cm (0.001 tonf·m) is treated as none, so the beam returns
                ' to full stiffness. Its MaxValue is left as it was.
                If Tu(FrameIndex) < 100 Then
                    NewModifier(FrameIndex) = 1
                Else
                    ' Scales the current modifier by phi*Tcr/Tu. Example: modifier 1, Tu 375,700
                    ' and phi*Tcr 187,850 give 0.5, with a mismatch of 187,850 kgf·cm.
                    If Tu(FrameIndex) > PhiTcr(FrameIndex) Then
                        NewModifier(FrameIndex) = Modifier(3) * PhiTcr(FrameIndex) / Tu(FrameIndex)
                    Else
                        ' Same ratio, but here Tu is no more than phi*Tcr, so the ratio is at
                        ' least 1. The result is capped at 1: a modifier of 0.5 with ratio 1.5
                        ' becomes 0.75, and with ratio 3 it is capped at 1.
                        NewModifier(FrameIndex) = Modifier(3) * PhiTcr(FrameIndex) / Tu(FrameIndex)
                        If NewModifier(FrameIndex) > 1 Then
                            NewModifier(FrameIndex) = 1
                        End If
                    End If
                    ' Beams brought back to a modifier of 1 add nothing to the error, even if Tu
                    ' is still below phi*Tcr.
                    If NewModifier(FrameIndex) = 1 Then
                        MaxValue(FrameIndex) = 0
                    Else
                        MaxValue(FrameIndex) = Math.Abs(PhiTcr(FrameIndex) - Tu(FrameIndex))
                    End If
                End If
            Next FrameIndex
            ' The largest per-beam mismatch |phi*Tcr − Tu| in kgf·cm decides whether the whole set
            ' has converged.
            MaxError = 0
            For FrameIndex = 0 To NumberSelected - 1
                If MaxValue(FrameIndex) > MaxError Then
                    MaxError = MaxValue(FrameIndex)
                End If
            Next
            ' No update on the last pass (N+1), so the final check runs on the modifiers the
            ' previous pass applied.
            If FMaxStep < CDbl(TextBox2.Text) + 1 And MaxError > MaxTolerance Then
                ret = SapModel.SetModelIsLocked(False)
                For FrameIndex = 0 To NumberSelected - 1
                    ret = SapModel.FrameObj.GetModifiers(SelectedFrames(FrameIndex), Modifier)
                    Modifier(3) = NewModifier(FrameIndex)
                    ret = SapModel.FrameObj.SetModifiers(SelectedFrames(FrameIndex), Modifier)
                Next FrameIndex
            End If
            ' Grid rows are addressed by FrameIndex just after each Add, so this relies on the
            ' grid being empty at the start, as Form1_Load leaves it.
            If MaxError < MaxTolerance Then
                For FrameIndex = 0 To NumberSelected - 1
                    DataGridView1.Rows.Add()
                    DataGridView1.Rows(FrameIndex).Cells(0).Value = LName(FrameIndex)
                    DataGridView1.Rows(FrameIndex).Cells(1).Value = DName(FrameIndex)
                    If RadioButton1.Checked = True Then
                        DataGridView1.Rows(FrameIndex).Cells(2).Value = ComboBox1.Text
                    Else
                        If ComboBox2.Text <> "All Design Combo" Then
                            DataGridView1.Rows(FrameIndex).Cells(2).Value = ComboBox2.Text
                        Else
                            DataGridView1.Rows(FrameIndex).Cells(2).Value = ComboBox2.Items(MaxComboIndex(FrameIndex))
                        End If
                    End If
                    DataGridView1.Rows(FrameIndex).Cells(3).Value = Math.Round(Tu(FrameIndex) / 100000, 3)  'To Ton.m
                    DataGridView1.Rows(FrameIndex).Cells(4).Value = Math.Round(PhiTcr(FrameIndex) / 100000.0, 3) 'To Ton.m 
                    ' Reads back the modifier stored in the model. On this branch nothing was
                    ' changed during the pass, so it is the value the last analysis used.
                    ret = SapModel.FrameObj.GetModifiers(SelectedFrames(FrameIndex), Modifier)
                    DataGridView1.Rows(FrameIndex).Cells(5).Value = Math.Round(Modifier(3), 4)
                Next
                Select Case FMaxStep
                    Case 1
                        MsgBox("Compelete in 1st Try!")
                    Case 2
                        MsgBox("Compelete in 2nd Try!")
                    Case 3
                        MsgBox("Compelete in 3rd Try!")
                    Case Else
                        MsgBox("Compelete in " & FMaxStep & " th Try!")
                End Select

                Exit Sub
            ElseIf FMaxStep = CDbl(TextBox2.Text) + 1 Then
                For FrameIndex = 0 To NumberSelected - 1
                    DataGridView1.Rows.Add()
                    DataGridView1.Rows(FrameIndex).Cells(0).Value = LName(FrameIndex)
                    DataGridView1.Rows(FrameIndex).Cells(1).Value = DName(FrameIndex)
                    If RadioButton1.Checked = True Then
                        DataGridView1.Rows(FrameIndex).Cells(2).Value = ComboBox1.Text
                    Else
                        If ComboBox2.Text <> "All Design Combo" Then
                            DataGridView1.Rows(FrameIndex).Cells(2).Value = ComboBox2.Text
                        Else
                            DataGridView1.Rows(FrameIndex).Cells(2).Value = ComboBox2.Items(MaxComboIndex(FrameIndex))
                        End If
                    End If
                    DataGridView1.Rows(FrameIndex).Cells(3).Value = Math.Round(Tu(FrameIndex) / 100000, 3)  'To Ton.m
                    DataGridView1.Rows(FrameIndex).Cells(4).Value = Math.Round(PhiTcr(FrameIndex) / 100000.0, 3) 'To Ton.m
                    ret = SapModel.FrameObj.GetModifiers(SelectedFrames(FrameIndex), Modifier)
                    DataGridView1.Rows(FrameIndex).Cells(5).Value = Math.Round(Modifier(3), 4)
                Next
                MsgBox("Compelete but Tolerance Not OK!")
            End If
            FMaxStep = FMaxStep + 1
        End While

    End Sub

    ''' <summary>
    ''' Runs once when the form opens. The first list gets every response combination; the second
    ''' stays empty until the design-combo option is chosen.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Initial Load
        Dim ret As Integer = -1

        ' unlock model
        ret = SapModel.SetModelIsLocked(False)

        ' save
        ret = SapModel.File.Save("")

        ' initialize combobox
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()

        ' enumerate load combinations
        Dim NumberCombos As Integer
        Dim MyCombos() As String
        ret = SapModel.RespCombo.GetNameList(NumberCombos, MyCombos)

        ' populate combo boxes
        If NumberCombos > 0 Then
            ComboBox1.Items.AddRange(MyCombos)
            ' Preselects the first combination so TCR always has a name to use in single-combo
            ' mode.
            ComboBox1.Text = ComboBox1.Items.Item(0)
        End If

        ' DataGridView
        DataGridView1.Rows.Clear()
        DataGridView1.Columns.Clear()
        ' The six columns match the cell indices 0–5 that TCR writes and Button1_Click_2 copies.
        DataGridView1.Columns.Add("col1", "Story")
        DataGridView1.Columns.Add("col2", "Beam")
        DataGridView1.Columns.Add("col3", "Load Combination")
        DataGridView1.Columns.Add("col4", "Tu (tonf.m)")
        DataGridView1.Columns.Add("col5", " phi*Tcr (tonf.m)")
        DataGridView1.Columns.Add("col6", "T modifier")
    End Sub
    ''' <summary>
    ''' The controls are locked whether TCR succeeds or fails, so each form instance runs the
    ''' iteration only once. After that, only exporting the results is offered.
    ''' </summary>
    Private Sub RunTcr_Click_1(sender As Object, e As EventArgs) Handles RunTcr.Click

        Try
            Call TCR()
        Catch ex As Exception
            MsgBox("The following error terminated the Plugin:" & vbNewLine & ex.Message)
        End Try
        RunTcr.Visible = False
        Button1.Visible = True
        ComboBox1.Enabled = False
        ComboBox2.Enabled = False
        RadioButton1.Enabled = False
        RadioButton2.Enabled = False
        TextBox1.Enabled = False
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        CheckBox1.Enabled = False
    End Sub

    Private Sub Button1_Click_2(sender As Object, e As EventArgs) Handles Button1.Click
        Dim NewForm As New Form2
        Dim i As Integer

        NewForm.Show()
        NewForm.DataGridView1.Rows.Clear()
        NewForm.DataGridView1.Columns.Clear()
        NewForm.DataGridView1.Columns.Add("col1", "Story")
        NewForm.DataGridView1.Columns.Add("col2", "Beam")
        NewForm.DataGridView1.Columns.Add("col3", "Load Combination")
        NewForm.DataGridView1.Columns.Add("col4", "Tu (tonf.m)")
        NewForm.DataGridView1.Columns.Add("col5", " phi*Tcr (tonf.m)")
        NewForm.DataGridView1.Columns.Add("col6", "T modifier")

        ' Stops at RowCount-2, so the grid's last row is left out; that row is the empty new-row
        ' entry when user row adding is on.
        For i = 0 To DataGridView1.RowCount - 2
            NewForm.DataGridView1.Rows().Add()
            NewForm.DataGridView1.Rows(i).Cells(0).Value = DataGridView1.Rows(i).Cells(0).Value
            NewForm.DataGridView1.Rows(i).Cells(1).Value = DataGridView1.Rows(i).Cells(1).Value
            NewForm.DataGridView1.Rows(i).Cells(2).Value = DataGridView1.Rows(i).Cells(2).Value
            NewForm.DataGridView1.Rows(i).Cells(3).Value = DataGridView1.Rows(i).Cells(3).Value
            NewForm.DataGridView1.Rows(i).Cells(4).Value = DataGridView1.Rows(i).Cells(4).Value
            NewForm.DataGridView1.Rows(i).Cells(5).Value = DataGridView1.Rows(i).Cells(5).Value
        Next i
    End Sub

    Private Sub RadioButton1_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ComboBox1.Enabled = True
        ComboBox2.Enabled = False
    End Sub

    Private Sub RadioButton2_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        ComboBox1.Enabled = False
        ComboBox2.Enabled = True
        Dim ret As Integer = -1
        ' The model file is read as text before the save below, so the combo list reflects the
        ' file as it was last saved.
        Dim FileText As String = System.IO.File.ReadAllText(SapModel.GetModelFilename())
        Dim FileTextLines As Integer = System.IO.File.ReadAllLines(SapModel.GetModelFilename()).Length 'get number of lines in file
        Dim Lines() As String
        Dim i As Integer
        Dim j As Integer

        ComboBox2.Items.Clear()
        ' save
        ret = SapModel.File.Save("")

        Lines = Split(FileText, vbNewLine)
        j = -1
        ' Index 0 is a fixed entry that TCR recognises by its text and skips when it loops over
        ' combos.
        ComboBox2.Items.Add("All Design Combo")

        ' A name is taken from line i when line i-1 contains the design-combo marker beyond its
        ' first character. Mid starts at character 10 and ends two characters before the next
        ' space. Example: for "  COMBO ""D1""  …" the space is at position 13, the length is 2,
        ' and the result is D1 without the closing quote.
        For i = 10 To FileTextLines - 1 Step 1
            j = Lines(i - 1).IndexOf("DESIGN ""Concrete""  COMBOTYPE")
            If j > 0 Then
                ComboBox2.Items.Add(Mid(Lines(i), 10, InStr(10, Lines(i), " ") - 11))
            End If
        Next

        ' Selects "All Design Combo" by default, which is why TCR checks every listed design combo
        ' unless the user picks one.
        ComboBox2.Text = ComboBox2.Items.Item(0)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim NewForm3 As New Form3

        NewForm3.Show()
    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs) Handles GroupBox2.Enter

    End Sub
End Class
