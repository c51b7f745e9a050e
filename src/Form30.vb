''' <summary>
''' Fills Label1 with the program name and version, then, when the licence file exists, appends
''' fields 0, 2 and 3 of its last comma-separated line. A last line with fewer than four fields
''' throws, and the error text is shown in a message box. Button1 closes the form.
''' </summary>
Public Class Form30

    ''' <summary>
    ''' このプログラムのバージョンと、このパソコンのライセンスファイルの最後の行に記録されている
    ''' ライセンスキー・有効期限・登録したバージョン (0, 2, 3 番目の項目) を表示します。サーバーには問い合わせません。
    ''' </summary>
    Private Sub Form30_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Label1.Text = ProName & vbCrLf & "バージョン: " & NewProVersion & vbCrLf & vbCrLf
            If My.Computer.FileSystem.FileExists(licenceFile) Then
                Dim result() As String = Split(Gyou_Yomu(licenceFile).LastOrDefault(), ",")
                Label1.Text &= "ライセンスキー: " & result(0) & vbCrLf & "有効期限: " & result(2) & vbCrLf & "登録したバージョン: " & result(3)
            Else
                Label1.Text &= "このパソコンにはライセンスが登録されていません。"
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
