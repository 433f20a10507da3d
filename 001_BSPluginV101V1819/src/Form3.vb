''' <summary>
''' The About window.
''' </summary>
Public Class Form3

End Class
