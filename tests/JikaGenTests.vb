''' <summary>自家製原材料: 登録 (Form12)・修正 (Form13)・削除・S の検索・一覧・ページ。</summary>
Public Class JikaGenTests

    ''' <summary>原材料の行 (38欄)。価格・可食部価格は 1000g あたり、熱量も 1000g あたり。</summary>
    Private Function Gen(id As String, name As String, kakaku As String, kcal As String) As String
        ' Dim f(37) gives 38 slots, and slots left Nothing join as empty fields. f(31) and f(32)
        ' both get the price, so the tax-included unit price equals the plain one.
        Dim f(37) As String
        f(0) = id : f(1) = name : f(2) = kakaku : f(3) = "1000" : f(4) = kcal : f(5) = "1000" : f(6) = "ヨミ" & id
        f(17) = "野菜類" : f(31) = kakaku : f(32) = kakaku
        Return String.Join(",", f)
    End Function

    ''' <summary>自家製原材料の行 (44欄)。</summary>
    Private Function Jika(id As String, name As String, haigo As String, Optional genka As String = "", Optional ext As String = "") As String
        Dim f(43) As String
        f(0) = id : f(1) = name : f(2) = "ヨミ" & id : f(5) = haigo : f(9) = ext : f(10) = genka : f(12) = "g" : f(13) = "調味料及び香辛料類"
        f(11) = "1000" : f(33) = "100" : f(43) = "削除厳禁"
        ' Sets the nine denominators at 16, 18, …, 32. f(33) = 100 is the finish ratio, so raw
        ' weight scales straight to 1000 g.
        For i = 16 To 32 Step 2 : f(i) = "1000" : Next
        Return String.Join(",", f)
    End Function

    ''' <summary>
    ''' Sauce uses 300 g tomato (0.1 yen/g, 0.2 kcal/g) and 10 g salt (0.05 yen/g, 0 kcal); Dressing
    ''' uses only salt.
    ''' </summary>
    Private Sub Junbi2()
        Kotae.Junbi()
        Kaku(Module1.File, Gen("1", "Tomato", "100", "200"), Gen("2", "Salt", "50", "0"))
        Kaku(Module1.File6, Jika("JG-1", "Sauce", "1#Tomato#300#<>2#Salt#10#", "12.5"), Jika("JG-12", "Dressing", "2#Salt#5#"))
        Module1.Genzairyo_Load()
    End Sub

    Private Sub Matsu()
        ' Pumps messages for about 100 ms so a form just opened can finish loading before it is
        ' read.
        For i = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>Form13 を主画面のメニューから開きます (ListBox2 で item を選んでから)。</summary>
    Private Function Hiraku(item As String) As Form13
        ' The selection must come first; the menu item acts on whatever ListBox2 holds.
        Gamen.Form1.ListBox2.SelectedItem = item
        Osu(Gamen.Form1.自家製原材料の修正削除ToolStripMenuItem1)
        Matsu()
        Return Gamen.Form13
    End Function

    <Fact>
    Public Sub RegisterFromButtonAndMenuResetAndSave()
        Junbi2()
        ' Closes any Form12 left open, so Button3 opens a fresh one.
        Gamen.Form12.Close()
        Osu(Gamen.Form1.Button3)
        Matsu()
        Dim f = Gamen.Form12
        Assert.True(f.Visible)
        Assert.Equal({"", "1,Tomato", "2,Salt"}, f.ComboBox20.Items.Cast(Of String).ToArray())
        ' Gen files both raw materials under 野菜類, so Salt is the second leaf of that category.
        Assert.Equal("2,Salt", f.TreeView1.Nodes(0).Nodes(Array.IndexOf(GenBunrui, "野菜類")).Nodes(1).Text)
        ' リセット: 入力は空に、分類は二重にならない
        f.TextBox1.Text = "x" : f.HaigoKind20.Text = "x" : f.ComboBox1.SelectedIndex = 1
        Osu(f.Button5)
        Assert.Equal("", f.TextBox1.Text & f.HaigoKind20.Text & f.ComboBox1.Text)
        ' After the reset the category combo holds each GenBunrui entry once, and ComboBox1 has a
        ' blank entry plus two materials.
        Assert.Equal(GenBunrui.Length, f.ComboBox29.Items.Count)
        Assert.Equal(3, f.ComboBox1.Items.Count)
        ' フォームのクリックで開いたツリーを閉じる
        Osu(f.Button6)
        Assert.True(f.TreeView1.Visible)
        ' Clicking the form body closes the open tree.
        Osu(f)
        Assert.False(f.TreeView1.Visible)
        ' 登録
        f.TextBox1.Text = "Puree" : f.TextBox2.Text = "ピューレ" : f.ComboBox29.SelectedIndex = 5
        f.ComboBox1.SelectedItem = "1,Tomato" : f.TextBox5.Text = "300"
        f.ComboBox20.SelectedItem = "2,Salt" : f.TextBox34.Text = "1,0"
        ' The amount "1,0" in row 20 is rejected before anything is written to File6.
        Osu(f.Button1)
        ' 行16～20の配合量も数字だけ: コンマは断られ、何も書かれない
        Assert.Equal("配合量などには0以上の数字以外は入力できません。", Saigo())
        Assert.DoesNotContain("Puree", Yomu(Module1.File6))
        f.TextBox34.Text = "10"
        Osu(f.Button1)
        Assert.Equal("登録しました。", Saigo())
        ' Splits on either line ending and drops blank lines, so index 2 is the new third row.
        Dim s = Split(Yomu(Module1.File6).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)(2), ",")
        ' JG-13 is one past JG-12, not the row count. Cost: (300×0.1 + 10×0.05)/310×1000 = 98.39.
        ' Energy: 300×0.2/310×1000 = 193.55.
        Assert.Equal({"JG-13", "Puree", "1#Tomato#300######<>2#Salt#10######", "98.39", "193.55", "100", "削除厳禁"}, {s(0), s(1), s(5), s(10), s(15), s(33), s(43)})
        Assert.Equal("JG-13,Puree(自家製)", Gamen.Form1.ListBox2.SelectedItem)
        ' 編集メニューからも開く
        f.Close()
        Osu(Gamen.Form1.自家製原材料の登録ToolStripMenuItem)
        Matsu()
        Assert.True(Gamen.Form12.Visible)
        Gamen.Form12.Close()
    End Sub

    <Fact>
    Public Sub PageShowsThreeViewsWithADeletedIngredient()
        Junbi2()
        ' ID 9 is not in File, so the second row counts as deleted.
        Kaku(Module1.File6, Jika("JG-1", "Sauce", "1#Tomato#300######<>9#Gone#10######", "12.5"))
        Module1.Genzairyo_Load()
        Gamen.Form1.ListBox2.SelectedItem = "JG-1,Sauce(自家製)"
        Osu(Gamen.Form1.自家製原材料データToolStripMenuItem)
        Assert.Contains("1つが削除されているので", Yomu(Module1.File8))
        Assert.Contains("<B>価格 ： </B><BR>12.5円/1000ｸﾞﾗﾑ", Yomu(Module1.File8))
        Osu(Gamen.Form1.原価の内訳ToolStripMenuItem)
        ' 300/310×1000 = 967.74 g and ×0.1 = 96.77. The taxed column matches because Gen stores
        ' the same price in both slots.
        Assert.Contains("<tr><td>Tomato</td><td>0.1</td><td>0.1</td><td nowrap>967.74</td><td>96.77</td><td>96.77</td>", Yomu(Module1.File8))
        Assert.Contains("<tr bgcolor=yellow><td>Gone(削除済)</td><td>-</td><td>-</td>", Yomu(Module1.File8))
        Osu(Gamen.Form1.栄養の内訳ToolStripMenuItem1)
        Assert.Contains("<td>Tomato</td><td>0.2</td>", Yomu(Module1.File8))
        ' 967.74 g × 0.2 kcal = 193.55.
        Assert.Contains("<td>193.55</td>", Yomu(Module1.File8))
        Assert.Contains("<tr bgcolor=yellow><td>Gone(削除済)</td>", Yomu(Module1.File8))
        Osu(Gamen.Form1.自家製原材料データToolStripMenuItem)
    End Sub

    <Fact>
    Public Sub AFailingRecipeRowLeavesTheRawPagesWorking()
        Junbi2()
        ' An amount that is not a number makes this recipe fail to compute.
        Kaku(Module1.File6, Jika("JG-1", "Sauce", "1#Tomato#abc######"))
        Module1.Genzairyo_Load()
        Gamen.Form1.ListBox2.SelectedItem = "JG-1,Sauce(自家製)"
        ' Selecting the broken entry raises messages. After they are cleared, selecting a raw
        ' material must raise none and still write File3.
        Assert.NotEmpty(Messages)
        Messages.Clear()
        Gamen.Form1.ListBox2.SelectedItem = "1,Tomato"
        Assert.Empty(Messages)
        Assert.Contains("Tomato</font>", Yomu(Module1.File3))
    End Sub

    <Fact>
    Public Sub EditOpensOnlyForAHomemadeSelectionLoadsItAndSaves()
        Junbi2()
        ' -1 leaves nothing selected.
        Gamen.Form1.ListBox2.SelectedIndex = -1
        Osu(Gamen.Form1.自家製原材料の修正削除ToolStripMenuItem)
        Gamen.Form1.ListBox2.SelectedItem = "1,Tomato"
        Osu(Gamen.Form1.自家製原材料の修正削除ToolStripMenuItem)
        ' With no selection and with a raw material selected, each press gives its own message, in
        ' that order, and Form13 stays hidden.
        Assert.Equal({"自家製原材料が選択されていません", "原材料は「原材料の修正・削除」から修正してください。"}, Messages)
        Assert.False(Gamen.Form13.Visible)
        Dim f = Hiraku("JG-1,Sauce(自家製)")
        Assert.True(f.Visible)
        ' Recipe row 2 of Sauce loads into ComboBox2 and TextBox6.
        Assert.Equal("JG-1 Sauce 2,Salt 10", String.Join(" ", f.TextBox21.Text, f.TextBox1.Text, f.ComboBox2.Text, f.TextBox6.Text))
        ' 別の自家製原材料を選び直すと、その内容で開き直す
        f = Hiraku("JG-12,Dressing(自家製)")
        Assert.Equal("JG-12 Dressing", f.TextBox21.Text & " " & f.TextBox1.Text)
        f.TextBox1.Text = "Vinaigrette"
        Osu(f.Button1)
        Assert.Equal("修正しました。", Saigo())
        ' The stored cost is 5 g × 0.05 = 0.25 yen over 5 g, times 1000, giving 50.
        Assert.Contains("JG-12,Vinaigrette,ヨミJG-12,,,2#Salt#5######,,,,,50,", Yomu(Module1.File6))
        Assert.Equal("JG-12,Vinaigrette(自家製)", Gamen.Form1.ListBox2.SelectedItem)
        ' 行16～20: 配合量は修正でも新たに登録でも数字だけ。新たに登録でも配合種別のコンマは全角に
        f.ComboBox16.SelectedItem = "1,Tomato" : f.TextBox27.Text = "1,0"
        Osu(f.Button1)
        ' Button1 and Button38 reject the same amount with different texts; only Button1's
        ' mentions (%).
        Assert.Equal("配合量(%)などには0以上の数字以外は入力できません。", Saigo())
        Osu(f.Button38)
        Assert.Equal("配合量などには0以上の数字以外は入力できません。", Saigo())
        f.TextBox27.Text = "10" : f.HaigoKind16.Text = "刻む,炒める"
        Osu(f.Button38)
        ' The new row goes after the existing ones, and the comma in the kind becomes a full-width
        ' ，.
        Assert.Contains(",Vinaigrette,ヨミJG-12,,,2#Salt#5######<>1#Tomato#10#刻む，炒める#####,", Yomu(Module1.File6))
        f.Close()
    End Sub

    <Fact>
    Public Sub Form13TreesPictureAndClose()
        Junbi2()
        Dim f = Hiraku("JG-1,Sauce(自家製)")
        ' T ボタン k+5 は行 k のツリーを開き (行1～10は下に、11～15は上に)、もう一度押すかフォーカスが
        ' 外れると閉じる。ダブルクリックした原材料がその行の欄に入る
        Dim Vege = Array.IndexOf(GenBunrui, "野菜類")
        For k = 1 To 15
            ' The controls are looked up by name, so the checks depend on the TreeViewk, ComboBoxk
            ' and Button(k+5) naming.
            Dim t As TreeView = f.Controls("TreeView" & k), c As Control = f.Controls("ComboBox" & k), b As Control = f.Controls("Button" & (k + 5))
            Osu(b)
            ' Rows 1–10 open 20 pixels below the combo, rows 11–15 open 250 above it.
            Assert.Equal(New Drawing.Point(c.Left, c.Top + If(k <= 10, 20, -250)), t.Location)
            Assert.True(t.Visible)
            Osu(b)
            Assert.False(t.Visible)
            Osu(b)
            ' Losing focus closes the tree just as a second press does.
            Hassei(t, "OnLostFocus", EventArgs.Empty)
            Assert.False(t.Visible)
            Osu(b)
            t.SelectedNode = t.Nodes(0).Nodes(Vege).Nodes(1)
            Hassei(t, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(t.SelectedNode, MouseButtons.Left, 2, 0, 0))
            ' Concatenates the combo text and the tree visibility, so "2,SaltFalse" checks both at
            ' once.
            Assert.Equal("2,Salt" & False, c.Text & t.Visible)
        Next
        ' 画像の選択と削除
        Dim png = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "p.png")
        Using b As New Drawing.Bitmap(30, 20)
            b.Save(png)
        End Using
        f.OpenFileDialog1.FileName = png
        Hassei(f.OpenFileDialog1, "OnFileOk", New ComponentModel.CancelEventArgs())
        Assert.Equal(png & " 30 20 .png", String.Join(" ", f.TextBox25.Text, f.TextBox22.Text, f.TextBox23.Text, f.TextBox24.Text))
        Osu(f.Button5)
        Assert.Null(f.PictureBox1.Image)
        ' The image, path, width and extension are all cleared.
        Assert.Equal("", f.TextBox25.Text & f.TextBox22.Text & f.TextBox24.Text)
        Osu(f.Button4)
        ' Button4 closes the form, and Form13 is disposed rather than hidden.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesTheLineAndPictureAndClosesItsForm()
        Junbi2()
        Kaku(Module1.File6, Jika("JG-1", "Sauce", "1#Tomato#300#", "", ".png"), Jika("JG-12", "Dressing", "2#Salt#5#"))
        Dim png = Module1.Dir & "/IngImage/JG-1.png"
        IO.Directory.CreateDirectory(Module1.Dir & "/IngImage")
        IO.File.WriteAllText(png, "x")
        Module1.Genzairyo_Load()
        Gamen.Form1.ListBox2.SelectedItem = "JG-1,Sauce(自家製)"
        Answers.Enqueue(DialogResult.No)
        Osu(Gamen.Form1.自家製原材料の削除ToolStripMenuItem)
        Assert.Contains("JG-1,Sauce", Yomu(Module1.File6))
        Answers.Enqueue(DialogResult.Yes)
        Osu(Gamen.Form1.自家製原材料の削除ToolStripMenuItem)
        Assert.Equal("削除しました。", Saigo())
        Assert.StartsWith("JG-12,Dressing,", Yomu(Module1.File6))
        ' The trailing comma keeps "JG-12," from matching, since the check is only on JG-1.
        Assert.DoesNotContain("JG-1,", Yomu(Module1.File6))
        Assert.False(IO.File.Exists(png))
        Assert.DoesNotContain("JG-1,Sauce(自家製)", Gamen.Form1.ListBox2.Items.Cast(Of String))
        ' Form13 の削除は表示中のものを消して閉じる
        Dim f = Hiraku("JG-12,Dressing(自家製)")
        Answers.Enqueue(DialogResult.Yes)
        Osu(f.Button2)
        ' Button2 deletes the shown entry; with it gone File6 is empty and the form is disposed.
        Assert.Equal("", Yomu(Module1.File6))
        Assert.True(f.IsDisposed)
        Assert.Empty(Gamen.Form1.ListBox2.Items.Cast(Of String).Where(Function(s) s.StartsWith("JG-")))
    End Sub

    <Fact>
    Public Sub SlotSearchFillsTheSlotItWasOpenedFrom()
        Junbi2()
        Gamen.Form12.Close()
        Osu(Gamen.Form1.Button3)
        Matsu()
        ' Button30 opens Form15 tied to the slot that opened it; the result must land in
        ' ComboBox20.
        Osu(Gamen.Form12.Button30)
        Dim s = Gamen.Form15
        Assert.Equal("57", s.TextBox2.Text)
        s.TextBox3.Text = "salt"
        Osu(s.Button2)
        Dim node = s.TreeView1.Nodes(0)
        s.TreeView1.SelectedNode = node
        Hassei(s.TreeView1, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
        Assert.Equal("2,Salt", Gamen.Form12.ComboBox20.Text)
        Dim f = Hiraku("JG-12,Dressing(自家製)")
        ' Button39 opens Form14 for row 1 of Form13, and the Yes answer lets the found item fill
        ' ComboBox1.
        Osu(f.Button39)
        Gamen.Form14.TextBox1.Text = "tom"
        Answers.Enqueue(DialogResult.Yes)
        Osu(Gamen.Form14.Button1)
        Assert.Equal("1,Tomato", f.ComboBox1.Text)
        For Each w As Form In {s, Gamen.Form14, f, Gamen.Form12}
            w.Close()
        Next
    End Sub

    <Fact>
    Public Sub HomemadeListWritesTheChosenRange()
        Junbi2()
        ' 1.005 は十進数のまま四捨五入されて 1.01
        Kaku(Module1.File6, Jika("JG-1", "Sauce", "1#Tomato#300#<>2#Salt#10#", "12.5"), Jika("JG-12", "Dressing", "2#Salt#5#"), Jika("JG-13", "Paste", "1#Tomato#1#", "1.005"))
        Module1.Genzairyo_Load()
        Gamen.Form1.ComboBox4.SelectedItem = "1-100"
        Osu(Gamen.Form1.自家製原材料一覧ToolStripMenuItem)
        Assert.Contains("<TD>JG-1</TD><TD>Sauce</TD><TD>調味料及び香辛料類</TD><TD>100%</TD><TD>12.5/1000 (税抜き)<br><SMALL>計算不可</SMALL>/1000 (税込み)</TD>", Yomu(Module1.File10))
        Assert.Contains("<TD>JG-12</TD><TD>Dressing</TD>", Yomu(Module1.File10))
        ' JG-13's 1.005 is expected to round to 1.01.
        Assert.Contains("<TD>JG-13</TD><TD>Paste</TD><TD>調味料及び香辛料類</TD><TD>100%</TD><TD>1.01/1000 (税抜き)", Yomu(Module1.File10))
        Gamen.Form1.ComboBox4.SelectedItem = "101-200"
        Osu(Gamen.Form1.自家製原材料一覧ToolStripMenuItem)
        Assert.Contains("指定した範囲内にデータがありませんでした。", Yomu(Module1.File10))
    End Sub

End Class
