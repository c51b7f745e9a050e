' Drives the menu screens the way a user would. Each test seeds the raw-material, homemade and
' single-dish files through Zairyo, with optional menu rows, and reloads the item lists. It then
' opens Form3 or Form7 from the main form, fills controls, presses buttons, and checks both the
' controls and the fields written to Module1.File2. Gyo pads seed rows to fixed field counts, Ha
' reads one category's leaves from an ingredient tree, and Hiraku selects a menu in the main list
' before opening Form7. Dialog answers are enqueued in Answers before the button is pressed, and
' shown messages are read back with Saigo.
Imports System.ComponentModel

''' <summary>メニューの画面: 登録 (Form3)、修正・削除 (Form7)、原材料欄の検索 (Form10)、削除 (ItemSakujo)。</summary>
Public Class ItemFormTests
    ''' <summary>
    ''' Field layout as the tests read it: 0 ID, 1 name, 3 description with &lt;br&gt; for line
    ''' breaks, 5 recipe rows joined by &lt;&gt; with # between parts, 7–9 picture width, height and
    ''' extension, 10 total weight, 11 price, 16 servings, 19 tax rate, 20 label parts joined by
    ''' &lt;&gt;. Field 10 is 100+50+200 = 350 g, and field 6 is 350 / 2 servings = 175.
    ''' </summary>
    Private Const Menu1 As String = "1,トマトカレー定食,トマトカレーテイショク,説明1<br>説明2,,1#トマト#100#主#####<>JG-1#ソース#50######<>TP-1#カレー#200######,175,80,60,.png,350,1000,g,定食,,,2,100,1100,0.1,名称<><><><>製造者<><><>,,,,,,,削除厳禁"
    ''' <summary>
    ''' One 50 g recipe row and one serving, so fields 6 and 10 are both 50.
    ''' </summary>
    Private Const Menu2 As String = "2,サラダ,サラダ,,,1#トマト#50######,50,,,,50,,g,サラダ,,,1,100,,,<><><><><><><>,,,,,,,削除厳禁"

    ''' <summary>s の後ろを空の欄で埋めて n 欄の行にします。</summary>
    Private Shared Function Gyo(n As Integer, s As String) As String
        ' Appends enough commas to give n−1 commas in all, that is n fields. A raw row whose
        ' category sits at field 17 has 17 commas, so Gyo(38, …) adds 20. If s already has n or
        ' more commas, the count goes negative and New String throws.
        Return s & New String(","c, n - 1 - s.Count(Function(c) c = ","c))
    End Function

    ''' <summary>原材料2つ (読み仮名のあるトマトとない塩)、自家製原材料と単品料理を1つずつ書きます。</summary>
    Private Shared Sub Zairyo(ParamArray Menu As String())
        Kotae.Junbi()
        Kaku(Module1.File, Gyo(38, "2,塩,100,1000,0,100,,,,,,,,,,,,調味料及び香辛料類"), Gyo(38, "1,トマト,200,1000,20,100,トマト,,,,,,,,,,,野菜類"))
        Kaku(Module1.File6, Gyo(44, "JG-1,ソース,ソース,,,1#トマト#100######,,,,,,,,野菜類"))
        Kaku(Module1.File7, Gyo(44, "TP-1,カレー,カレー,,,1#トマト#100######,,,,,,,,主菜"))
        ' With no menus given, File2 is not written here, and the registration test expects its
        ' new menu to be the only list entry, with ID 1.
        If Menu.Length > 0 Then Kaku(Module1.File2, Menu)
        ' Runs last, so the item lists are built from every file written above.
        Module1.Item_Load()
    End Sub

    ''' <summary>w×h の PNG を path に書きます。</summary>
    Private Shared Sub Gazou(path As String, w As Integer, h As Integer)
        ' CreateDirectory does nothing when the folder already exists, so the helper can be called
        ' before every test.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        Using b As New Drawing.Bitmap(w, h), m As New IO.MemoryStream()
            b.Save(m, Drawing.Imaging.ImageFormat.Png)
            IO.File.WriteAllBytes(path, m.ToArray())
        End Using
    End Sub

    ''' <summary>原材料欄の分野ツリーの、分類の根 k・分野 Bunrui の葉の名前。</summary>
    Private Shared Function Ha(t As TreeView, k As Integer, Bunrui As String) As String()
        Return t.Nodes(k).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = Bunrui).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    ''' <summary>主画面で一覧のメニュー Mei を選び、Koumoku (メニューの修正・削除) を押して開いた Form7。</summary>
    Private Shared Function Hiraku(Mei As String, Koumoku As ToolStripMenuItem) As Form7
        Gamen.Form1.ListBox1.SelectedItem = Mei
        Osu(Koumoku)
        Return Gamen.Form7
    End Function

    <Fact>
    Public Sub RegisterAMenuOfThreeKindsThroughForm3()
        Zairyo()
        Osu(Gamen.Form1.Button1)
        Dim f = Gamen.Form3
        ' Expected order: a blank entry, then single dishes with (単品), homemade entries with
        ' (自家製), then raw materials.
        Assert.Equal({"", "TP-1,カレー(単品)", "JG-1,ソース(自家製)", "1,トマト", "2,塩"}, f.ComboBox15_5.Items.Cast(Of String).ToArray())
        Assert.Equal({"原材料", "自家製原材料", "単品料理"}, f.TreeView1.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
        Assert.Equal({"1,トマト"}, Ha(f.TreeView20, 0, "野菜類"))
        Assert.Equal({"JG-1,ソース(自家製)"}, Ha(f.TreeView20, 1, "野菜類"))
        Assert.Equal({"TP-1,カレー(単品)"}, Ha(f.TreeView20, 2, "主菜"))
        Assert.Equal(ItemBunrui, f.ComboBox29.Items.Cast(Of String).ToArray())
        f.TextBox1.Text = "トマトカレー定食"
        f.TextBox2.Text = "トマトカレーテイショク"
        f.ComboBox29.Text = "定食"
        f.ComboBox1.Text = "1,トマト" : f.TextBox5.Text = "100"
        f.ComboBox2.Text = "JG-1,ソース(自家製)" : f.TextBox6.Text = "50"
        ' 別の画面で自家製原材料が増えると Shokika が欄を作り直す: 選んだものは残る
        Kaku(Module1.File6, Gyo(44, "JG-1,ソース,ソース,,,,,,,,,,,野菜類"), Gyo(44, "JG-2,だし,ダシ,,,,,,,,,,,その他"))
        ' JG-2 must reach both the slot combo and the homemade root of TreeView16, under its
        ' category その他, while the value already chosen in ComboBox2 stays.
        f.Shokika()
        Assert.Equal("JG-1,ソース(自家製)", f.ComboBox2.Text)
        Assert.Contains("JG-2,だし(自家製)", f.ComboBox15_1.Items.Cast(Of String))
        Assert.Equal({"JG-2,だし(自家製)"}, Ha(f.TreeView16, 1, "その他"))
        f.ComboBox15_1.Text = "TP-1,カレー(単品)" : f.TextBox19_1.Text = "200"
        ' The saved row is expected to hold TextBox25's 1000 in field 11, TextBox26's 2 in field
        ' 16, TextBox20's 100 in field 17, and 10% as 0.1 in field 19.
        f.TextBox25.Text = "1000" : f.ComboBox16.Text = "10%" : f.TextBox26.Text = "2" : f.TextBox20.Text = "100"
        Osu(f.Button1)
        Assert.Equal("登録しました。", Saigo())
        ' TrimEnd drops the trailing line break so the last field is clean. Recipe rows gain six
        ' more # so that every row has nine parts.
        Dim s = Split(Yomu(Module1.File2).TrimEnd(), ",")
        Assert.Equal({"1", "トマトカレー定食", "1#トマト#100######<>JG-1#ソース#50######<>TP-1#カレー#200######", "1000", "2", "100", "0.1"}, {s(0), s(1), s(5), s(11), s(16), s(17), s(19)})
        Assert.Equal({"1,トマトカレー定食"}, Gamen.Form1.ListBox1.Items.Cast(Of String).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub EditAMenuThroughForm7WithASlotSearchAndATreePick()
        Zairyo(Menu1)
        Gazou(Module1.Dir & "/ItemsImage/1.png", 80, 60)
        Dim f = Hiraku("1,トマトカレー定食", Gamen.Form1.訂正削除ToolStripMenuItem)
        ' On loading, the stored <br> becomes vbCrLf, the fourth #-part 主 goes to HaigoKind1, the
        ' missing third amount stays blank, and 0.1 is shown as 10%.
        Assert.Equal({"1", "トマトカレー定食", "説明1" & vbCrLf & "説明2", "1,トマト", "100", "主", "JG-1,ソース(自家製)", "TP-1,カレー(単品)", "200", "1000", "10%", "2", "100", "定食", "名称", "製造者", ".png"},
                     {f.TextBox21.Text, f.TextBox1.Text, f.TextBox3.Text, f.ComboBox1.Text, f.TextBox5.Text, f.HaigoKind1.Text, f.ComboBox2.Text, f.ComboBox3.Text, f.TextBox7.Text, f.TextBox26.Text, f.ComboBox16.Text, f.TextBox20.Text, f.TextBox27.Text, f.ComboBox29.Text, f.TextBox58.Text, f.TextBox62.Text, f.TextBox53.Text})
        Assert.Equal(80, f.PictureBox1.Image.Width)
        ' 4行目の S: 検索画面 (Form10) で見つけた単品料理を入れる
        Osu(f.Button42)
        ' The hiragana query is expected to find TP-1 through its katakana reading カレー. The result
        ' lands in ComboBox4, the row whose S button was pressed.
        Gamen.Form10.TextBox1.Text = "かれー"
        Answers.Enqueue(DialogResult.Yes)
        Osu(Gamen.Form10.Button1)
        Assert.Equal("TP-1,カレー(単品)", f.ComboBox4.Text)
        f.TextBox8.Text = "20"
        ' 20行目の T: 分野ツリーはほかへ移ると閉じ、ダブルクリックした原材料を入れる
        Osu(f.Button25)
        ' Moving focus elsewhere closes the tree, and the next press of Button25 reopens it.
        f.TextBox1.Focus()
        Assert.False(f.TreeView20.Visible)
        Osu(f.Button25)
        ' For this row the tree opens 250 pixels above its combo rather than below it.
        Assert.Equal({True, f.ComboBox15_5.Top - 250}, {f.TreeView20.Visible, f.TreeView20.Top})
        ' Nodes(0) is the raw-material root, and the first leaf under 調味料及び香辛料類 is 2,塩 from
        ' Zairyo.
        Dim Node = f.TreeView20.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "調味料及び香辛料類").Nodes(0)
        f.TreeView20.SelectedNode = Node
        Hassei(f.TreeView20, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(Node, MouseButtons.Left, 2, 0, 0))
        Assert.Equal("2,塩", f.ComboBox15_5.Text)
        Assert.False(f.TreeView20.Visible)
        f.TextBox19_5.Text = "5"
        Osu(f.Button1)
        Assert.Equal("修正しました。", Saigo())
        Dim s = Split(Yomu(Module1.File2).TrimEnd(), ",")
        ' New rows are appended in slot order: row 4 after the three loaded rows and row 20 last.
        ' The empty slots in between add nothing.
        Assert.Equal("1#トマト#100#主#####<>JG-1#ソース#50######<>TP-1#カレー#200######<>TP-1#カレー#20######<>2#塩#5######", s(5))
        ' 写真を読み込んでいたので、修正しても写真は残る
        Assert.Equal({"80", "60", ".png", "名称<><><><>製造者<><><>"}, {s(7), s(8), s(9), s(20)})
        Assert.True(IO.File.Exists(Module1.Dir & "/ItemsImage/1.png"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Form7PictureCarriesToANewMenuAndIsReplacedOrRemoved()
        Zairyo(Menu1)
        Gazou(Module1.Dir & "/ItemsImage/1.png", 80, 60)
        Dim f = Hiraku("1,トマトカレー定食", Gamen.Form1.商品の修正削除ToolStripMenuItem)
        ' 新たに登録: 読み込んだ写真が新しいメニューにも付く。メモのコンマは全角に、改行は保存後も改行のまま
        f.TextBox63.Text = "1行目" & vbCrLf & "2,行目"
        ' Button38 saves the form as a new menu, which gets ID 2 because File2 held only ID 1.
        Osu(f.Button38)
        ' The memo is the sixth <>-part of field 20. Its comma is stored as a full-width ， and its
        ' line break as <br>.
        Assert.Equal("名称<><><><>製造者<>1行目<br>2，行目<><>", Split(Split(Yomu(Module1.File2), vbNewLine)(1), ",")(20))
        Assert.Equal("1行目" & vbCrLf & "2，行目", f.TextBox63.Text)
        ' The index filter keeps field 0 (ID) and fields 7–9 (width, height, extension).
        Assert.Equal({"2", "80", "60", ".png"}, Split(Split(Yomu(Module1.File2), vbNewLine)(1), ",").Where(Function(x, i) i = 0 Or (i >= 7 And i <= 9)).ToArray())
        Assert.True(IO.File.Exists(Module1.Dir & "/ItemsImage/2.png"))
        ' 画像ファイルの選択 (OpenFileDialog1 で選んだとき) で差し替え
        Dim Atarashii = Module1.Dir & "/new.png"
        Gazou(Atarashii, 40, 30)
        f.OpenFileDialog1.FileName = Atarashii
        ' With FileName set, firing OnFileOk makes the form take the new file, filling
        ' TextBox22–25 with its width, height, extension and path.
        Hassei(f.OpenFileDialog1, "OnFileOk", New CancelEventArgs())
        Assert.Equal({"40", "30", ".png", Atarashii}, {f.TextBox22.Text, f.TextBox23.Text, f.TextBox24.Text, f.TextBox25.Text})
        Osu(f.Button1)
        Assert.StartsWith("1,トマトカレー定食,トマトカレーテイショク,説明1<br>説明2,,1#トマト#100#主#####<>JG-1#ソース#50######<>TP-1#カレー#200######,175,40,30,.png,", Yomu(Module1.File2))
        ' Saving with the replaced picture overwrites ItemsImage/1.png, byte for byte, with the
        ' chosen file.
        Assert.Equal(IO.File.ReadAllBytes(Atarashii), IO.File.ReadAllBytes(Module1.Dir & "/ItemsImage/1.png"))
        ' 画像ファイルの削除のあと修正すると写真はなくなる
        Osu(f.Button5)
        Assert.Null(f.PictureBox1.Image)
        Osu(f.Button1)
        Assert.StartsWith("1,トマトカレー定食,トマトカレーテイショク,説明1<br>説明2,,1#トマト#100#主#####<>JG-1#ソース#50######<>TP-1#カレー#200######,175,,,,", Yomu(Module1.File2))
        Assert.False(IO.File.Exists(Module1.Dir & "/ItemsImage/1.png"))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteAMenuAfterConfirmationFromTheListOrForm7()
        Zairyo(Menu1, Menu2)
        Gazou(Module1.Dir & "/ItemsImage/1.png", 8, 6)
        Gamen.Form1.ListBox1.SelectedItem = "1,トマトカレー定食"
        ' Answering No leaves both menus in the list.
        Answers.Enqueue(DialogResult.No)
        Osu(Gamen.Form1.削除ToolStripMenuItem)
        Assert.Equal(2, Gamen.Form1.ListBox1.Items.Count)
        Answers.Enqueue(DialogResult.Yes)
        Osu(Gamen.Form1.削除ToolStripMenuItem)
        Assert.Equal("削除しました。", Saigo())
        Assert.StartsWith("2,サラダ,", Yomu(Module1.File2))
        Assert.False(IO.File.Exists(Module1.Dir & "/ItemsImage/1.png"))
        Assert.Equal({"2,サラダ"}, Gamen.Form1.ListBox1.Items.Cast(Of String).ToArray())
        ' Form7 の 削除 は、そのメニューを開いている Form7 を閉じる
        Answers.Enqueue(DialogResult.Yes)
        ' The Yes is queued before Button2 is pressed. Deleting the last menu leaves File2 as an
        ' empty string and closes Form7.
        Osu(Hiraku("2,サラダ", Gamen.Form1.商品の修正削除ToolStripMenuItem).Button2)
        Assert.False(Gamen.Form7.Visible)
        Assert.Equal("", Yomu(Module1.File2))
        Assert.Empty(Gamen.Form1.ListBox1.Items)
    End Sub

    <Fact>
    Public Sub Form7NeedsASelectionMarksAMissingIngredientAndReloadsOnReopening()
        ' TP-9 is not in File7, so recipe row 3 cannot be matched.
        Zairyo(Menu1.Replace("TP-1#カレー#200######", "TP-9#消えた料理#200######"), Menu2)
        Osu(Gamen.Form1.商品の修正削除ToolStripMenuItem)
        ' The Form7 message has no 。 but the delete message does. A count of 2 shows that nothing
        ' else was raised.
        Assert.Equal("メニューが選択されていません", Saigo())
        Osu(Gamen.Form1.削除ToolStripMenuItem)
        Assert.Equal("メニューが選択されていません。", Saigo())
        Assert.Equal(2, Messages.Count)
        Dim f = Hiraku("1,トマトカレー定食", Gamen.Form1.商品の修正削除ToolStripMenuItem)
        ' For an unmatched row the combo is left blank, its amount 200 is kept, and the combo
        ' turns yellow. Matched rows keep their normal colour.
        Assert.Equal({"", "200"}, {f.ComboBox3.Text, f.TextBox7.Text})
        Assert.Equal(Drawing.Color.Yellow, f.ComboBox3.BackColor)
        Assert.NotEqual(Drawing.Color.Yellow, f.ComboBox2.BackColor)
        ' 開いたまま別のメニューを選んで開き直すと、そのメニューを読み込む
        f = Hiraku("2,サラダ", Gamen.Form1.商品の修正削除ToolStripMenuItem)
        Assert.Equal({"2", "サラダ", ""}, {f.TextBox21.Text, f.TextBox1.Text, f.ComboBox2.Text})
        f.Close()
    End Sub
End Class
