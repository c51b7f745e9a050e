Partial Public Class Form1

    ''' <summary>
    ''' 単品料理のページ (File9) を、単品料理ページで選ばれている表示で作って表示します。
    ''' </summary>
    Private Sub ListBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox7.SelectedIndexChanged
    End Sub

End Class
