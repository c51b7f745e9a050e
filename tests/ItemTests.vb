''' <summary>
''' メニューの主画面側: メニューのページ (四つの表示)、メニュー一覧、検索、分野、削除されたものを使うメニュー、計算値の CSV。
''' データ: 原材料 Tomato、自家製原材料 Sauce、単品料理 Rice と、その三つのメニュー カレー (販売価格 1000円、2食分) と
''' サラダ。カレーの原価は 100g×0.2 + 50g×0.5 + 200g×0.3 = 105円、1食 52.5円、原価率 5.25%。
''' </summary>
Public Class ItemTests
    ''' <summary>
    ''' Set once in the constructor, after the files are seeded and before Item_Load.
    ''' </summary>
    Private ReadOnly f1 As Form1

    Public Sub New()
        Kotae.Junbi()
        ' Tomato: field 2 gives 200 yen per field 3's 1000 g (0.2/g), field 4 gives 180 kcal per
        ' 1000 g, and field 32 gives 216 with tax (0.216/g, shown as 0.22).
        Kaku(Module1.File, "1,Tomato,200,1000,180,1000,トマト,,,,説明,2,1000,3,1000,1,1000,野菜類,10,1000,40,1000,,,,,,,100,216,0.08,200,216,,,,,")
        ' Sauce: field 10 gives 500 per 1000 g (0.5/g), and field 15 gives 800 kcal per 1000 g.
        Kaku(Module1.File6, "JG-1,Sauce,ソース,,,1#Tomato#1000######,,,,,500,1000,g,その他,,800,1000,10,1000,5,1000,20,1000,30,1000,100,1000,,1000,,1000,,1000,100,540,,,,,,,,,削除厳禁")
        Kaku(Module1.File7, Dish("Rice"))
        Kaku(Module1.File2, "1,カレー,かれー,説明文,工程,1#Tomato#100#具#####<>JG-1#Sauce#50######<>TP-1#Rice#200######,175,,,,350,1000,g,定食,要点,備考,2,100,1100,0.1,<><><><><><><>,,,,,,,削除厳禁",
             "2,サラダ,,,,1#Tomato#100######,100,,,,100,300,g,サラダ,,,1,100,330,0.1,<><><><><><><>,,,,,,,削除厳禁")
        ' Config4 is cleared after it is written, so the maker block expected on the label
        ' (Maker<br>Address<br>0123) has to come from the written configuration.
        Module1.Config4 = "Maker<>Address<>0123<>"
        Module1.ConfigData_Write()
        Module1.Config4 = ""
        f1 = Gamen.Form1
        Module1.Item_Load()
    End Sub

    Private Shared Function Dish(Name As String) As String
        ' Rice: 0.3 yen/g from field 10 and 1500 kcal per 1000 g from field 15. Only the name
        ' varies, so Dish("Rice2") keeps ID TP-1 but breaks the match by name.
        Return "TP-1," & Name & ",ライス,,,1#Tomato#100######,,,,,300,1000,g,主食,,1500,1000,3,1000,4,1000,0,1000,25,1000,300,1000,,1000,,1000,,1000,100,324,1,,,,,,,,削除厳禁"
    End Function

    <Fact>
    Public Sub MenuPageShowsItsFourViews()
        f1.ListBox1.SelectedItem = "1,カレー"
        ' Energy: 100×0.18 + 50×0.8 + 200×1.5 = 358 kcal for 2 servings, 179 per serving. With
        ' tax, 52.5×1.08 = 56.7 and 105×1.08 = 113.4. The tomato row is 50 g per serving, ×0.2 =
        ' 10 yen and ×0.216 = 10.8.
        Dim Hyouji As New Dictionary(Of ToolStripMenuItem, String()) From {
            {f1.レシピ原価栄養ToolStripMenuItem, {"<TD colspan=2><B>[具]</B></TD></TR><TR><TD width=70%>Tomato</TD><TD>100g</TD>", "52.5円<small>(税抜き)</small>/1食", "5.25%<small>(税抜き)</small>", "179kcal/1食<br>358kcal/2食"}},
            {f1.レシピ原価栄養ToolStripMenuItem1, {"(1食分)", "<th>使用量(g/1食)</th><th>税抜価格(円/1食)</th>", "<tr><td>Tomato</td><td>0.2</td><td>0.22</td><td nowrap>50</td><td>10</td><td>10.8</td>",
                "<th nowrap>175</th><th>52.5</th><th>56.7</th>", "<th nowrap>350</th><th>105</th><th>113.4</th>"}},
            {f1.栄養の内訳ToolStripMenuItem, {"<th nowrap>175</th><th>179</th><th>3.75</th><th>0.65</th><th>34.5</th><th>0.55</th>"}},
            {f1.食品表示ラベルToolStripMenuItem, {"<th nowrap>名称</th><td>カレー</td>", "<td>Tomato、Sauce、Rice</td>", "<td>Maker<br>Address<br>0123</td>", "<th nowrap>熱量</th><td>179kcal</td>"}}}
        For Each v In Hyouji
            Osu(v.Key)
            ' Each view writes File4, so the page is read right after every click.
            Dim p = Yomu(Module1.File4)
            For Each s In v.Value
                Assert.Contains(s, p)
            Next
        Next
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub HomemadeCostBreakdownShowsTheRawAmountsForItsFinishedWeight()
        ' 仕上り重量比 80%: 使用量の合計は「材料の量 1250 ⇒ 仕上り 1000」、見つからない材料は黄色で合計は "-"。
        Kaku(Module1.File6, "JG-1,Sauce,ソース,,,1#Tomato#300######<>9#Gone#100######,,,,,,1000,g,その他,,,1000,,1000,,1000,,1000,,1000,,1000,,1000,,1000,,1000,80,,,,,,,,,,削除厳禁")
        ' Reloads so the rewritten File6 is used. The finish ratio 80 sits in field 33.
        Module1.Genzairyo_Load()
        Osu(f1.原価の内訳ToolStripMenuItem)
        ' The view is chosen first, and selecting the entry afterwards is expected to write File8
        ' in that view.
        f1.ListBox2.SelectedItem = "JG-1,Sauce(自家製)"
        Dim p = Yomu(Module1.File8)
        ' Raw 300+100 = 400 g is scaled to 1000/0.8 = 1250. Tomato is 300/400×1250 = 937.5 g, ×0.2
        ' = 187.5 and ×0.216 = 202.5. Gone is 100/400×1250 = 312.5 g.
        Assert.Contains("<tr><td>Tomato</td><td>0.2</td><td>0.22</td><td nowrap>937.5</td><td>187.5</td><td>202.5</td>", p)
        Assert.Contains("<tr bgcolor=yellow><td>Gone(削除済)</td><td>-</td><td>-</td><td nowrap>312.5</td>", p)
        Assert.Contains("<th nowrap>1250 &#8658; 1000<br><br><font style='font-weight: normal;font-size: 10pt;'>仕上がり重量比80%</font></th><th>-</th><th>-</th>", p)
    End Sub

    <Fact>
    Public Sub MenuListsShowTheRangeWithAndWithoutNutrition()
        f1.ComboBox4.SelectedItem = "1-100"
        Osu(f1.商品一覧ToolStripMenuItem)
        Dim p = Yomu(Module1.File12)
        ' 1100 is the stored tax-included price. 5.15% = 56.7/1100, against 5.25% = 52.5/1000
        ' without tax.
        Assert.Contains("<TD>1</TD><TD>1</TD><TD>カレー</TD><TD>定食</TD><TD>1000円(税抜き)<br>1100円(税込み)</TD><TD>52.5円(税抜き)<br>56.7円(税込み)</TD><TD>5.25%(税抜き)<br>5.15%(税込み)</TD><TD>179kcal</TD>", p)
        Assert.Contains("<TD>2</TD><TD>2</TD><TD>サラダ</TD>", p)

        Osu(f1.商品一覧原価のみToolStripMenuItem)
        p = Yomu(Module1.File13)
        Assert.Contains("<TD>5.25%(税抜き)<br>5.15%(税込み)</TD></TR>", p)
        ' The cost-only list goes to File13 and carries no energy column.
        Assert.DoesNotContain("kcal", p)

        f1.ComboBox4.SelectedItem = "101-200"
        Osu(f1.商品一覧ToolStripMenuItem)
        ' With no menu ID in the range, one spanning row replaces the table body.
        Assert.Contains("<TD colspan=16>指定した範囲内にデータがありませんでした。", Yomu(Module1.File12))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SearchOpensAFreshCopyOfTheMenuList()
        ' Form4 は表示されたときに一覧を写します。その後に増えたメニューは、開き直すと入ります。
        Osu(f1.商品検索KToolStripMenuItem)
        ' Lets Form4 show and copy the two-menu list before the third menu exists.
        For i = 1 To 5 : Application.DoEvents() : Next
        ' Rewrites File2 with its current rows plus menu 3, and Item_Load refreshes the main list.
        Kaku(Module1.File2, Yomu(Module1.File2).TrimEnd(), "3,カツ丼,,,,1#Tomato#100######,100,,,,100,300,g,定食,,,1,100,330,0.1,<><><><><><><>,,,,,,,削除厳禁")
        Module1.Item_Load()
        Osu(f1.検索ToolStripMenuItem)
        For i = 1 To 5 : Application.DoEvents() : Next
        Dim s = Gamen.Form4
        Assert.Equal(3, s.ListBox1.Items.Count)
        s.TextBox1.Text = "カツ"
        Answers.Enqueue(DialogResult.No)
        Osu(s.Button1)
        ' With No queued, the expected result is still that the main list selects the found menu.
        Assert.Equal("3,カツ丼", f1.ListBox1.SelectedItem)
        s.Close()
    End Sub

    <Fact>
    Public Sub CategoryTreeSelectsTheMenu()
        Osu(f1.商品の分野BToolStripMenuItem1)
        Dim t = Gamen.Form5.TreeView1
        Assert.Equal({"1,カレー"}, t.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        ' Category node 0 holds カレー (定食) and node 3 holds サラダ. Double-clicking a leaf selects that
        ' menu in the main list.
        Assert.Equal("2,サラダ", t.Nodes(3).Nodes(0).Text)
        Hassei(t, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(t.Nodes(3).Nodes(0), MouseButtons.Left, 2, 0, 0))
        Assert.Equal("2,サラダ", f1.ListBox1.SelectedItem)
        Gamen.Form5.Close()
    End Sub

    <Fact>
    Public Sub MenusUsingADeletedEntryAreMarkedAndWarnOnTheirPage()
        Osu(f1.削除原材料使用メニューToolStripMenuItem)
        ' Nothing is missing yet, so no menu gets the ▼ mark and the message says there are none.
        Assert.Equal({"1,カレー", "2,サラダ"}, f1.ListBox1.Items.Cast(Of String).ToArray())
        Assert.Contains("ありません", Saigo())

        ' 単品料理の名前が変わると、メニューの配合の TP-1#Rice はもうありません (ID と名前の両方で探します)。
        Kaku(Module1.File7, Dish("Rice2"))
        ' No reload follows; the expectations count on the check reading File7 as it now is.
        Osu(f1.削除原材料使用メニューToolStripMenuItem)
        Assert.Equal({"1,カレー▼", "2,サラダ"}, f1.ListBox1.Items.Cast(Of String).ToArray())
        Assert.Contains("1件あります", Saigo())

        f1.ListBox1.SelectedIndex = 0
        Osu(f1.レシピ原価栄養ToolStripMenuItem)
        Dim p = Yomu(Module1.File4)
        Assert.Contains("単品料理のうち、1つが削除されている", p)
        Assert.Contains("<TR bgcolor=yellow><TD width=70%>Rice(単品)(削除済)</TD>", p)
    End Sub

    <Fact>
    Public Sub CsvHasOneRowPerMenuInTheHeadersColumns()
        Kaku(Module1.File7, Dish("Rice2"))
        ' Deleted first, so the rows read below come only from this export.
        Dim csv = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "menu.csv")
        IO.File.Delete(csv)
        ' FileAnswers supplies the save path the export writes to.
        FileAnswers.Enqueue(csv)
        Osu(f1.メニューの計算値を出力ToolStripMenuItem)
        ' The export is read back as Shift_JIS.
        Dim rows = IO.File.ReadAllLines(csv, Text.Encoding.GetEncoding("shift_jis")).Select(Function(l) Split(l, ",")).ToArray()
        Assert.Equal(3, rows.Length)
        Assert.Equal({"ID", "メニュー名", "分類名", "税抜き売価", "税込み売価", "メニュー重量(入力食数)", "メニュー重量(1食)", "税抜きメニュー原価(入力食数)", "税抜きメニュー原価(1食)"}, rows(0).Take(9).ToArray())
        Assert.Equal(31, rows(0).Length)
        ' カレーは単品料理が見つからないので原価も熱量も空、サラダは 100g×0.2 = 20円 (1食)、原価率 20/300 = 6.67%。
        Assert.Equal({"1", "カレー", "定食", "1000", "1100", "350", "175", "", ""}, rows(1).Take(9).ToArray())
        ' 21.6 = 20×1.08, 6.55% = 21.6/330, and 18 kcal = 100×0.18.
        Assert.Equal({"2", "サラダ", "サラダ", "300", "330", "100", "100", "20", "20", "21.6", "21.6", "6.67", "6.55", "18", "18"}, rows(2).Take(15).ToArray())
        Assert.Equal(31, rows(2).Length)
        Assert.Contains("書き出しました", Saigo())
    End Sub
End Class
