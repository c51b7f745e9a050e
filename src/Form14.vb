''' <summary>
''' 自家製原材料の修正・削除 (Form13) の原材料欄を探す検索画面。S ボタンの番号 39～58 が
''' ComboBox1～ComboBox20 に当たります。
''' </summary>
Public Class Form14
    Protected Overrides Function Mokuhyo() As ComboBox
        Return Ran(Form13, "ComboBox" & (Val(TextBox2.Text) - 38))
    End Function
End Class
