''' <summary>
''' Builds the shared Config4 setting from three lines of maker text and saves it; Form3's reset
''' splits Config4 on "&lt;&gt;" to show these lines again.
''' </summary>
Public Class Form29

    ' 3行を Config4 = 1行目<>2行目<>3行目<> にして、ほかの設定といっしょに保存します。入力された "<>" は
    ' 区切りと紛れないよう "＜＞" にします。テキストボックスは呼び出し側が Show の後で埋めます。
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Cleared first so that a second save does not append to the first.
            Config4 = ""
            For Each t As TextBox In {TextBox1, TextBox2, TextBox3}
                Config4 &= t.Text.Replace("<>", "＜＞") & "<>"
            Next
            ConfigData_Write()
            MsgBox("製造者情報を保存しました。", vbInformation, "お知らせ")
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
