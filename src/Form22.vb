''' <summary>
''' 単品料理の検索。Form8 と同じ検索で、主画面の単品料理一覧 (ListBox7) を選択します。
''' </summary>
Public Class Form22
    Protected Overrides Function Mokuhyo() As ListBox
        Return Form1.ListBox7
    End Function
End Class
