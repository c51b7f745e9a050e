' Builds HTML pages for one menu and for the menu list, writes each page to a file with VB file
' I/O and shows it in WebBrowser1. The single-menu handler finds the selected menu's line in File2
' and runs ItemKeisan on it. It then reads the StShow… values, directly and through Eiyou,
' together with the ingredient rows in ListBox10, and builds one of four views. The list handler
' calls ItemKeisan once for each row in the chosen range, so every read of those values must
' follow that row's call. Keisanchu sets up the progress bar first, and each handler's Finally
' hides it again. UchiwakeHyou turns ListBox10 rows into the cost or nutrition breakdown tables.
Partial Public Class Form1

    ' 内訳表の栄養の欄: ListBox10・ListBox11 の行で 1g当たりの値がある位置と、その見出し
    Private EiyouRan As Integer() = {5, 9, 6, 10, 8}
    ''' <summary>
    ''' EiyouMei pairs by position with EiyouRan and needs the same length. Each heading leaves its
    ''' bracket open because UchiwakeHyou appends "/1g)" or "/" &amp; Tani &amp; ")", so "熱量(kcal"
    ''' becomes "熱量(kcal/1g)".
    ''' </summary>
    Private EiyouMei As String() = {"熱量(kcal", "たんぱく質(g", "脂質(g", "炭水化物(g", "食塩相当量(g"}

    ''' <summary>
    ''' メニューのページ (File4) を、メニューページで選ばれている表示 (メニューデータ・原価の内訳・栄養の内訳・
    ''' 食品表示ラベル) で作って表示します。数値は ItemKeisan の StShow… と ListBox10 の行から取ります。
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            ToolStripStatusLabel1.Text = ""
            ' 選択がないとき (Nothing は "" と等しい) は何もしません。
            If ListBox1.SelectedItem = "" Then Exit Sub
            ' Keisanchu leaves the bar at 3 of 5. The Finally below hides it on every exit,
            ' including the early Exit Sub paths.
            Keisanchu()

            ' ▼ が付いていても、最初のカンマの前が ID です。
            Dim ID As String = Split(ListBox1.SelectedItem, ",")(0)
            ' Find returns Nothing when no line has this ID, and Nothing = "" is True in VB, so
            ' the check below handles a missing menu.
            Dim ItemLine As String = Gyou_Yomu(File2).Find(Function(l) Split(l, ",")(0) = ID)
            If ItemLine = "" Then
                MsgBox("メニューIDが一致するものがありません。", MsgBoxStyle.OkOnly, "お知らせ")
                ToolStripStatusLabel1.Text = ""
                Exit Sub
            End If
            Dim syuturyoku2 As String() = Split(ItemLine, ",")
            ' ItemKeisan has to run before any StShow… value or Eiyou() is read below, because
            ' those reads take whatever values the last call left.
            Call ItemKeisan(ItemLine)

            ' 販売価格と原価は Config1 の税区分が先です ("" は税抜き)。
            Dim zei1 As String = If(Config1 = "税込み", "<small>(税込み)</small>", "<small>(税抜き)</small>")
            ' zei2 is always the opposite label to zei1; it goes with field 18 and with the Dai2
            ' values.
            Dim zei2 As String = If(Config1 = "税込み", "<small>(税抜き)</small>", "<small>(税込み)</small>")

            ' 材料の表。見出しのある行の前に見出しを入れ、削除された材料は黄色にして数えます。
            Dim HaigoHyou As String = ""
            Dim Sakujo As Integer = 0
            For Each s1 As String In ListBox10.Items
                Dim r() As String = Split(s1, ",")
                If r(1) <> "" Then HaigoHyou &= "<TR><TD colspan=2><B>[" & r(1) & "]</B></TD></TR>"
                If r(2).Contains("(削除済)") Then Sakujo += 1
                ' Field 14 holds "a<>b" and only a is shown here, with the unit from field 12.
                ' Each ListBox10 row needs at least 15 fields, or r(14) throws and the Catch shows
                ' the message.
                HaigoHyou &= "<TR" & If(r(2).Contains("(削除済)"), " bgcolor=yellow", "") & "><TD width=70%>" & r(2) & "</TD><TD>" & Split(r(14), "<>")(0) & syuturyoku2(12) & "</TD></TR>"
            Next
            ' The total weight comes from field 10 of the menu line, not from a sum of the rows
            ' above.
            HaigoHyou &= "<TR><TH width=75%>合計</TH><TH valign=top>" & syuturyoku2(10) & syuturyoku2(12) & "</TH></TR>"

            ' Field 19 is a fraction, so "0.08" shows as 8%; Val gives 0 for text that is not a
            ' number.
            Dim Kakaku As String = "<B>販売価格 ： </B><BR>" & syuturyoku2(11) & "円" & zei1 & "<br>" & syuturyoku2(18) & "円" & zei2 & "<br><small>(税率" & Val(syuturyoku2(19)) * 100 & "%)</small>" _
                & "<br><br><B>原価 ： </B><BR>" & Tani(StShowGenka2, "円") & zei1 & "/1食<br>" & Tani(StShowDai2Genka2, "円") & zei2 & "/1食<br>" _
                & Tani(StShowGenka1, "円") & zei1 & "/" & syuturyoku2(16) & "食<br>" & Tani(StShowDai2Genka1, "円") & zei2 & "/" & syuturyoku2(16) & "食" _
                & "<br><br><B>原価率 ： </B><BR>" & Tani(StShowGenkaRitsu, "%") & zei1 & "<br>" & Tani(StShowDai2GenkaRitsu, "%") & zei2
            Dim Ei(,) As String = Eiyou()
            Dim Hyoudai As String = ""
            Dim Hon As String = ""

            If レシピ原価栄養ToolStripMenuItem.Checked Then
                Hon = "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY><TR><TD align=center>" & syuturyoku2(3) & "</TD></TR></TBODY></TABLE>"
                If syuturyoku2(9) <> "" Then
                    ' 画像は 280 ピクセルの枠に収めます。
                    Dim Bairitsu As Double = Math.Min(1, Math.Min(280 / syuturyoku2(7), 280 / syuturyoku2(8)))
                    Hon &= "<TABLE width=100% cellpadding=3 cellspacing=0 style=""border-width : 1px 1px 1px 1px;border-style : solid solid solid solid;border-color : black black black black;""><TBODY>" _
                        & "<TR><TD align=center><IMG src=""file://" & Dir & "\ItemsImage\" & ID & syuturyoku2(9) & """ width=" & Int(syuturyoku2(7) * Bairitsu) & " height=" & Int(syuturyoku2(8) * Bairitsu) & " border=0></TD></TR></TBODY></TABLE><BR>"
                End If
                Hon &= "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY><TR><TD width=50% valign=top>" _
                    & "<B>材料：</B><BR><TABLE width=100% cellpadding=3 cellspacing=0 border=1 style='margin-top: 3px;'><TBODY>" & HaigoHyou & "</TBODY></TABLE>" _
                    & "<br><B>工程：</B><BR>" & syuturyoku2(4) & "<br><br><B>製法の要点 ： </B><BR>" & syuturyoku2(14) & "<br><br><B>備考 ： </B><BR>" & syuturyoku2(15) _
                    & "</TD><TD valign=top>" & Kakaku
                ' Writes one block for each of the nine Eiyou rows, giving the per-serving value
                ' first and then the value for the entered serving count.
                For i As Integer = 0 To Ei.GetUpperBound(0)
                    Hon &= "<br><br><B>" & Ei(i, 0) & " ： </B><BR>" & Tani(Ei(i, 2), Ei(i, 3)) & "/1食<br>" & Tani(Ei(i, 1), Ei(i, 3)) & "/" & syuturyoku2(16) & "食"
                Next
                Hon &= "</TD></TR></TBODY></TABLE>"

            ElseIf レシピ原価栄養ToolStripMenuItem1.Checked Or 栄養の内訳ToolStripMenuItem.Checked Then
                ' 原価の内訳は 1g当たりの価格の二つの欄、栄養の内訳は栄養の五つの欄で、1食分と入力食数分の表を作ります。
                Dim Genka As Boolean = レシピ原価栄養ToolStripMenuItem1.Checked
                Dim en_s As String = If(Config1 = "税込み", "税込価格", "税抜価格")
                Dim sho_3 As String = If(Config1 = "税込み", "税抜価格", "税込価格")
                Hyoudai = If(Genka, "(原価の内訳)", "(栄養の内訳)")
                Hon = If(Genka, Kakaku & "<br><br>", "")
                ' Bu 1 comes first and uses amount b as the per-serving table. Bu 0 then uses
                ' amount a with the entered count, so field 16 = "10" labels it "10食".
                For Each Bu As Integer In {1, 0}
                    Dim Shoku As String = If(Bu = 1, "1", syuturyoku2(16)) & "食"
                    Hon &= "<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(" & Shoku & "分)</center><table width='100%'><tbody>" _
                        & UchiwakeHyou(ListBox10.Items, If(Genka, {3, 4}, EiyouRan), If(Genka, {en_s & "(円", sho_3 & "(円"}, EiyouMei), Shoku, Bu) & "</tbody></table></div><br>"
                Next

            ElseIf 食品表示ラベルToolStripMenuItem.Checked Then
                ' 食品表示ラベル用の七つの欄 (名称・原材料名・添加物・保存方法・製造者・内容量・消費期限) を表示します。
                ' 名称が空ならメニュー名、原材料名が空なら配合順の材料名、製造者が空なら製造者情報 (Config4) です。
                Hyoudai = "(食品表示ラベル)"
                ConfigData_Read()
                ' Field 20 must split into at least seven parts, or Setsumei(6) throws and the
                ' page is not built.
                Dim Setsumei() As String = Split(syuturyoku2(20), "<>")
                Dim Zairyo As New List(Of String)
                For Each Haigo As String In Split(syuturyoku2(5), "<>")
                    ' Each recipe entry needs text after a "#". An empty field 5 still yields one
                    ' empty entry, and that Split(…)(1) throws.
                    Zairyo.Add(Split(Haigo, "#")(1))
                Next
                ' Rows appear in label order, not Setsumei index order: 内容量 (index 5) and 消費期限
                ' (index 6) come before 保存方法 (index 3). Empty parts of Config4 are dropped before
                ' joining.
                Dim Label(,) As String = {{"名称", If(Setsumei(0) <> "", Setsumei(0), syuturyoku2(1))}, {"原材料名", If(Setsumei(1) <> "", Setsumei(1), String.Join("、", Zairyo))}, {"添加物", Setsumei(2)}, {"内容量", Setsumei(5)}, {"消費期限", Setsumei(6)}, {"保存方法", Setsumei(3)},
                    {"製造者", If(Setsumei(4) <> "", Setsumei(4), String.Join("<br>", Split(Config4, "<>").Where(Function(s) s <> "")))}}
                Hon = "<div id='tbl-bdr'><table width='100%'><tbody>"
                For i As Integer = 0 To Label.GetUpperBound(0)
                    Hon &= "<tr><th nowrap>" & Label(i, 0) & "</th><td>" & Label(i, 1) & "</td></tr>"
                Next
                Hon &= "</tbody></table></div><br><div id='tbl-bdr'><center style='margin-bottom: 3px;'>栄養成分表示(1食当たり)</center><table width='100%'><tbody>"
                ' Only the first five Eiyou rows, 熱量 to 食塩相当量, go into the label, and only
                ' per-serving values.
                For i As Integer = 0 To 4
                    Hon &= "<tr><th nowrap>" & Ei(i, 0) & "</th><td>" & Tani(Ei(i, 2), Ei(i, 3)) & "</td></tr>"
                Next
                Hon &= "</tbody></table></div>"
            End If

            ToolStripProgressBar1.PerformStep()
            FileOpen(22, File4, OpenMode.Output)
            PrintLine(22, "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS""><meta http-equiv=""Content-Style-Type"" content=""text/css""><meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
            PrintLine(22, "<title>メニュー" & Hyoudai & "</title><style> #tbl-bdr table,#tbl-bdr td,#tbl-bdr th { border-collapse: collapse; border:1px solid #333; padding: 5px; } </style></head><body>")
            ' Sakujo counts every ListBox10 row whose name contains (削除済), so the banner appears
            ' only when at least one was found.
            If Sakujo <> 0 Then
                PrintLine(22, "<table width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><tbody><tr><td>このメニューに使用されている原材料・自家製原材料・単品料理のうち、" & Sakujo & OneUnit & "が削除されているので、原価、熱量などが正確に計算できません。このメニューの修正画面で、削除されているものを削除するか、別のものに入れ替えてください。</td></tr></tbody></table>")
            End If
            PrintLine(22, "<center><font size=+3>" & syuturyoku2(1) & "</font><br>" & Hyoudai & "</center><br>")
            PrintLine(22, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY><TR bgcolor=""#cccccc""><TD><B>アイテム：</B>メニュー／<B>ID：</B>" & ID & "／<B>分類：</B>" & syuturyoku2(13) & "</TD><TD align=right><B>食数：</B>" & syuturyoku2(16) & "食／<B>仕上り重量比：</B>" & syuturyoku2(17) & "%</TD></TR></TBODY></TABLE><br>")
            PrintLine(22, Hon)
            PrintLine(22, "<HR></body></html>")
            WebBrowser1.Navigate(File4)
            ToolStripStatusLabel1.Text = syuturyoku2(1) & "のページが表示されました"
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            FileClose(22)
            ToolStripProgressBar1.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' メニュー一覧 (File12) と、販売価格・原価・原価率だけのメニュー一覧(原価のみ) (File13) を、単品料理一覧と
    ''' 同じように ComboBox4 の範囲で作って表示します。値は 1食分で、行ごとに ItemKeisan で計算します。
    ''' </summary>
    Private Sub 商品一覧ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品一覧ToolStripMenuItem.Click, 商品一覧原価のみToolStripMenuItem.Click
        ' The same handler serves both menu items, and the sender decides which page is made and
        ' whether the nutrition columns appear.
        Dim GenkaNomi As Boolean = sender Is 商品一覧原価のみToolStripMenuItem
        Try
            Keisanchu()
            ' 読み仮名のある行を読み仮名順に先に、ない行をファイルの順に後に並べます。
            ComboBox1.Items.Clear()
            ComboBox6.Items.Clear()
            For Each Gyou As String In Gyou_Yomu(File2)
                If Split(Gyou, ",")(2) <> "" Then
                    ComboBox1.Items.Add(Split(Gyou, ",")(2) & "<<<" & Gyou)
                Else
                    ComboBox6.Items.Add("<<<" & Gyou)
                End If
            Next
            If ComboBox1.Items.Count + ComboBox6.Items.Count = 0 Then
                MsgBox("メニューが登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                ToolStripStatusLabel1.Text = ""
                Exit Sub
            End If

            ' 表示範囲 "1-100" … "1001-"。選ばれていなければどの行も入りません。
            Dim b6 As Integer = 0
            Dim b7 As Integer = 0
            If ComboBox4.Text <> "" Then
                ' Val reads up to the first character that is not a number, so "101-200" gives
                ' 101.
                b6 = Val(ComboBox4.Text)
                ' "1001-" has no upper number and gets 10000. Any other choice reads the number
                ' after the dash, so "101-200" keeps positions 101 to 200.
                b7 = If(ComboBox4.Text.EndsWith("-"), 10000, Val(Split(ComboBox4.Text, "-")(1)))
            End If
            Dim Zei() As String = If(Config1 = "税込み", {"(税込み)", "(税抜き)"}, {"(税抜き)", "(税込み)"})
            Dim Ei(,) As String = Eiyou()
            Dim Midashi As New List(Of String) From {"通し番号", "ID", "メニュー名", "分類", "販売価格", "原価(円/1食)", "原価率"}
            If Not GenkaNomi Then
                For k As Integer = 0 To Ei.GetUpperBound(0)
                    Midashi.Add(Ei(k, 0) & "(" & Ei(k, 3) & "/1食)")
                Next
            End If

            Dim htmldata1 As String = ""
            Dim lc2 As Integer = 0
            ' lc2 counts every row in merged order, ComboBox1 items then ComboBox6 items, so the
            ' range selects by that position, shown or not.
            For Each str1 As String In ComboBox1.Items.Cast(Of String).Concat(ComboBox6.Items.Cast(Of String)).ToList()
                lc2 += 1
                If lc2 >= b6 And lc2 <= b7 Then
                    Dim i() As String = Split(Split(str1, "<<<")(1), ",")
                    Call ItemKeisan(Split(str1, "<<<")(1))
                    ' ページの最初の行を白にして、一行おきに灰色にします。
                    htmldata1 &= "<TR bgcolor=" & If((lc2 - b6) Mod 2 = 0, "#ffffff", "#cccccc") & "><TD>" & lc2 & "</TD><TD>" & i(0) & "</TD><TD>" & i(1) & "</TD><TD>" & i(13) & "</TD>" _
                        & "<TD>" & i(11) & "円" & Zei(0) & "<br>" & i(18) & "円" & Zei(1) & "</TD><TD>" & Tani(StShowGenka2, "円") & Zei(0) & "<br>" & Tani(StShowDai2Genka2, "円") & Zei(1) & "</TD>" _
                        & "<TD>" & Tani(StShowGenkaRitsu, "%") & Zei(0) & "<br>" & Tani(StShowDai2GenkaRitsu, "%") & Zei(1) & "</TD>"
                    If Not GenkaNomi Then
                        Ei = Eiyou()
                        For k As Integer = 0 To Ei.GetUpperBound(0)
                            htmldata1 &= "<TD>" & Tani(Ei(k, 2), Ei(k, 3)) & "</TD>"
                        Next
                    End If
                    htmldata1 &= "</TR>"
                End If
            Next
            ' The no-data row spans all columns: 7 for the cost-only list and 16 with the nine
            ' nutrition columns.
            If htmldata1 = "" Then htmldata1 = "<TR><TD colspan=" & Midashi.Count & ">指定した範囲内にデータがありませんでした。</TD></TR>"

            Dim Hyoudai As String = "メニュー一覧" & If(GenkaNomi, "(原価のみ)", "")
            Dim Page As String = If(GenkaNomi, File13, File12)
            ToolStripProgressBar1.PerformStep()
            FileOpen(2, Page, OpenMode.Output)
            PrintLine(2, "<HTML><HEAD><META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS""><META http-equiv=""Content-Style-Type"" content=""text/css""><meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
            PrintLine(2, "<TITLE>" & Hyoudai & "</TITLE></HEAD><BODY><CENTER style='margin-bottom:5px;'><FONT size=+3>" & Hyoudai & "</FONT></CENTER>")
            PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY><TR bgcolor=#6b8e23 style='font-weight:bold;'><TD><FONT color=#ffffff>" & String.Join("</FONT></TD><TD><FONT color=#ffffff>", Midashi) & "</FONT></TD></TR>")
            PrintLine(2, htmldata1)
            PrintLine(2, "</TBODY></TABLE><HR></BODY></HTML>")
            WebBrowser1.Navigate(Page)
            ToolStripStatusLabel1.Text = Hyoudai & "が表示されました"
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            FileClose(2)
            ToolStripProgressBar1.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' メニューの検索 (Form4)。Form4 は開いたときにメニュー一覧を写すので、開き直します。
    ''' </summary>
    Private Sub 商品検索KToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品検索KToolStripMenuItem.Click, 検索ToolStripMenuItem.Click
        Form4.Close()
        Form4.Show()
        Form4.Activate()
    End Sub

    ''' <summary>
    ''' メニューの分野 (Form5)。Form5 は開いたときにメニュー一覧から木を作るので、開き直します。
    ''' </summary>
    Private Sub 商品の分野BToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品の分野BToolStripMenuItem.Click, 商品の分野BToolStripMenuItem1.Click
        Form5.Close()
        Form5.Show()
        Form5.Activate()
    End Sub

    ''' <summary>計算不可でなければ単位を付けます。</summary>
    Private Function Tani(St As String, TaniMei As String) As String
        ' St must not be Nothing, since Contains would throw. "12.5" with "円" gives "12.5円", while
        ' any value containing 計算不可 is returned unchanged.
        Return If(St.Contains("計算不可"), St, St & TaniMei)
    End Function

    ''' <summary>
    ''' ItemKeisan が設定した栄養の値を {名前, 入力食数分, 1食分, 単位} で返します。食品表示ラベルの五つ
    ''' (熱量～食塩相当量) が先です。
    ''' </summary>
    Private Function Eiyou() As String(,)
        ' Each row is {name, value for the entered serving count (…1), per-serving value (…2),
        ' unit}. Callers index columns 1 to 3 and rely on the first five rows being the label
        ' items.
        Return {{"熱量", StShowCalory1, StShowCalory2, "kcal"}, {"たんぱく質", StShowTanpaku1, StShowTanpaku2, "g"}, {"脂質", StShowFat1, StShowFat2, "g"}, {"炭水化物", StShowTansui1, StShowTansui2, "g"}, {"食塩相当量", StShowShio1, StShowShio2, "g"},
            {"食物繊維総量", StShowSeni1, StShowSeni2, "g"}, {"予備項目1", StShowYobi11, StShowYobi12, "g"}, {"予備項目2", StShowYobi21, StShowYobi22, "g"}, {"予備項目3", StShowYobi31, StShowYobi32, "g"}}
    End Function

    ''' <summary>
    ''' 進み具合のバーを出して「計算しています...」と表示します。
    ''' </summary>
    Private Sub Keisanchu()
        ' Value starts at 1 and the two steps take it to 3 of 5. Each handler adds one more step
        ' just before writing its file.
        ToolStripStatusLabel1.Text = "計算しています..."
        ToolStripProgressBar1.Visible = True
        ToolStripProgressBar1.Minimum = 1
        ToolStripProgressBar1.Maximum = 5
        ToolStripProgressBar1.Value = 1
        ToolStripProgressBar1.Step = 1
        ToolStripProgressBar1.PerformStep()
        ToolStripProgressBar1.PerformStep()
    End Sub

    ''' <summary>
    ''' 内訳表 (見出し行・材料ごとの行・合計行) を ListBox10 の行 (欄 2 名前、欄 14 使用量 a&lt;&gt;b、
    ''' 欄 15 説明文・備考) から作ります。Ran は 1g当たりの値の欄、Mei はその見出し ("熱量(kcal" など)、Tani は使用量の
    ''' 単位 ("1食" など)、Bu は行に使う使用量 (0 = a、1 = b) です。値が数値でない欄は "-" で、その欄の合計も "-"
    ''' になります。名前に (削除済) があり 1g当たりの値がどれも数値でない行は黄色です。
    ''' </summary>
    Private Function UchiwakeHyou(Rows As ListBox.ObjectCollection, Ran As Integer(), Mei As String(), Tani As String, Bu As Integer) As String
        ' Maru rounds to two places with halves away from zero and prints through Double, so
        ' trailing zeros drop: 1.50 gives "1.5" and 0.125 gives "0.13".
        Dim Maru = Function(x As Decimal) CStr(Convert.ToDouble(Math.Round(x, 2, MidpointRounding.AwayFromZero)))
        Dim L As Integer = Ran.Length
        Dim Sho As String = "<tr><th>材料名</th>"
        Dim Sen As String = ""
        For Each m As String In Mei
            Sho &= "<th>" & m & "/1g)</th>"
            ' Sen holds one "-" cell for each per-gram column, filling those columns in the total
            ' row.
            Sen &= "<th>-</th>"
        Next
        Sho &= "<th>使用量(g/" & Tani & ")</th>"
        For Each m As String In Mei
            Sho &= "<th>" & m & "/" & Tani & ")</th>"
        Next
        Sho &= "<th>説明文・備考</th></tr>"
        ' 欄ごとの合計。L は使用量の合計。Nashi はその合計が "-" になる印です。
        Dim Goukei(L) As Decimal
        Dim Nashi(L) As Boolean
        For Each s1 As String In Rows
            Dim r() As String = Split(s1, ",")
            Dim Ryou() As String = Split(r(14), "<>")
            ' A deleted row starts yellow but turns white as soon as any of its per-gram values is
            ' numeric.
            Dim Kiiro As Boolean = r(2).Contains("(削除済)")
            Dim Tanka As String = ""
            Dim Kingaku As String = ""
            For c As Integer = 0 To L - 1
                If IsNumeric(r(Ran(c))) Then
                    Kiiro = False
                    Tanka &= "<td>" & Maru(CDec(r(Ran(c)))) & "</td>"
                Else
                    Tanka &= "<td>-</td>"
                End If
                If IsNumeric(r(Ran(c))) And IsNumeric(Ryou(Bu)) Then
                    ' Multiplies the per-gram value by the amount, so 0.5 円/g × 120 g adds 60 to
                    ' that column's total.
                    Dim x As Decimal = CDbl(r(Ran(c))) * CDbl(Ryou(Bu))
                    Goukei(c) += x
                    Kingaku &= "<td>" & Maru(x) & "</td>"
                Else
                    ' One missing value marks the whole column total as "-". Goukei still adds the
                    ' other rows, but that sum is never shown.
                    Nashi(c) = True
                    Kingaku &= "<td>-</td>"
                End If
            Next
            If IsNumeric(Ryou(Bu)) Then
                Goukei(L) += CDbl(Ryou(Bu))
            Else
                Nashi(L) = True
            End If
            Sho &= "<tr" & If(Kiiro, " bgcolor=yellow", "") & "><td>" & r(2) & "</td>" & Tanka & "<td nowrap>" & If(IsNumeric(Ryou(Bu)), Maru(CDbl(Ryou(Bu))), "-") & "</td>" & Kingaku & "<td>" & r(15) & "</td></tr>"
        Next
        ' The amount total sits after the "-" cells of the per-gram columns, matching the header
        ' order built above.
        Sho &= "<tr><th>合計</th>" & Sen & "<th nowrap>" & If(Nashi(L), "-", Maru(Goukei(L))) & "</th>"
        For c As Integer = 0 To L - 1
            Sho &= "<th>" & If(Nashi(c), "-", Maru(Goukei(c))) & "</th>"
        Next
        ' The last cell fills the 説明文・備考 column, which has no total.
        Return Sho & "<th>-</th></tr>"
    End Function

End Class
