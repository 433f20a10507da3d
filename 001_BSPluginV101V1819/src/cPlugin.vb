Imports ETABSv1

''' <summary>
''' The class ETABS creates when the plug-in starts. Main hands the model and the callback to a new
''' Form1 and shows it.
''' </summary>
Public Class cPlugin
    Public Sub Main(ByRef SapModel As cSapModel, ByRef ISapPlugin As cPluginCallback)
        Dim aForm As New Form1

        aForm.setParentPluginObject(Me)
        aForm.setSapModel(SapModel, ISapPlugin)
        aForm.Show()
    End Sub
End Class
