' Stand-in for the ETABS v18/19 program that loads the torsion plug-in. It opens the model file
' named on its command line, starts the plug-in and runs until the plug-in calls Finish. It then
' prints each frame's name and torsion modifier and exits with the status that Finish passed.
Imports ETABSv1

Public Class Host
    Implements cPluginCallback

    Public Status As Integer = -1
    Private Context As ApplicationContext

    Public Sub Finish(ByVal iVal As Integer) Implements cPluginCallback.Finish
        Status = iVal
        If Context IsNot Nothing Then Context.ExitThread()
    End Sub

    <STAThread>
    Public Shared Function Main(ByVal args() As String) As Integer
        Dim aHost As New Host
        Dim SapModel As cSapModel = aHost.Start(args(0))
        aHost.Context = New ApplicationContext
        Application.Run(aHost.Context)
        Console.Write(Report(SapModel))
        Return aHost.Status
    End Function

    Public Function Start(ByVal ModelFile As String) As cSapModel
        Dim SapModel As New cSapModel(ModelFile)
        Dim ISapPlugin As cPluginCallback = Me
        Dim Plugin As New BS_Plugin_V101_V18_19.cPlugin
        Plugin.Main(SapModel, ISapPlugin)
        Return SapModel
    End Function

    Public Shared Function Report(ByVal SapModel As cSapModel) As String
        Dim NumberNames As Integer
        Dim MyName() As String = Nothing
        Dim Modifier() As Double = Nothing
        Dim Text As New System.Text.StringBuilder
        SapModel.FrameObj.GetNameList(NumberNames, MyName)
        For Each Name As String In MyName
            SapModel.FrameObj.GetModifiers(Name, Modifier)
            Text.AppendLine(Name & "  " & Modifier(3))
        Next
        Return Text.ToString()
    End Function
End Class
