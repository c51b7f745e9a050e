''' <summary>原材料: 登録・修正 (Form2)、削除、ページと一覧、検索、分野、削除原材料を使う自家製原材料。</summary>
Public Class GenzairyoTests
    ''' <summary>
    ''' These five commas are added after a line that ends at field 32, which brings it to the 38
    ''' fields of a Module1.File line.
    ''' </summary>
    Private Shared ReadOnly Kara As String = New String(","c, 5)

    ''' <summary>Form2 の欄に入れて登録 (修正) ボタンを押します。</summary>
    Private Shared Sub Ireru(name As String, yomi As String, bunrui As String, kakaku As String, budomari As String, zei As String)
        Dim f = Gamen.Form2
        ' Array.IndexOf gives -1 for a category that is not in GenBunrui, such as the empty one,
        ' and that leaves ComboBox29 with no selection.
        f.TextBox1.Text = name : f.TextBox2.Text = yomi : f.ComboBox29.SelectedIndex = Array.IndexOf(GenBunrui, bunrui)
        ' TextBox6 is always 1000. It is saved as field 3 and appears as the per-1000 quantity on
        ' the page.
        f.TextBox5.Text = kakaku : f.TextBox6.Text = "1000" : f.TextBox25.Text = budomari : f.ComboBox1.Text = zei
        Osu(f.Button1)
    End Sub

    <Fact>
    Public Sub RegisterWritesA38FieldLineWithPictureAndSelectsIt()
        Kotae.Junbi()
        Module1.Config1 = "税抜き"
        Dim png = IO.Path.Combine(IO.Path.GetTempPath(), "raw-test.png")
        Using b As New Drawing.Bitmap(40, 30)
            b.Save(png, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' Form12 is opened first so that its ListBox3 can be checked for the new entry.
        Gamen.Form12.Show()
        Application.DoEvents()
        Osu(Gamen.Form1.Button2)
        Dim f = Gamen.Form2
        f.TextBox3.Text = "赤い" & vbCrLf & "実#1"
        f.TextBox7.Text = "20" : f.TextBox8.Text = "100"
        f.OpenFileDialog1.FileName = png
        Hassei(f.OpenFileDialog1, "OnFileOk", New ComponentModel.CancelEventArgs())
        Ireru("トマト,赤", "トマト", "野菜類", "200", "80", "10%")
        ' Worked example: the comma in the name becomes full-width ('トマト，赤'), the memo's line
        ' break becomes <br> and # becomes ＃. The 40×30 picture gives fields 7 to 9
        ' ('40,30,.png'). Field 28 keeps the yield of 80, and under 税抜き the price of 200 gives 220
        ' with 10% tax, 250 (200/0.8) for the edible part and 275 for that with tax.
        Assert.Equal("1,トマト，赤,200,1000,20,100,トマト,40,30,.png,赤い<br>実＃1,,,,,,,野菜類,,,,,,,,,,,80,220,0.1,250,275,,,,," & vbCrLf, Yomu(Module1.File))
        Assert.True(IO.File.Exists(Module1.Dir & "\IngImage\1.png"))
        Assert.Equal("1,トマト，赤", Gamen.Form1.ListBox2.SelectedItem)
        Assert.Equal("登録しました。", Saigo())
        Assert.Contains("トマト,1,トマト，赤,野菜類", Gamen.Form12.ListBox3.Items.Cast(Of String))
        Gamen.Form12.Close()
        Osu(Gamen.Form1.原材料の登録ToolStripMenuItem)
        Ireru("塩", "シオ", "調味料及び香辛料類", "", "100", "8%")
        ' An empty price stays an empty field 2, and the next entry gets ID 2.
        Assert.StartsWith("2,塩,,1000,,,シオ,,,,,", Yomu(Module1.File).Split({vbCrLf}, StringSplitOptions.None)(1))
    End Sub

    <Fact>
    Public Sub EditLoadsTheEntryAndSavesItInPlaceKeepingItsId()
        Kotae.Junbi()
        Kaku(Module1.File, "1,トマト,200,1000,,,トマト,4,3,.png,赤い<br>実,,,,,,,野菜類,,,,,,,,,,,80,220,0.1,250,275" & Kara,
                           "2,塩,50,1000,,,シオ,,,,,,,,,,,調味料及び香辛料類,,,,,,,,,,,100,54,0.08,50,54" & Kara)
        IO.Directory.CreateDirectory(Module1.Dir & "\IngImage")
        ' A 4×3 picture for ID 1 lets the test check that Form2 loads it.
        Using b As New Drawing.Bitmap(4, 3), s = IO.File.Create(Module1.Dir & "\IngImage\1.png")
            b.Save(s, Drawing.Imaging.ImageFormat.Png)
        End Using
        ' Inside JG-1 only the ingredient with ID 1 should be renamed. The entry with ID 21 is
        ' also named トマト but keeps its name, so the rename follows the ID, not the name.
        Kaku(Module1.File6, "JG-1,ソース,,,,1#トマト#100#####<>21#トマト#5#####,")
        Module1.Genzairyo_Load()
        Gamen.Form1.ListBox2.SelectedItem = "1,トマト"
        Osu(Gamen.Form1.メニューの登録ToolStripMenuItem)
        Dim f = Gamen.Form2
        Assert.Equal({"トマト", "赤い" & vbCrLf & "実", "野菜類", "200", "80", "10%"}, {f.TextBox1.Text, f.TextBox3.Text, f.ComboBox29.Text, f.TextBox5.Text, f.TextBox25.Text, f.ComboBox1.Text})
        Assert.Equal(4, f.PictureBox1.Image.Width)
        ' Button4 is pressed before saving. The saved line then has empty fields 7 to 9, and 1.png
        ' is deleted.
        Osu(f.Button4)
        Ireru("ミニトマト", "ミニトマト", "野菜類", "300", "100", "10%")
        ' The edited line keeps ID 1, its memo and its first position, and the salt line is
        ' written back unchanged.
        Assert.Equal("1,ミニトマト,300,1000,,,ミニトマト,,,,赤い<br>実,,,,,,,野菜類,,,,,,,,,,,100,330,0.1,300,330,,,,," & vbCrLf &
                     "2,塩,50,1000,,,シオ,,,,,,,,,,,調味料及び香辛料類,,,,,,,,,,,100,54,0.08,50,54" & Kara & vbCrLf, Yomu(Module1.File))
        Assert.False(IO.File.Exists(Module1.Dir & "\IngImage\1.png"))
        Assert.Equal("1,ミニトマト", Gamen.Form1.ListBox2.SelectedItem)
        Assert.Equal("修正しました。", Saigo())
        Assert.Equal("JG-1,ソース,,,,1#ミニトマト#100#####<>21#トマト#5#####," & vbCrLf, Yomu(Module1.File6))
    End Sub

    <Fact>
    Public Sub DerivedPricesFollowTheTaxSetting()
        Kotae.Junbi()
        Module1.Config1 = "税込み"
        Osu(Gamen.Form1.Button2)
        Ireru("牛乳", "ギュウニュウ", "乳類", "100", "90", "8%")
        ' Under 税込み the entered 100 includes 8% tax. Field 29 is the tax-free 92.59 (100/1.08),
        ' field 31 the edible 111.11 (100/0.9) and field 32 the tax-free edible 102.88
        ' (92.59/0.9).
        Assert.Contains(",90,92.59,0.08,111.11,102.88,", Yomu(Module1.File))
        Module1.Config1 = ""
        ' An empty Config1 gives the same results as 税抜き: 108 (100×1.08), 111.11 and 120
        ' (108/0.9).
        Ireru("卵", "タマゴ", "卵類", "100", "90", "8%")
        Assert.Contains(",90,108,0.08,111.11,120,", Yomu(Module1.File))
    End Sub

    <Fact>
    Public Sub SaveIsRefusedWithItsMessage()
        Kotae.Junbi()
        Osu(Gamen.Form1.Button2)
        ' Each tuple pairs the Ireru inputs (name, reading, category, price, yield) with the
        ' expected refusal message. '1,000' is refused because a value with a grouping comma is
        ' not taken as a number.
        For Each c In {({"", "ナ", "野菜類", "1", "100"}, "原材料の名前は必ず入力してください。"),
                       ({"菜", "ナ", "", "1", "100"}, "原材料の分類は必ず入力してください。"),
                       ({"菜", "ナ", "野菜類", "1,000", "100"}, "1,000は、0以上の数字ではありません。"),
                       ({"菜", "ナ", "野菜類", "-1", "100"}, "-1は、0以上の数字ではありません。"),
                       ({"菜", "ナ", "野菜類", "1", ""}, "歩留まりは、必ず入力してください。"),
                       ({"菜", "ナ", "野菜類", "1", "0.5"}, "歩留まりは、1以上100以下の数字でなくてはなりません。")}
            Ireru(c.Item1(0), c.Item1(1), c.Item1(2), c.Item1(3), c.Item1(4), "8%")
            Assert.Equal(c.Item2, Saigo())
        Next
        ' An empty reading brings a question instead of a refusal. Answering No saves nothing, and
        ' because every earlier attempt was refused, Module1.File is never created.
        Answers.Enqueue(DialogResult.No)
        Ireru("菜", "", "野菜類", "1", "100", "8%")
        Assert.StartsWith("「ゲンザイリョウメイ」を", Saigo())
        Assert.False(IO.File.Exists(Module1.File))
    End Sub

    <Fact>
    Public Sub EditAndDeleteNeedARawSelection()
        Kotae.Junbi()
        ' Only a homemade entry exists, so selecting it exercises the messages that point to the
        ' homemade menus.
        Kaku(Module1.File6, "JG-1,ソース,ソース,,,1#トマト#100#####" & New String(","c, 38))
        Module1.Genzairyo_Load()
        Dim m = Gamen.Form1
        For Each c In {(m.訂正削除ToolStripMenuItem1, "原材料が選択されていません。", "自家製原材料は「自家製原材料の修正・削除」から修正してください。"),
                       (m.削除ToolStripMenuItem1, "原材料が選択されていません。", "自家製原材料は「自家製原材料の削除」から削除してください。")}
            m.ListBox2.SelectedItem = Nothing
            Osu(c.Item1)
            Assert.Equal(c.Item2, Saigo())
            m.ListBox2.SelectedItem = "JG-1,ソース(自家製)"
            Osu(c.Item1)
            Assert.Equal(c.Item3, Saigo())
        Next
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesTheLineAndPicture()
        Kotae.Junbi()
        ' Both lines have 38 fields: '1,トマト,...,.png' plus 28 commas, and '2,塩,,,,,シオ' plus 31
        ' commas. Only the second line should remain.
        Kaku(Module1.File, "1,トマト,,,,,トマト,40,30,.png" & New String(","c, 28), "2,塩,,,,,シオ" & New String(","c, 31))
        IO.Directory.CreateDirectory(Module1.Dir & "\IngImage")
        IO.File.WriteAllText(Module1.Dir & "\IngImage\1.png", "x")
        Module1.Genzairyo_Load()
        ' The No pass must change nothing, so the final state reflects a single deletion.
        For Each kotae In {DialogResult.No, DialogResult.Yes}
            Gamen.Form1.ListBox2.SelectedItem = "1,トマト"
            Answers.Enqueue(kotae)
            Osu(Gamen.Form1.削除ToolStripMenuItem1)
        Next
        Assert.Equal("2,塩,,,,,シオ" & New String(","c, 31) & vbCrLf, Yomu(Module1.File))
        Assert.False(IO.File.Exists(Module1.Dir & "\IngImage\1.png"))
        Assert.Equal({"2,塩"}, Gamen.Form1.ListBox2.Items.Cast(Of String).ToArray())
        Assert.Equal("削除しました。", Saigo())
    End Sub

    ''' <summary>
    ''' 行の順が 2, 3, 1 のとき (前の版の修正が残した順): 削除は修正中の Form2 を閉じ、登録は同じ ID の行を
    ''' 書き換えずに足し、消えた原材料の修正は何も書きません。
    ''' </summary>
    <Fact>
    Public Sub DeletingAndSavingKeepTheOtherRawIngredients()
        Kotae.Junbi()
        Dim Nokori = New String(","c, 31)
        Kaku(Module1.File, "2,牛乳,,,,,ギュウニュウ" & Nokori, "3,塩,,,,,シオ" & Nokori, "1,トマト,,,,,トマト,,,,,,,,,,,野菜類,,,,,,,,,,,100" & New String(","c, 9))
        Module1.Genzairyo_Load()
        Dim m = Gamen.Form1
        m.ListBox2.SelectedItem = "3,塩"
        ' Form2 is left open on 3,塩 so that the deletion can be seen to dispose it.
        Osu(m.訂正削除ToolStripMenuItem1)
        Dim f = Gamen.Form2
        Answers.Enqueue(DialogResult.Yes)
        Osu(m.削除ToolStripMenuItem1)
        Assert.True(f.IsDisposed)
        Osu(m.Button2)
        Ireru("胡椒", "コショウ", "調味料及び香辛料類", "80", "100", "8%")
        Assert.Equal({"2,牛乳", "1,トマト", "2,胡椒"}, Split(Yomu(Module1.File), vbCrLf).Take(3).Select(Function(l) Join(Split(l, ",").Take(2).ToArray(), ",")))
        m.ListBox2.SelectedItem = "1,トマト"
        Osu(m.訂正削除ToolStripMenuItem1)
        Answers.Enqueue(DialogResult.Yes)
        ' All data is deleted while Form2 is still editing トマト. Its save must then report the data
        ' as gone and must not create Module1.File again.
        Osu(m.すべての登録データを削除ToolStripMenuItem)
        Osu(Gamen.Form2.Button1)
        Assert.Equal("処理しようとしているデータはすでに削除されています。", Saigo())
        Assert.False(IO.File.Exists(Module1.File))
    End Sub

    <Fact>
    Public Sub PageAndListShowWhatForm2Registered()
        Kotae.Junbi()
        Module1.Config1 = "税抜き"
        Osu(Gamen.Form1.Button2)
        Ireru("トマト", "トマト", "野菜類", "200", "80", "10%")
        ' File3 is the page for the item just registered: 200 without tax and 220 with 10% tax,
        ' and 250 and 275 for the edible part at 80% yield, each per 1000 grams.
        Dim page = Yomu(Module1.File3)
        Assert.Contains("<B>分類：</B>野菜類</TD><TD align=right><B>税率：</B>10%／<B>歩留まり：</B>80%", page)
        Assert.Contains("200円<small>(税抜き)</small>/1000ｸﾞﾗﾑ<br>220円<small>(税込み)</small>/1000ｸﾞﾗﾑ</TD><TD><B>可食部価格：</B><BR>250円<small>(税抜き)</small>/1000ｸﾞﾗﾑ<br>275円<small>(税込み)</small>/1000ｸﾞﾗﾑ", page)
        ' File5 is the list, built with the first ComboBox4 choice, and it shows the same four
        ' prices in one row.
        Gamen.Form1.ComboBox4.SelectedIndex = 0
        Osu(Gamen.Form1.原材料一覧ToolStripMenuItem)
        Assert.Contains("<TD>1</TD><TD>トマト</TD><TD>野菜類</TD><TD>80%</TD><TD>200/1000<small> (税抜き)</small><br>220/1000<small> (税込み)</small></TD><TD>250/1000<small> (税抜き)</small><br>275/1000<small> (税込み)</small></TD><TD>10%</TD>", Yomu(Module1.File5))
        ' 1.005 は十進数のまま四捨五入されて 1.01 (ページも一覧も)
        Osu(Gamen.Form1.原材料の登録ToolStripMenuItem)
        Ireru("塩", "シオ", "調味料及び香辛料類", "1.005", "100", "8%")
        Assert.Contains("1.01円<small>(税抜き)</small>/1000ｸﾞﾗﾑ", Yomu(Module1.File3))
        Osu(Gamen.Form1.原材料一覧ToolStripMenuItem)
        Assert.Contains("<TD>塩</TD><TD>調味料及び香辛料類</TD><TD>100%</TD><TD>1.01/1000<small> (税抜き)</small>", Yomu(Module1.File5))
    End Sub

    ''' <summary>
    ''' 原材料がトマトだけのとき一つ目のメニューで、塩を足してから二つ目のメニューで開き、Erabu で選ばせます
    ''' (開くたびに今の一覧・データで作り直されること)。
    ''' </summary>
    Private Shared Sub HirakuTabiniAtarashii(menus As ToolStripMenuItem(), Erabu As Action(Of String))
        Kotae.Junbi()
        ' Each line is 18 fields plus 20 commas, which makes 38 fields.
        Dim Gyou = {"1,トマト,,,,,トマト,,,,,,,,,,,野菜類" & New String(","c, 20), "2,塩,,,,,シオ,,,,,,,,,,,調味料及び香辛料類" & New String(","c, 20)}
        For i = 0 To 1
            ' The first pass writes only トマト and opens the first menu. The second pass adds 塩 and
            ' opens the second menu, so selecting 塩 proves the form was rebuilt from the current
            ' data.
            Kaku(Module1.File, Gyou.Take(i + 1).ToArray())
            Module1.Genzairyo_Load()
            Osu(menus(i))
            Erabu(Split(Gyou(i), ",")(1))
            ' Fields 0 and 1 joined with a comma give the expected ListBox2 item, for example
            ' '2,塩'.
            Assert.Equal(Split(Gyou(i), ",")(0) & "," & Split(Gyou(i), ",")(1), Gamen.Form1.ListBox2.SelectedItem)
        Next
    End Sub

    <Fact>
    Public Sub SearchOpensForm8OnTheCurrentList()
        HirakuTabiniAtarashii({Gamen.Form1.原材料検索RToolStripMenuItem, Gamen.Form1.検索ToolStripMenuItem1},
            Sub(name)
                ' Pending window messages are processed a few times before Form8's text box is
                ' filled.
                For i = 1 To 5
                    Application.DoEvents()
                Next
                Gamen.Form8.TextBox1.Text = name
                Answers.Enqueue(DialogResult.No)
                Osu(Gamen.Form8.Button1)
            End Sub)
    End Sub

    <Fact>
    Public Sub CategoryTreeOpensOnTheCurrentDataAndSelectsInTheList()
        HirakuTabiniAtarashii({Gamen.Form1.原材料の分野FToolStripMenuItem, Gamen.Form1.原材料の分野MToolStripMenuItem},
            Sub(name)
                Dim t = Gamen.Form11.TreeView1
                ' Leaf nodes sit one level under the roots, and their text ends with ',name'.
                ' Single fails the test unless exactly one node matches.
                t.SelectedNode = t.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Single(Function(n) n.Text.EndsWith("," & name))
                Hassei(t, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(t.SelectedNode, MouseButtons.Left, 2, 0, 0))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletedRawCheckMarksHomemadeThatUseAMissingRaw()
        Kotae.Junbi()
        Kaku(Module1.File, "1,トマト,,,,,トマト" & New String(","c, 31))
        ' JG-1 uses 1#トマト, which exists. JG-2 also uses ID 1 but under the name トマト缶, and JG-3
        ' uses ID 3, which Module1.File lacks. Those two get ▼, and the message counts 2.
        Kaku(Module1.File6, "JG-1,ソース,ソース,,,1#トマト#100#####" & New String(","c, 38),
                            "JG-2,ピューレ,ピューレ,,,1#トマト#50#####<>1#トマト缶#50#####" & New String(","c, 38),
                            "JG-3,だし,ダシ,,,3#昆布#10#####" & New String(","c, 38))
        Osu(Gamen.Form1.削除原材料使用自家原ToolStripMenuItem)
        Dim items = Gamen.Form1.ListBox2.Items.Cast(Of String).ToArray()
        ' Ordinal ordering makes the check independent of the order the list shows.
        Assert.Equal({"1,トマト", "JG-1,ソース(自家製)", "JG-2,ピューレ(自家製)▼", "JG-3,だし(自家製)▼"}, items.OrderBy(Function(i) i, StringComparer.Ordinal))
        Assert.StartsWith("削除された原材料を使用している自家製原材料が2件あります。", Saigo())
    End Sub
End Class
