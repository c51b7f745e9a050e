' Loads one menu entry, the one picked in Form1.ListBox1, into an edit-and-delete window, and
' manages its twenty recipe slots, its picture and a row of number buttons. On Shown the category
' box is filled and Shokika rebuilds the slot lists and trees through MenuHaigo_Shokika. Only then
' is File2 scanned for the line whose ID matches the selection, so the values written into the
' slots land in boxes that already hold their item lists. Each slot k has a T button (Button k+5)
' that toggles TreeView k beside it; double-clicking a tree node writes into slot k, and losing
' focus or clicking the form background hides the trees. The handlers for Button39 and up each
' send their own number to the shared Form10 window, Button3 and the file dialog replace the
' picture, Button5 clears the picture fields, and Button2 deletes the entry through ItemSakujo.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is Form7's own TextBox2. The button handlers write to Form10.TextBox2, a separate
    ''' control that only shares the name.
    ''' </summary>
    Friend WithEvents TextBox2 As TextBox
    ''' <summary>
    ''' TreeView1 to TreeView20 pair one to one with the recipe slots: TreeView k sits beside slot k
    ''' and is toggled by Button(k+5).
    ''' </summary>
    Friend WithEvents TreeView4 As TreeView
    Friend WithEvents TreeView3 As TreeView
    Friend WithEvents TreeView2 As TreeView
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents TreeView19 As TreeView
    Friend WithEvents TreeView18 As TreeView
    Friend WithEvents TreeView17 As TreeView
    Friend WithEvents TreeView20 As TreeView

    ''' <summary>
    ''' Form10 here is the VB default instance, so all these buttons share one detail window rather
    ''' than opening a new one per click. A second click reuses that window and overwrites its
    ''' number. If that window was closed, the next access to Form10 creates a fresh one.
    ''' </summary>
    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        ' Show on a window that is already visible does not bring it forward. That is why Activate
        ' is called at the end, after the number is written.
        Form10.Show()
        ' The number is passed as text, so Form10 gets "39", not an Integer. If the box already
        ' holds "39", assigning the same text raises no TextChanged. Clicking the same button
        ' twice therefore gives Form10 no new change event.
        Form10.TextBox2.Text = "39"
        ' Activating last means the window comes to the front already showing the new number.
        Form10.Activate()
    End Sub

    ''' <summary>
    ''' This is the same show, write, activate sequence as Button39. Only the number string differs,
    ''' and each handler writes its own button's number.
    ''' </summary>
    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        Form10.Show()
        Form10.TextBox2.Text = "40"
        Form10.Activate()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Form10.Show()
        Form10.TextBox2.Text = "41"
        Form10.Activate()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        Form10.Show()
        Form10.TextBox2.Text = "42"
        Form10.Activate()
    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Form10.Show()
        Form10.TextBox2.Text = "43"
        Form10.Activate()
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Form10.Show()
        Form10.TextBox2.Text = "44"
        Form10.Activate()
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        Form10.Show()
        Form10.TextBox2.Text = "45"
        Form10.Activate()
    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        Form10.Show()
        Form10.TextBox2.Text = "46"
        Form10.Activate()
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        Form10.Show()
        Form10.TextBox2.Text = "47"
        Form10.Activate()
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        Form10.Show()
        Form10.TextBox2.Text = "48"
        Form10.Activate()
    End Sub

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        Form10.Show()
        Form10.TextBox2.Text = "49"
        Form10.Activate()
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Form10.Show()
        Form10.TextBox2.Text = "50"
        Form10.Activate()
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        Form10.Show()
        Form10.TextBox2.Text = "51"
        Form10.Activate()
    End Sub

    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Form10.Show()
        Form10.TextBox2.Text = "52"
        Form10.Activate()
    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        Form10.Show()
        Form10.TextBox2.Text = "53"
        Form10.Activate()
    End Sub

    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click
        Form10.Show()
        Form10.TextBox2.Text = "54"
        Form10.Activate()
    End Sub

    Private Sub Button55_Click(sender As Object, e As EventArgs) Handles Button55.Click
        Form10.Show()
        Form10.TextBox2.Text = "55"
        Form10.Activate()
    End Sub

    Private Sub Button56_Click(sender As Object, e As EventArgs) Handles Button56.Click
        Form10.Show()
        Form10.TextBox2.Text = "56"
        Form10.Activate()
    End Sub

    Private Sub Button57_Click(sender As Object, e As EventArgs) Handles Button57.Click
        Form10.Show()
        Form10.TextBox2.Text = "57"
        Form10.Activate()
    End Sub

    Private Sub Button58_Click(sender As Object, e As EventArgs) Handles Button58.Click
        Form10.Show()
        Form10.TextBox2.Text = "58"
        Form10.Activate()
    End Sub

    Private Sub Button59_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "59"
        Form10.Activate()
    End Sub

    Private Sub Button60_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "60"
        Form10.Activate()
    End Sub

    Private Sub Button61_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "61"
        Form10.Activate()
    End Sub

    Private Sub Button62_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "62"
        Form10.Activate()
    End Sub

    Private Sub Button63_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "63"
        Form10.Activate()
    End Sub

    Private Sub Button64_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "64"
        Form10.Activate()
    End Sub

    Private Sub Button65_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "65"
        Form10.Activate()
    End Sub

    Private Sub Button66_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "66"
        Form10.Activate()
    End Sub

    Private Sub Button67_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "67"
        Form10.Activate()
    End Sub

    Private Sub Button68_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "68"
        Form10.Activate()
    End Sub

    Private Sub Button69_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "69"
        Form10.Activate()
    End Sub

    Private Sub Button70_Click(sender As Object, e As EventArgs)
        Form10.Show()
        Form10.TextBox2.Text = "70"
        Form10.Activate()
    End Sub


    ''' <summary>
    ''' Only clicks on the form's own background reach this handler, not clicks on child controls.
    ''' Each tree is collapsed as well as hidden, so the next T button opens it with only its three
    ''' root nodes showing.
    ''' </summary>
    Private Sub Form7_Click(sender As Object, e As EventArgs) Handles Me.Click
        TreeView1.CollapseAll()
        TreeView1.Visible = False
        TreeView2.CollapseAll()
        TreeView2.Visible = False
        TreeView3.CollapseAll()
        TreeView3.Visible = False
        TreeView4.CollapseAll()
        TreeView4.Visible = False
        TreeView5.CollapseAll()
        TreeView5.Visible = False
        TreeView6.CollapseAll()
        TreeView6.Visible = False
        TreeView7.CollapseAll()
        TreeView7.Visible = False
        TreeView8.CollapseAll()
        TreeView8.Visible = False
        TreeView9.CollapseAll()
        TreeView9.Visible = False
        TreeView10.CollapseAll()
        TreeView10.Visible = False
        TreeView11.CollapseAll()
        TreeView11.Visible = False
        TreeView12.CollapseAll()
        TreeView12.Visible = False
        TreeView13.CollapseAll()
        TreeView13.Visible = False
        TreeView14.CollapseAll()
        TreeView14.Visible = False
        TreeView15.CollapseAll()
        TreeView15.Visible = False
        TreeView16.CollapseAll()
        TreeView16.Visible = False
        TreeView17.CollapseAll()
        TreeView17.Visible = False
        TreeView18.CollapseAll()
        TreeView18.Visible = False
        TreeView19.CollapseAll()
        TreeView19.Visible = False
        TreeView20.CollapseAll()
        TreeView20.Visible = False
    End Sub


    ''' <summary>
    ''' 原材料欄 (ComboBox1～15, 15_1～15_5) と分野ツリー (TreeView1～20) を作り直します。入力中の名前は残します。
    ''' </summary>
    Sub Shokika()
        ' The rebuild is shared with Form3. MenuHaigo_Shokika finds this form's ListBox1,
        ' ListBox2, slot combo boxes and TreeView1 to TreeView20 by name, so those controls must
        ' keep exactly these names.
        MenuHaigo_Shokika(Me)
    End Sub

    ''' <summary>
    ''' 主画面で選んだメニュー (Form1.ListBox1) の File2 の行を各欄に読み込みます (Form19_Shown と同じ)。
    ''' 原材料が見つからず欄が空のままの行 (削除された原材料など) は黄色にします。
    ''' </summary>
    Private Sub Form7_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Shown fires once per form instance, so the categories are added once, and the value
        ' later set from column 13 can match one of them.
        For Each Bunrui As String In ItemBunrui
            ComboBox29.Items.Add(Bunrui)
        Next
        ' Shokika must run before the file is read, because it refills the slot boxes' item lists
        ' that the values written below are shown against.
        Shokika()
        Try
            ' File2 is read with file number 1 and closed in Finally, so an exception while
            ' reading still releases the file.
            FileOpen(1, File2, OpenMode.Input)
            Do Until EOF(1)
                ' Line breaks inside fields are stored as <br> and turned back into CRLF before
                ' splitting, so a multi-line description reaches its text box with real line
                ' breaks.
                Dim s As String() = Split(Replace(LineInput(1), "<br>", vbCrLf), ",")
                ' Only the ID before the first comma of the selected entry is compared, e.g.
                ' '12,Curry' matches a line whose column 0 is 12. The loop does not stop at a
                ' match, so a later line with the same ID would overwrite the fields.
                If s(0) = Split(Form1.ListBox1.SelectedItem, ",")(0) Then
                    TextBox21.Text = s(0)
                    TextBox1.Text = s(1)
                    TextBox2.Text = s(2)
                    TextBox3.Text = s(3)
                    TextBox4.Text = s(4)
                    TextBox51.Text = s(7)
                    TextBox52.Text = s(8)
                    TextBox53.Text = s(9)
                    TextBox26.Text = s(11)
                    ComboBox29.Text = s(13)
                    TextBox55.Text = s(14)
                    TextBox56.Text = s(15)
                    TextBox20.Text = s(16)
                    TextBox27.Text = s(17)
                    ' 税率 0.1・0.08 → 10%・8%
                    If s(19) <> "" Then ComboBox16.Text = Val(s(19)) * 100 & "%"
                    ' Column 20 holds seven descriptions joined by <>, which go to TextBox58 to
                    ' TextBox64. With fewer than seven parts the indexing throws, the Catch shows
                    ' the message, and the fields already filled stay as set.
                    Dim Setsumei As String() = Split(s(20), "<>")
                    For i As Integer = 0 To 6
                        Controls("TextBox" & (58 + i)).Text = Setsumei(i)
                    Next
                    ' 配合 ID#名前#配合量#配合種別##### を <> で区切ったもの
                    Dim Zairyo As String() = Split(s(5), "<>")
                    ' There are twenty slots, so a recipe with more entries shows only its first
                    ' twenty here; entry i - 1 goes to slot i.
                    For i As Integer = 1 To Math.Min(Zairyo.Length, 20)
                        Dim h As String() = Split(Zairyo(i - 1), "#")
                        MenuHaigoRan(Me, i).Text = Hyojimei(h(0), h(1))
                        ' Amount boxes use a different numbering from the slot combos: slots 1 to
                        ' 15 use TextBox5 to TextBox19, and slots 16 to 20 use TextBox19_1 to
                        ' TextBox19_5. For example, slot 3 uses TextBox7 and slot 17 uses
                        ' TextBox19_2.
                        Controls(If(i <= 15, "TextBox" & (i + 4), "TextBox19_" & (i - 15))).Text = h(2)
                        Controls("HaigoKind" & i).Text = h(3)
                        ' Hyojimei's result always contains a comma, so an empty Text here means
                        ' the box did not keep the value assigned above, and the slot is marked
                        ' yellow.
                        If MenuHaigoRan(Me, i).Text = "" Then MenuHaigoRan(Me, i).BackColor = Color.Yellow
                    Next
                    ' The picture path joins the ItemsImage folder, the ID and the column 9
                    ' extension directly, e.g. ID 12 with .jpg gives Dir\ItemsImage\12.jpg. With
                    ' no extension or no file, the picture and TextBox54 stay untouched.
                    If s(9) <> "" AndAlso My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & s(0) & s(9)) Then
                        TextBox54.Text = Dir & "\ItemsImage\" & s(0) & s(9)
                        PictureBox1.Image = Gazou(TextBox54.Text)
                    End If
                End If
            Loop
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' 画像ファイルを読みます。ファイルは開いたままにしません (差し替え・削除ができるように)。
    ''' </summary>
    Private Function Gazou(ByVal Pasu As String) As Image
        ' The MemoryStream is not closed because an Image made by Image.FromStream needs its
        ' stream for as long as the image is used; the image depends only on the bytes in memory.
        Return Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Pasu)))
    End Function

    ''' <summary>
    ''' T ボタン (Button6～25) は原材料欄 k (= ボタンの番号 - 5) の分野ツリー TreeViewk を開閉します
    ''' (Form3 の Button6_Click～Button25_Click と同じ。欄 1～10 は下へ、11～20 は上へ開きます)。
    ''' </summary>
    Private Sub T_Click(sender As Object, e As EventArgs) Handles Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button11.Click, Button12.Click, Button13.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, Button18.Click, Button19.Click, Button20.Click, Button21.Click, Button22.Click, Button23.Click, Button24.Click, Button25.Click
        ' Mid from character 7 drops the six letters of 'Button', so Button6 gives k = 1 and
        ' Button25 gives k = 20. The name is read late-bound from sender.
        Dim k As Integer = CInt(Mid(sender.Name, 7)) - 5
        Dim Ki As TreeView = Controls("TreeView" & k)
        If Ki.Visible = False Then
            Ki.Left = MenuHaigoRan(Me, k).Location.X
            ' Slots 1 to 10 open the tree 20 pixels below the slot's top edge, and slots 11 to 20
            ' open it 250 pixels above. For example, slot 12 at Y = 400 puts the tree's top at
            ' 150.
            Ki.Top = MenuHaigoRan(Me, k).Location.Y + If(k <= 10, 20, -250)
            Ki.Width = If(k = 1, 176, 172)
            Ki.Visible = True
            ' Giving the tree focus is what lets TreeView_LostFocus hide it when the user moves
            ' elsewhere.
            Ki.Focus()
        Else
            ' Closing through the button only hides the tree, so its expanded nodes stay as they
            ' were for the next opening. LostFocus and a node double-click also collapse it.
            Ki.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' ツリーから出たら閉じます。自分の T ボタンへ移ったときは、そのボタンが閉じるので何もしません。
    ''' </summary>
    Private Sub TreeView_LostFocus(sender As Object, e As EventArgs) Handles TreeView1.LostFocus, TreeView2.LostFocus, TreeView3.LostFocus, TreeView4.LostFocus, TreeView5.LostFocus, TreeView6.LostFocus, TreeView7.LostFocus, TreeView8.LostFocus, TreeView9.LostFocus, TreeView10.LostFocus, TreeView11.LostFocus, TreeView12.LostFocus, TreeView13.LostFocus, TreeView14.LostFocus, TreeView15.LostFocus, TreeView16.LostFocus, TreeView17.LostFocus, TreeView18.LostFocus, TreeView19.LostFocus, TreeView20.LostFocus
        ' 'TreeView' is eight letters, so Mid from character 9 gives the slot number and adding 5
        ' gives its T button, e.g. TreeView3 goes with Button8. Without this check, focus moving
        ' to the button would hide the tree before the click, and the click would then open it
        ' again.
        If Controls("Button" & (CInt(Mid(sender.Name, 9)) + 5)).Focused Then Exit Sub
        sender.CollapseAll()
        sender.Visible = False
    End Sub

    ''' <summary>
    ''' ダブルクリックした名前をそのツリーの原材料欄に入れ、ツリーを閉じます。
    ''' </summary>
    Private Sub TreeView_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick, TreeView2.NodeMouseDoubleClick, TreeView3.NodeMouseDoubleClick, TreeView4.NodeMouseDoubleClick, TreeView5.NodeMouseDoubleClick, TreeView6.NodeMouseDoubleClick, TreeView7.NodeMouseDoubleClick, TreeView8.NodeMouseDoubleClick, TreeView9.NodeMouseDoubleClick, TreeView10.NodeMouseDoubleClick, TreeView11.NodeMouseDoubleClick, TreeView12.NodeMouseDoubleClick, TreeView13.NodeMouseDoubleClick, TreeView14.NodeMouseDoubleClick, TreeView15.NodeMouseDoubleClick, TreeView16.NodeMouseDoubleClick, TreeView17.NodeMouseDoubleClick, TreeView18.NodeMouseDoubleClick, TreeView19.NodeMouseDoubleClick, TreeView20.NodeMouseDoubleClick
        ' The slot is chosen from the tree's own number, e.g. TreeView14 fills ComboBox14 and
        ' TreeView17 fills ComboBox15_2.
        Dim Ran As ComboBox = MenuHaigoRan(Me, CInt(Mid(sender.Name, 9)))
        ' Leaf nodes were built with Hyojimei text, the same 'ID,name' form as the slot's list
        ' items, so the chosen text matches an entry in the box.
        Ran.Text = sender.SelectedNode.Text
        ' Moving focus away can itself raise the tree's LostFocus handler, which hides it; hiding
        ' again below leaves the same end state either way.
        Ran.Focus()
        sender.CollapseAll()
        sender.Visible = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' TextBox21 holds the ID loaded from column 0. ItemSakujo asks for confirmation and, after
        ' deleting, closes the visible Form7 whose TextBox21 holds that ID.
        Call ItemSakujo(TextBox21.Text)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The dialog's result is not checked. The new picture is applied in the FileOk handler,
        ' which runs only when the user accepts a file, so Cancel changes nothing.
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' 選んだ画像を表示し、そのパス・幅・高さ・拡張子を TextBox25・22・23・24 に入れます (Form19 と同じ)。
    ''' 読めない画像なら、前の画像と欄はそのままです。
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try
            ' The image is loaded first so that an unreadable file throws before any of the four
            ' text boxes is touched.
            PictureBox1.Image = Gazou(OpenFileDialog1.FileName)
            TextBox25.Text = OpenFileDialog1.FileName
            TextBox22.Text = PictureBox1.Image.Width
            TextBox23.Text = PictureBox1.Image.Height
            ' GetExtension keeps the leading dot, e.g. .png, which is the form in which column 9
            ' is joined to the ID to find a saved picture.
            TextBox24.Text = IO.Path.GetExtension(OpenFileDialog1.FileName)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 画像と、新しい画像 (TextBox22～25)・登録済みの画像 (TextBox51～54) の欄を消します。
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        PictureBox1.Image = Nothing
        For Each n As Integer In {22, 23, 24, 25, 51, 52, 53, 54}
            ' Controls finds the box by name among the form's direct children only, e.g. n = 51
            ' gives TextBox51.
            Controls("TextBox" & n).Text = ""
        Next
    End Sub

End Class
