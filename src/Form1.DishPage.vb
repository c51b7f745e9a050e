Partial Public Class Form1

    ''' <summary>
    ''' 単品料理のページ (File9) を、単品料理ページで選ばれている表示で作って表示します。File7 の行は
    ''' 0～34 列が File6 と同じ並びなので、ListBox2_SelectedIndexChanged の自家製原材料の分岐が
    ''' sender = ListBox7 のとき単品料理のページとして作ります (Form1.IngredientPage.vb)。
    ''' </summary>
    Private Sub ListBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox7.SelectedIndexChanged
        ListBox2_SelectedIndexChanged(ListBox7, e)
    End Sub

    ''' <summary>
    ''' 単品料理の1食分と入力した食数分の表 (File7 の 35 列が食数、値はこのページのために TanpinKeisan が
    ''' 求めた1食分と食数分 (Ichishokubun_Atai))。Kara～Made は 0 原価・1 もう一方の税の原価・2 熱量・3 脂質・4 食物繊維総量・
    ''' 5 食塩相当量・6 たんぱく質・7 炭水化物・8～10 予備項目1～3 のうち表に出す範囲です。
    ''' </summary>
    Private Function Ichishokubun(ByVal s As String(), ByVal zei1 As String, ByVal zei2 As String, ByVal Kara As Integer, ByVal Made As Integer) As String
        Dim Koumoku As String() = {"原価" & zei1, "原価" & zei2, "熱量", "脂質", "食物繊維総量", "食塩相当量", "たんぱく質", "炭水化物", "予備項目1", "予備項目2", "予備項目3"}
        Dim p As String() = Split(Ichishokubun_Atai(), "<>")
        Dim Hyou As String = "<TABLE cellpadding=3 cellspacing=0 border=1><TBODY><TR><TH></TH><TH>1食分</TH><TH>" & s(35) & "食分</TH></TR>"
        For i As Integer = Kara To Made
            Hyou &= "<TR><TD>" & Koumoku(i) & "</TD>"
            For Each j As Integer In {2 * i, 2 * i + 1}
                Hyou &= "<TD>" & If(p(j) = "", "計算不可", CDbl(Math.Round(CDec(p(j)), 2, MidpointRounding.AwayFromZero)) & If(i < 2, "円", If(i = 2, "kcal", "ｸﾞﾗﾑ"))) & "</TD>"
            Next
            Hyou &= "</TR>"
        Next
        Return Hyou & "</TBODY></TABLE>"
    End Function

End Class
