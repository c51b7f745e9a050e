''' <summary>単品料理: 登録、ページの3つの表示、修正、削除、一覧、検索、分野、削除された材料を使う単品料理。</summary>
Public Class TanpinTests

    ''' <summary>自家製原材料・単品料理の行 (44 列): 1000g あたりの値、2食分、36 列に1食分と2食分の値。</summary>
    Private Shared Function Ryouri(id As String, name As String, haigo As String, Optional bunrui As String = "主菜", Optional gazou As String = ",,") As String
        ' Field 5 holds the recipe, and the gazou text supplies fields 7 to 9. Fields 10 and 34
        ' are the two costs over 1000 in field 11, 13 is the category and 15 the calories. Field
        ' 33 is the ratio 100, 35 is two servings, 36 holds the per-serving pairs and 43 the end
        ' marker, 44 fields in all.
        Return id & "," & name & ",,説明文,工程," & haigo & ",備考," & gazou & ",500,1000,g," & bunrui & ",要点,1200,1000,30,1000,5,1000,2,1000,40,1000,150,1000,,1000,,1000,,1000,100,540,2," &
            "150<>300<>162<>324<>360<>720<>9<>18<>1.5<>3<>0.6<>1.2<>12<>24<>45<>90<><><><><><><>,,,,,,,削除厳禁"
    End Function

    ''' <summary>
    ''' データフォルダを空にし、原材料 Tomato (38 列、税率 0.08)、自家製原材料 Sauce と単品料理の行を
    ''' 書いて、単品料理の一覧を読みます。
    ''' </summary>
    Private Shared Sub Junbi(ParamArray ryouriGyou As String())
        Kotae.Junbi()
        ' The only plain ingredient; Sauce's recipe refers to it by ID 1 and the name Tomato.
        Kaku(Module1.File, "1,Tomato,100,100,20,100,,,,,説明,1,100,2,100,0.1,100,野菜類,3,100,4,100,,,,,,,100,108,0.08,100,108,,,,,")
        Kaku(Module1.File6, Ryouri("JG-1", "Sauce", "1#Tomato#100######"))
        If ryouriGyou.Length > 0 Then Kaku(Module1.File7, ryouriGyou)
        ' Fills the main window's dish list, so tests can select rows by their text.
        Module1.Tanpin_Load()
    End Sub

    ''' <summary>Shown などの後から届くイベントを処理させます。</summary>
    Private Shared Sub Matsu()
        ' Five pumps of the message loop with short sleeps let Shown handlers and the Kotae timer
        ' run.
        For i = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    <Fact>
    Public Sub RegisterWorksBeforeTheFirstDishAndSelectsTheNewDish()
        Junbi()
        Osu(Gamen.Form1.Button4)
        Matsu()
        Dim f = Gamen.Form18
        ' The register form opens from Button4 even with no dish stored, and its edit-only buttons
        ' are hidden.
        Assert.False(f.Button1.Visible Or f.Button2.Visible Or f.Button39.Visible)
        f.TextBox1.Text = "Curry"
        f.TextBox2.Text = "カレー"
        f.ComboBox29.SelectedItem = "主菜"
        f.TextBox27.Text = "2"
        f.ComboBox1.SelectedItem = "1,Tomato"
        f.TextBox5.Text = "200"
        f.ComboBox2.SelectedItem = "JG-1,Sauce(自家製)"
        f.TextBox6.Text = "100"
        Osu(f.Button38)
        Dim s = Split(Yomu(Module1.File7).TrimEnd(), ",")
        ' The first dish gets TP-1. The recipe joins entries with <>, and each entry is
        ' ID#name#amount followed by empty fields.
        Assert.Equal({"TP-1", "Curry", "1#Tomato#200######<>JG-1#Sauce#100######", "主菜", "2", "削除厳禁"}, {s(0), s(1), s(5), s(13), s(35), s(43)})
        Assert.Equal("TP-1,Curry(単品)", Gamen.Form1.ListBox7.SelectedItem)
        Assert.Equal({"登録しました。"}, Messages)
        f.Close()
        ' 単品料理が選ばれていても、登録画面は空で開きます (Form19_Shown は読み込みません)。
        Osu(Gamen.Form1.単品料理の登録ToolStripMenuItem)
        Matsu()
        Assert.Equal("", Gamen.Form18.TextBox1.Text)
        Assert.Contains("JG-1,Sauce(自家製)", Gamen.Form18.ComboBox1.Items.Cast(Of String))
        Gamen.Form18.Close()
    End Sub

    <Fact>
    Public Sub DishPageShowsThreeViewsWithServingsAndDeletedIngredients()
        ' ID 9 is not in File, so Gone counts as deleted, and every total on the page shows 計算不可
        ' even though the other two entries exist.
        Junbi(Ryouri("TP-1", "Curry", "1#Tomato#200######<>JG-1#Sauce#100######<>9#Gone#50######"))
        Dim f1 = Gamen.Form1
        Osu(f1.単品料理データToolStripMenuItem)
        ' Selecting a row writes the current view to File9; the view menus switch which page is
        ' written.
        f1.ListBox7.SelectedItem = "TP-1,Curry(単品)"
        Dim page = Yomu(Module1.File9)
        Assert.Contains("<TITLE>単品料理</TITLE>", page)
        Assert.Contains("Curry(単品)</font>", page)
        Assert.Contains("Tomato <small>(税率", page)
        Assert.Contains("<TD width=70%>Sauce(自家製)</TD>", page)
        Assert.Contains("<TR bgcolor=yellow><TD width=50%>Gone <small>", page)
        Assert.Contains("この単品料理に使用されている原材料のうち、1つが削除", page)
        ' The two servings in field 35 produce the 1食分 and 2食分 columns.
        Assert.Contains("<TH>1食分</TH><TH>2食分</TH></TR><TR><TD>原価</TD><TD>計算不可</TD><TD>計算不可</TD>", page)
        Assert.Contains("<TD>予備項目3</TD><TD>計算不可</TD><TD>計算不可</TD>", page)
        Osu(f1.原価の内訳ToolStripMenuItem1)
        page = Yomu(Module1.File9)
        Assert.Contains("Curry(単品)</font><br>(原価の内訳)", page)
        Assert.Contains("<tr><td>Tomato</td><td>1</td><td>1.08</td>", page)
        Assert.Contains("<TD>原価</TD><TD>計算不可</TD><TD>計算不可</TD></TR></TBODY>", page)
        Osu(f1.栄養の内訳ToolStripMenuItem2)
        page = Yomu(Module1.File9)
        Assert.Contains("Curry(単品)</font><br>(栄養の内訳)", page)
        Assert.Contains("<TR><TD>熱量</TD><TD>計算不可</TD><TD>計算不可</TD>", page)
        Assert.DoesNotContain("<TD>原価", page)
        ' 自家製原材料のページも同じ分岐から File8 に出ます。
        Module1.Genzairyo_Load()
        f1.ListBox2.SelectedItem = "JG-1,Sauce(自家製)"
        Assert.Contains("Sauce(自家製)</font>", Yomu(Module1.File8))
        Assert.Empty(Messages)
        Osu(f1.単品料理データToolStripMenuItem)
    End Sub

    <Fact>
    Public Sub EditOpensTheDishAndTheSlotSearchFillsItsOwnBox()
        Junbi(Ryouri("TP-1", "Curry", "1#Tomato#200######"))
        Dim f1 = Gamen.Form1
        f1.ListBox7.SelectedItem = "TP-1,Curry(単品)"
        Osu(f1.単品料理の修正削除ToolStripMenuItem)
        Matsu()
        Dim f = Gamen.Form19
        Assert.Equal("1,Tomato", f.ComboBox1.Text)
        ' Button21 opens Form21 for one recipe slot. The lower-case search finds Sauce, Yes
        ' answers the box it raises, and the result lands in that slot's ComboBox16.
        Osu(f.Button21)
        Gamen.Form21.TextBox1.Text = "sauce"
        Answers.Enqueue(DialogResult.Yes)
        Osu(Gamen.Form21.Button1)
        Assert.Equal("JG-1,Sauce(自家製)", f.ComboBox16.Text)
        f.TextBox2.Text = "カレー"
        f.TextBox26.Text = "100"
        ' 仕上り重量比が空なら 100 として保存
        f.TextBox20.Text = ""
        Osu(f.Button1)
        Assert.Contains(",1#Tomato#200######<>JG-1#Sauce#100######,", Yomu(Module1.File7))
        Assert.Equal("修正しました。", Saigo())
        ' Field 33 holds the ratio.
        Assert.Equal("100", Split(Yomu(Module1.File7), ",")(33))
        Gamen.Form21.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteAsksFirstThenRemovesTheDishItsPictureAndItsEditWindow()
        Junbi(Ryouri("TP-1", "Curry", "1#Tomato#200######", gazou:="10,10,.png"), Ryouri("TP-2", "Soup", "1#Tomato#100######"))
        ' The picture fields 10,10,.png go with TanpinImage/TP-1.png, which deletion is expected
        ' to remove.
        Dim gazou = Module1.Dir & "/TanpinImage/TP-1.png"
        IO.Directory.CreateDirectory(Module1.Dir & "/TanpinImage")
        Using m As New IO.MemoryStream, b As New Drawing.Bitmap(10, 10)
            b.Save(m, Drawing.Imaging.ImageFormat.Png)
            IO.File.WriteAllBytes(gazou, m.ToArray())
        End Using
        Dim f1 = Gamen.Form1
        f1.ListBox7.SelectedItem = "TP-1,Curry(単品)"
        ' Answering No to the confirmation keeps the row. Answering Yes from the edit form deletes
        ' it, removes the picture, reloads the list and disposes Form19.
        Answers.Enqueue(DialogResult.No)
        Osu(f1.単品料理の削除ToolStripMenuItem)
        Assert.Contains("TP-1,Curry", Yomu(Module1.File7))
        Osu(f1.単品料理の修正削除ToolStripMenuItem)
        Matsu()
        Dim f = Gamen.Form19
        Answers.Enqueue(DialogResult.Yes)
        Osu(f.Button2)
        Assert.DoesNotContain("TP-1", Yomu(Module1.File7))
        Assert.Contains("TP-2,Soup", Yomu(Module1.File7))
        Assert.False(IO.File.Exists(gazou))
        Assert.Equal({"TP-2,Soup(単品)"}, f1.ListBox7.Items.Cast(Of String))
        Assert.True(f.IsDisposed)
        Dim Kakunin = "単品料理「Curry」を削除しますか？" & vbCrLf & vbCrLf & "この単品料理を使用しているメニューでは、削除済と表示されます。"
        Assert.Equal({Kakunin, Kakunin, "削除しました。"}, Messages)
        ' Deleting an ID that is no longer in File7 reports that it is already gone.
        Module1.TanpinSakujo("TP-1")
        Assert.Equal("処理しようとしているデータはすでに削除されています。", Saigo())
    End Sub

    <Fact>
    Public Sub DishListShowsEachDishInTheChosenRange()
        Junbi(Ryouri("TP-1", "Curry", "1#Tomato#200######"), Ryouri("TP-2", "Soup", "1#Tomato#100######", "汁物"))
        Dim f1 = Gamen.Form1
        f1.ComboBox4.SelectedIndex = 0
        Osu(f1.単品料理一覧BToolStripMenuItem)
        Dim page = Yomu(Module1.File11)
        ' Each row holds the number, ID, name, category, ratio, both costs over field 11, and
        ' calories over field 16.
        Assert.Contains("<TD>1</TD><TD>TP-1</TD><TD>Curry</TD><TD>主菜</TD><TD>100%</TD><TD>500/1000 (税抜き)<br>540/1000 (税込み)</TD><TD>1200/1000</TD>", page)
        Assert.Contains("<TD>2</TD><TD>TP-2</TD><TD>Soup</TD><TD>汁物</TD>", page)
    End Sub

    <Fact>
    Public Sub SearchSelectsTheDishFound()
        Junbi(Ryouri("TP-1", "Curry", "1#Tomato#200######"))
        Osu(Gamen.Form1.単品料理の検索EToolStripMenuItem)
        Matsu()
        ' Form22 は開いたときに一覧を写すので、開いたまま登録した単品料理は開き直すと見つかります。
        Kaku(Module1.File7, Ryouri("TP-1", "Curry", "1#Tomato#200######"), Ryouri("TP-2", "Soup", "1#Tomato#100######"))
        Module1.Tanpin_Load()
        Osu(Gamen.Form1.単品料理の検索ToolStripMenuItem)
        Matsu()
        Dim f = Gamen.Form22
        ' Full-width upper-case input still finds Soup. No answers the box the search shows, and
        ' the dish is still selected and its page written.
        f.TextBox1.Text = "ＳＯＵＰ"
        Answers.Enqueue(DialogResult.No)
        Osu(f.Button1)
        Assert.Equal("TP-2,Soup(単品)", Gamen.Form1.ListBox7.SelectedItem)
        Assert.Contains("Soup(単品)</font>", Yomu(Module1.File9))
        f.Close()
    End Sub

    <Fact>
    Public Sub CategoryTreeSelectsTheDishOnDoubleClick()
        Junbi(Ryouri("TP-1", "Curry", "1#Tomato#200######"), Ryouri("TP-2", "Soup", "1#Tomato#100######", "汁物"))
        Osu(Gamen.Form1.単品料理の分野PToolStripMenuItem)
        Dim f = Gamen.Form23
        ' Top nodes follow TanpinBunrui order, so the category's index picks its node, and each
        ' child is a dish's list text.
        Dim node = f.TreeView1.Nodes(Array.IndexOf(Module1.TanpinBunrui, "汁物")).Nodes(0)
        Assert.Equal("TP-2,Soup(単品)", node.Text)
        f.TreeView1.SelectedNode = node
        Hassei(f.TreeView1, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
        Assert.Equal("TP-2,Soup(単品)", Gamen.Form1.ListBox7.SelectedItem)
        f.Close()
    End Sub

    <Fact>
    Public Sub DeletedIngredientCheckListsOnlyDishesUsingMissingOnes()
        ' Stew uses ID 1 under the name Tomatoes. A name that differs from the stored one counts
        ' as deleted, just as Gravy's missing JG-2 does.
        Junbi(Ryouri("TP-1", "Curry", "1#Tomato#200######<>JG-1#Sauce#100######"),
              Ryouri("TP-2", "Soup", "1#Tomato#100######<>JG-2#Gravy#10######"), Ryouri("TP-3", "Stew", "1#Tomatoes#100######"))
        Osu(Gamen.Form1.削除原材料自家製原材料使用単品料理ToolStripMenuItem)
        Dim f = Gamen.Form24
        Assert.True(f.Visible)
        Assert.Equal({"TP-2,Soup(単品)▼", "TP-3,Stew(単品)▼"}, f.ListBox1.Items.Cast(Of String))
        ' Picking a line in Form24 selects that dish in the main list.
        f.ListBox1.SelectedIndex = 1
        Assert.Equal("TP-3,Stew(単品)", Gamen.Form1.ListBox7.SelectedItem)
        Kaku(Module1.File7, Ryouri("TP-1", "Curry", "1#Tomato#200######<>JG-1#Sauce#100######"))
        Osu(Gamen.Form1.削除原材料自家製原材料使用単品料理ToolStripMenuItem)
        ' Only this message is recorded, so the first check raised none. With nothing left to
        ' list, the form is disposed.
        Assert.Equal({"削除された原材料・自家製原材料を使用している単品料理はありません。"}, Messages)
        Assert.True(f.IsDisposed)
    End Sub
End Class
