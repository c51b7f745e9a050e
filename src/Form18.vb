''' <summary>
''' 単品料理の登録。単品料理の修正・削除 (Form19) の入力欄と「新たに登録」(Button38、ここでは「登録」)
''' をそのまま使います。修正・削除と S ボタン (Form21 は Form19 の欄に入れます) は出しません。
''' </summary>
Public Class Form18

    Public Sub New()
        InitializeComponent()
        For Each b As Button In {Button1, Button2, Button21, Button23, Button25, Button27, Button29, Button39, Button40, Button41, Button42, Button43, Button44, Button45, Button46, Button47, Button48, Button49, Button50, Button51, Button52, Button53}
            b.Visible = False
        Next
    End Sub

    ''' <summary>
    ''' Form19_Shown は Form1 で選ばれている単品料理を読み込み、File7 がないと「まだ登録されていません」
    ''' と出すので、ここでは呼びません (MyBase.OnShown を呼ばないので Shown は起きません)。分類を入れて、
    ''' Shokika で原材料の欄と分野の一覧を作ります。
    ''' </summary>
    Protected Overrides Sub OnShown(e As EventArgs)
        For Each StrBuff As String In TanpinBunrui
            ComboBox29.Items.Add(StrBuff)
        Next
        Shokika()
    End Sub

End Class
