''' <summary>
''' Mirrors each selection here onto the Form1.ListBox7 item with matching text, without ▼.
''' </summary>
Public Class Form24
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Form1.ListBox7.SelectedItem = Nothing
        Dim tmp As String = ListBox1.SelectedItem.Replace("▼", "")
        Form1.ListBox7.SelectedItem = tmp
    End Sub
End Class
