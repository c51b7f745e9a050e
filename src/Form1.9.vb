Partial Public Class Form1

    ''' <summary>
    ''' メニューのページ (File4) を、メニューページで選ばれている表示で作って表示します。
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
    End Sub

End Class
