Public Class Form18
    Public Sub Shokika()
    End Sub
End Class
