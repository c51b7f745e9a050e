''' <summary>
''' Changes the saved price-entry mode after first setup. Load calls ConfigData_Read before checking
''' Config1 so the radio buttons show the stored mode, and Button1 sets Config1 before
''' ConfigData_Write so the new value is what gets saved.
''' </summary>
Public Class Form25

    ''' <summary>
    ''' 保存されている設定を読んで、税込みなら税込みを、それ以外 (未設定を含む) なら税抜きを選びます。
    ''' </summary>
    Private Sub Form25_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ConfigData_Read()
            If Config1 = "税込み" Then RadioButton2.Checked = True Else RadioButton1.Checked = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 選んだ方を Config1 にして、ほかの設定といっしょに保存します。登録済みの価格は変換しません。
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' RadioButton2 gives 税込み; any other state, including neither button checked, saves
            ' 税抜き.
            Config1 = If(RadioButton2.Checked, "税込み", "税抜き")
            ConfigData_Write()
            MsgBox("価格の入力を「" & Config1 & "」に設定しました。", vbInformation, "お知らせ")
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
