''' <summary>
''' The results window: Form1's Results button fills its grid with the rows of the last run.
''' </summary>
Public Class Form2

End Class
