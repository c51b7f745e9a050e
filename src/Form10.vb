''' <summary>
''' メニューの修正・削除 (Form7) の原材料欄を探す検索画面。S ボタンの番号 39～53 が
''' ComboBox1～ComboBox15、54～58 が ComboBox15_1～ComboBox15_5 に当たります
''' (ComboBox16 は税率なので対象外)。
''' </summary>
Public Class Form10
    Protected Overrides Function Mokuhyo() As ComboBox
        Dim n As Integer = Val(TextBox2.Text) - 38
        If n >= 16 And n <= 20 Then Return Ran(Form7, "ComboBox15_" & (n - 15))
        If n >= 1 And n <= 15 Then Return Ran(Form7, "ComboBox" & n)
        Return Nothing
    End Function
End Class
