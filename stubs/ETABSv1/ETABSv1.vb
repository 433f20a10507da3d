' Stand-in for the ETABS v18/19 API (namespace ETABSv1), which is not to be had here. It holds only
' what the torsion plug-in calls. Its model is read from a text model file: materials, rectangular
' frame sections, frames, load combinations and, for each frame and combination, the torsion at
' its output stations when every torsion modifier is 1. RunAnalysis is a plain stand-in for the
' analysis: it scales those torsions by the frame's and the section's torsion modifiers.

Public Enum eUnits
    kgf_cm_C
End Enum

Public Enum eItemTypeElm
    ObjectElm
End Enum

''' <summary>Handed to the plug-in by the host, which learns from Finish that the plug-in ended.</summary>
Public Interface cPluginCallback
    Sub Finish(ByVal iVal As Integer)
End Interface

Public Class cSapModel
    Friend Class Frame
        Public Label, Story, Section As String
        Public DesignProcedure, Orientation As Integer
        Public Modifiers() As Double = {1, 1, 1, 1, 1, 1, 1, 1}
    End Class

    Friend Class Section
        Public Material As String
        Public T3, T2 As Double
        Public Modifiers() As Double = {1, 1, 1, 1, 1, 1, 1, 1}
    End Class

    Private ReadOnly ModelFile As String
    Friend ReadOnly Materials As New Dictionary(Of String, Double)
    Friend ReadOnly Sections As New Dictionary(Of String, Section)
    Friend ReadOnly Frames As New Dictionary(Of String, Frame)
    Friend ReadOnly Combos As New List(Of String)
    ' The file's torsions, and those of the last analysis, by frame name & vbTab & combination.
    Friend ReadOnly Torsions As New Dictionary(Of String, Double())
    Friend ReadOnly Analysed As New Dictionary(Of String, Double())

    Public ReadOnly Property File As New cFile
    Public ReadOnly Property FrameObj As cFrameObj
    Public ReadOnly Property PropFrame As cPropFrame
    Public ReadOnly Property PropMaterial As cPropMaterial
    Public ReadOnly Property RespCombo As cCombo
    Public ReadOnly Property Analyze As cAnalyze
    Public ReadOnly Property Results As cAnalysisResults

    ''' <summary>Reads the model file: one item per line, a keyword, a quoted name, then pairs.</summary>
    Public Sub New(ByVal FileName As String)
        ModelFile = FileName
        FrameObj = New cFrameObj(Me)
        PropFrame = New cPropFrame(Me)
        PropMaterial = New cPropMaterial(Me)
        RespCombo = New cCombo(Me)
        Analyze = New cAnalyze(Me)
        Results = New cAnalysisResults(Me)
        For Each Line As String In IO.File.ReadAllLines(FileName)
            Dim Words As New List(Of String)
            For Each Word As Match In Regex.Matches(Line, """[^""]*""|\S+")
                Words.Add(Word.Value.Trim(""""c))
            Next
            If Words.Count < 2 Then Continue For
            Dim Name As String = Words(1)
            Dim Value = Function(Key As String) Words(Words.IndexOf(Key) + 1)
            Select Case Words(0)
                Case "MATERIAL"
                    If Words.Contains("FC") Then Materials(Name) = Val(Value("FC"))
                Case "FRAMESECTION"
                    Sections(Name) = New Section With {.Material = Value("MATERIAL"), .T3 = Val(Value("D")), .T2 = Val(Value("B"))}
                Case "FRAME"
                    Dim aFrame As New Frame With {.Label = Value("LABEL"), .Story = Value("STORY"), .Section = Value("SECTION"),
                        .DesignProcedure = CInt(Value("DESIGNPROCEDURE")), .Orientation = CInt(Value("ORIENTATION"))}
                    If Words.Contains("TORSIONMODIFIER") Then aFrame.Modifiers(3) = Val(Value("TORSIONMODIFIER"))
                    Frames(Name) = aFrame
                Case "COMBO"
                    If Not Combos.Contains(Name) Then Combos.Add(Name)
                Case "TORSION"
                    Dim First As Integer = Words.IndexOf("T") + 1
                    Torsions(Name & vbTab & Value("COMBO")) = Words.GetRange(First, Words.Count - First).ConvertAll(Function(T) Val(T)).ToArray()
            End Select
        Next
    End Sub

    ''' <summary>
    ''' This stub ignores LockIt and keeps no lock state, whereas ETABS really locks or unlocks the
    ''' model.
    ''' </summary>
    Public Function SetModelIsLocked(ByVal LockIt As Boolean) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' Units are ignored here and every value comes back as read from the model file, whereas ETABS
    ''' converts the values its API returns to the present units.
    ''' </summary>
    Public Function SetPresentUnits(ByVal Units As eUnits) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' IncludePath is ignored here and the name is always returned as it was passed to the
    ''' constructor, whereas ETABS gives the bare file name when IncludePath is False.
    ''' </summary>
    Public Function GetModelFilename(Optional ByVal IncludePath As Boolean = True) As String
        Return ModelFile
    End Function
End Class

''' <summary>The model file is kept as it is; the modifiers live in memory.</summary>
Public Class cFile
    Public Function Save(Optional ByVal FileName As String = "") As Integer
        Return 0
    End Function
End Class

Public Class cFrameObj
    Private ReadOnly Model As cSapModel

    Friend Sub New(ByVal Model As cSapModel)
        Me.Model = Model
    End Sub

    Public Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
        MyName = Model.Frames.Keys.ToArray()
        NumberNames = MyName.Length
        Return 0
    End Function

    Public Function GetDesignProcedure(ByVal Name As String, ByRef MyType As Integer) As Integer
        ' An unknown frame name throws KeyNotFoundException here, whereas ETABS returns a nonzero
        ' code. The same holds for every lookup by name in this stub.
        MyType = Model.Frames(Name).DesignProcedure
        Return 0
    End Function

    Public Function GetDesignOrientation(ByVal Name As String, ByRef DesignOrientation As Integer) As Integer
        DesignOrientation = Model.Frames(Name).Orientation
        Return 0
    End Function

    Public Function GetSection(ByVal Name As String, ByRef PropName As String, ByRef SAuto As String) As Integer
        PropName = Model.Frames(Name).Section
        ' SAuto is always empty here, whereas ETABS returns the name of the auto select list when
        ' the frame uses one.
        SAuto = ""
        Return 0
    End Function

    Public Function GetLabelFromName(ByVal Name As String, ByRef Label As String, ByRef Story As String) As Integer
        Label = Model.Frames(Name).Label
        Story = Model.Frames(Name).Story
        Return 0
    End Function

    Public Function GetModifiers(ByVal Name As String, ByRef Value() As Double) As Integer
        Value = CType(Model.Frames(Name).Modifiers.Clone(), Double())
        Return 0
    End Function

    Public Function SetModifiers(ByVal Name As String, ByRef Value() As Double) As Integer
        Model.Frames(Name).Modifiers = CType(Value.Clone(), Double())
        Return 0
    End Function
End Class

Public Class cPropFrame
    Private ReadOnly Model As cSapModel

    Friend Sub New(ByVal Model As cSapModel)
        Me.Model = Model
    End Sub

    Public Function GetModifiers(ByVal Name As String, ByRef Value() As Double) As Integer
        Value = CType(Model.Sections(Name).Modifiers.Clone(), Double())
        Return 0
    End Function

    Public Function SetModifiers(ByVal Name As String, ByRef Value() As Double) As Integer
        Model.Sections(Name).Modifiers = CType(Value.Clone(), Double())
        Return 0
    End Function

    Public Function GetRectangle(ByVal Name As String, ByRef FileName As String, ByRef MatProp As String, ByRef T3 As Double, ByRef T2 As Double,
                                 ByRef Color As Integer, ByRef Notes As String, ByRef GUID As String) As Integer
        MatProp = Model.Sections(Name).Material
        T3 = Model.Sections(Name).T3
        T2 = Model.Sections(Name).T2
        Return 0
    End Function
End Class

Public Class cPropMaterial
    Private ReadOnly Model As cSapModel

    Friend Sub New(ByVal Model As cSapModel)
        Me.Model = Model
    End Sub

    ''' <summary>Gives f'c; the other values are left as they are.</summary>
    Public Function GetOConcrete(ByVal Name As String, ByRef Fc As Double, ByRef IsLightweight As Boolean, ByRef FcsFactor As Double,
                                 ByRef SSType As Integer, ByRef SSHysType As Integer, ByRef StrainAtFc As Double, ByRef StrainUltimate As Double,
                                 ByRef FrictionAngle As Double, ByRef DilatationalAngle As Double) As Integer
        Fc = Model.Materials(Name)
        Return 0
    End Function
End Class

Public Class cCombo
    Private ReadOnly Model As cSapModel

    Friend Sub New(ByVal Model As cSapModel)
        Me.Model = Model
    End Sub

    Public Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
        MyName = Model.Combos.ToArray()
        NumberNames = MyName.Length
        Return 0
    End Function
End Class

Public Class cAnalyze
    Private ReadOnly Model As cSapModel

    Friend Sub New(ByVal Model As cSapModel)
        Me.Model = Model
    End Sub

    Public Function RunAnalysis() As Integer
        Model.Analysed.Clear()
        For Each Item In Model.Torsions
            Dim aFrame = Model.Frames(Item.Key.Split(vbTab)(0))
            Dim Scale As Double = aFrame.Modifiers(3) * Model.Sections(aFrame.Section).Modifiers(3)
            Model.Analysed(Item.Key) = Array.ConvertAll(Item.Value, Function(T) T * Scale)
        Next
        Return 0
    End Function
End Class

Public Class cAnalysisResultsSetup
    Friend ReadOnly Selected As New List(Of String)

    Public Function DeselectAllCasesAndCombosForOutput() As Integer
        Selected.Clear()
        Return 0
    End Function

    Public Function SetComboSelectedForOutput(ByVal Name As String, Optional ByVal Selected As Boolean = True) As Integer
        Me.Selected.Remove(Name)
        If Selected Then Me.Selected.Add(Name)
        Return 0
    End Function
End Class

Public Class cAnalysisResults
    Private ReadOnly Model As cSapModel

    Public ReadOnly Property Setup As New cAnalysisResultsSetup

    Friend Sub New(ByVal Model As cSapModel)
        Me.Model = Model
    End Sub

    ''' <summary>One row per output station per selected combination, from the last analysis.</summary>
    Public Function FrameForce(ByVal Name As String, ByVal ItemTypeElm As eItemTypeElm, ByRef NumberResults As Integer, ByRef Obj() As String,
                               ByRef ObjSta() As Double, ByRef Elm() As String, ByRef ElmSta() As Double, ByRef LoadCase() As String,
                               ByRef StepType() As String, ByRef StepNum() As Double, ByRef P() As Double, ByRef V2() As Double,
                               ByRef V3() As Double, ByRef T() As Double, ByRef M2() As Double, ByRef M3() As Double) As Integer
        Dim Rows As New List(Of KeyValuePair(Of String, Double))
        For Each Combo As String In Model.Combos
            Dim Stations() As Double = Nothing
            If Setup.Selected.Contains(Combo) AndAlso Model.Analysed.TryGetValue(Name & vbTab & Combo, Stations) Then
                Rows.AddRange(Array.ConvertAll(Stations, Function(Torsion) New KeyValuePair(Of String, Double)(Combo, Torsion)))
            End If
        Next
        NumberResults = Rows.Count
        Obj = Enumerable.Repeat(Name, NumberResults).ToArray()
        Elm = CType(Obj.Clone(), String())
        LoadCase = Rows.ConvertAll(Function(Row) Row.Key).ToArray()
        T = Rows.ConvertAll(Function(Row) Row.Value).ToArray()
        Dim Zeros = Function() New Double(Rows.Count - 1) {}
        ' Station distances, step data and every force component except T come back as zeros or
        ' Nothing in this stub, whereas ETABS fills each of them in for every station.
        StepType = New String(NumberResults - 1) {}
        ObjSta = Zeros() : ElmSta = Zeros() : StepNum = Zeros()
        P = Zeros() : V2 = Zeros() : V3 = Zeros() : M2 = Zeros() : M3 = Zeros()
        Return 0
    End Function
End Class
