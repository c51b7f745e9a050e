''' <summary>
''' 初回起動時の税設定: 価格を税抜き・税込みのどちらで入力するかを決めます。開いている間は主画面を使えません。
''' </summary>
Public Class Form26

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' ほかの設定 (製造者情報など) を残して Config1 だけを変えます。
            ConfigData_Read()
            ' After this line Config1 holds one of the two values Form26_Closed accepts, so
            ' closing keeps the main form open.
            Config1 = If(RadioButton2.Checked, "税込み", "税抜き")
            ConfigData_Write()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form26_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The main form stays unusable until this window closes, and Form26_Closed turns it back
        ' on.
        Form1.Enabled = False
    End Sub

    ''' <summary>
    ''' 選ばずに閉じたときは、LicenceSend と同じく主画面を閉じてプログラムを終わります (次の起動でまたこの画面が開きます)。
    ''' </summary>
    Private Sub Form26_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        Form1.Enabled = True
        ' Any other value, including an empty one, means no mode was chosen.
        If Config1 <> "税抜き" And Config1 <> "税込み" Then
            Form1.Close()
        Else
            Form1.Activate()
        End If
    End Sub

End Class
