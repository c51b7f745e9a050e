''' <summary>
''' メニューの検索。Form8 と同じ検索で、主画面のメニュー一覧 (ListBox1) を選択します。
''' </summary>
Public Class Form4
    Protected Overrides Function Mokuhyo() As ListBox
        Return Form1.ListBox1
    End Function
End Class
