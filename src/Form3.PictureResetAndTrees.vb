' Attaches a picture file to the entry screen, resets the whole entry screen, and shows pop-up
' tree pickers for a set of combo boxes. A picture is chosen through OpenFileDialog1 and decoded
' from an in-memory copy; its path, pixel size and extension go into TextBox21 to TextBox24.
' Button5 empties every field and reloads up to three comma-separated files (File, File6, File7)
' through the file numbers 1, 12 and 13 and the shared StrBuff. Their rows are merged through
' ListBox1, ListBox2 and ListBox3 into twenty identical combo lists, and then the configuration
' text is reloaded. Button6 to Button24 each toggle one of TreeView1 to TreeView19 beside its
' combo box; focus loss hides the tree, and a double-click copies the node text into the combo
' box.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.IO.Compression


Partial Public Class Form3
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only opens the dialog; the loading happens in the FileOk handler, which fires only when the
    ''' user confirms a file, so cancelling leaves the current picture and text boxes unchanged.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads the confirmed file as the picture, then shows its path, width, height and extension;
    ''' the text boxes are written only after the image has decoded.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try

            ' The file is opened read-only, so a file that other programs are also reading can
            ' still be picked.
            Dim fs As New System.IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                ' The bytes are copied into memory so the image decodes from the copy and the file
                ' can be closed at once; Image.FromStream needs its stream to stay readable for
                ' the image's lifetime, which a file stream closed in Finally could not give.
                Dim ms As New System.IO.MemoryStream()
                fs.CopyTo(ms)
                ' CopyTo leaves the memory stream at its end, so the position must go back to 0 or
                ' FromStream would find no data and throw.
                ms.Position = 0
                PictureBox1.Image = System.Drawing.Image.FromStream(ms)
            Catch ex As Exception
                ' A file that is not a readable image ends here; Exit Sub still runs the Finally
                ' close, and the old text boxes stay as they were.
                MsgBox(ex.Message)
                Exit Sub
            Finally
                fs.Close()
            End Try
            ' Reached only when decoding succeeded, so the path shown always belongs to the
            ' picture shown.
            TextBox21.Text = OpenFileDialog1.FileName
            fs.Close()


            ' The sizes are in pixels; a 640 by 480 picture gives "640" and "480", because CStr of
            ' a whole Double prints no decimals.
            Dim 幅 As Double = PictureBox1.Image.Width
            Dim 高さ As Double = PictureBox1.Image.Height

            ' GetExtension keeps the leading dot and the original case, so "photo.PNG" gives
            ' ".PNG".
            Dim myExt As String = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
            TextBox22.Text = CStr(幅)
            TextBox23.Text = CStr(高さ)
            TextBox24.Text = myExt

        Catch ex As Exception
            ' Catches failures outside the inner block, such as a file that cannot be opened.
            MsgBox(ex.Message)
        End Try
    End Sub




    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Closes only this form.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears only the picture and its four info boxes; the rest of the entry screen is left as it
    ''' is, unlike the full reset in Button5.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        PictureBox1.Image = Nothing
        TextBox21.Text = ""
        TextBox22.Text = ""
        TextBox23.Text = ""
        TextBox24.Text = ""
    End Sub

    ''' <summary>
    ''' Full reset in two stages: the first Try clears every field and gathers the rows of the three
    ''' data files into ListBox3, and the second turns those rows into combo entries and reloads the
    ''' configuration text. If the first stage fails, its Catch exits after Finally has closed the
    ''' files, so the combos keep only their blank entry.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Try

            TextBox1.Text = ""
            TextBox2.Text = ""
            ComboBox16.Text = ""

            ' The classification list is rebuilt from ItemBunrui on every reset, so repeated
            ' clicks do not pile up duplicate entries.
            ComboBox29.Items.Clear()
            '分類の設定
            For Each Buff1 As String In ItemBunrui
                ComboBox29.Items.Add(Buff1)
            Next

            ' Each ingredient row is a HaigoKindN label, a ComboBoxN and a TextBox(N+4); the
            ' combo's list is emptied here and refilled below.
            HaigoKind1.Text = ""

            ComboBox1.Items.Clear()
            TextBox5.Text = ""

            HaigoKind2.Text = ""

            ComboBox2.Items.Clear()
            TextBox6.Text = ""

            HaigoKind3.Text = ""

            ComboBox3.Items.Clear()
            TextBox7.Text = ""

            HaigoKind4.Text = ""

            ComboBox4.Items.Clear()
            TextBox8.Text = ""

            HaigoKind5.Text = ""

            ComboBox5.Items.Clear()
            TextBox9.Text = ""

            HaigoKind6.Text = ""

            ComboBox6.Items.Clear()
            TextBox10.Text = ""

            HaigoKind7.Text = ""

            ComboBox7.Items.Clear()
            TextBox11.Text = ""

            HaigoKind8.Text = ""

            ComboBox8.Items.Clear()
            TextBox12.Text = ""

            HaigoKind9.Text = ""

            ComboBox9.Items.Clear()
            TextBox13.Text = ""

            HaigoKind10.Text = ""

            ComboBox10.Items.Clear()
            TextBox14.Text = ""

            HaigoKind11.Text = ""

            ComboBox11.Items.Clear()
            TextBox15.Text = ""

            HaigoKind12.Text = ""

            ComboBox12.Items.Clear()
            TextBox16.Text = ""

            HaigoKind13.Text = ""

            ComboBox13.Items.Clear()
            TextBox17.Text = ""

            HaigoKind14.Text = ""

            ComboBox14.Items.Clear()
            TextBox18.Text = ""

            HaigoKind15.Text = ""

            ComboBox15.Items.Clear()
            TextBox19.Text = ""

            HaigoKind16.Text = ""

            ' Rows 16 to 20 continue the pattern with ComboBox15_1 to ComboBox15_5 and TextBox19_1
            ' to TextBox19_5.
            ComboBox15_1.Items.Clear()
            TextBox19_1.Text = ""

            HaigoKind17.Text = ""

            ComboBox15_2.Items.Clear()
            TextBox19_2.Text = ""

            HaigoKind18.Text = ""

            ComboBox15_3.Items.Clear()
            TextBox19_3.Text = ""

            HaigoKind19.Text = ""

            ComboBox15_4.Items.Clear()
            TextBox19_4.Text = ""

            HaigoKind20.Text = ""

            ComboBox15_5.Items.Clear()
            TextBox19_5.Text = ""

            TextBox3.Text = ""
            TextBox4.Text = ""

            TextBox25.Text = ""

            TextBox21.Text = ""
            TextBox22.Text = ""
            TextBox23.Text = ""
            TextBox24.Text = ""

            TextBox26.Text = ""

            ' Clears the same picture state that Button4 clears.
            PictureBox1.Image = Nothing

            TextBox50.Text = ""
            TextBox51.Text = ""
            TextBox53.Text = ""
            TextBox54.Text = ""

            TextBox55.Text = ""
            TextBox56.Text = ""

            TextBox57.Text = ""
            TextBox58.Text = ""
            TextBox59.Text = ""

            ' The three list boxes serve as work buffers for the merge below; clearing them keeps
            ' rows from one reset from adding to the next.
            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()

            ' A blank item is added first, so index 0 of every ingredient combo is an empty choice
            ' ahead of the data rows.
            ComboBox1.Items.Add("")

            ComboBox2.Items.Add("")

            ComboBox3.Items.Add("")

            ComboBox4.Items.Add("")

            ComboBox5.Items.Add("")

            ComboBox6.Items.Add("")

            ComboBox7.Items.Add("")

            ComboBox8.Items.Add("")

            ComboBox9.Items.Add("")

            ComboBox10.Items.Add("")

            ComboBox11.Items.Add("")

            ComboBox12.Items.Add("")

            ComboBox13.Items.Add("")

            ComboBox14.Items.Add("")

            ComboBox15.Items.Add("")

            ComboBox15_1.Items.Add("")

            ComboBox15_2.Items.Add("")

            ComboBox15_3.Items.Add("")

            ComboBox15_4.Items.Add("")

            ComboBox15_5.Items.Add("")

            ' Each line of File is split on commas. Column 6 decides the buffer: a non-empty value
            ' sends the row to ListBox1, an empty one to ListBox2. The stored text is columns 6,
            ' 0, 1 and 17. A line with fewer than 18 fields raises an index error, which aborts
            ' the whole reset through the Catch below.
            If My.Computer.FileSystem.FileExists(File) Then
                FileOpen(1, File, OpenMode.Input)

                'ファイル終了まで繰り返し読み込む
                Do Until EOF(1)
                    StrBuff = LineInput(1)
                    ' The split has no quote handling, so a comma inside a field shifts every
                    ' later column.
                    Dim まとめてCnt() As String = Split(StrBuff, ",")

                    If まとめてCnt(6) <> "" Then
                        ListBox1.Items.Add(まとめてCnt(6) + "," + まとめてCnt(0) + "," + まとめてCnt(1) + "," + まとめてCnt(17))
                    Else
                        ListBox2.Items.Add(まとめてCnt(6) + "," + まとめてCnt(0) + "," + まとめてCnt(1) + "," + まとめてCnt(17))
                    End If

                Loop

            End If

            ' File6 uses another layout: column 2 picks the buffer and column 13 supplies the
            ' fourth field, so each line needs at least 14 fields.
            If My.Computer.FileSystem.FileExists(File6) Then
                FileOpen(12, File6, OpenMode.Input)

                'ファイル終了まで繰り返し読み込む
                Do Until EOF(12)
                    StrBuff = LineInput(12)
                    Dim まとめてCnt() As String = Split(StrBuff, ",")

                    If まとめてCnt(2) <> "" Then
                        ListBox1.Items.Add(まとめてCnt(2) + "," + まとめてCnt(0) + "," + まとめてCnt(1) + "," + まとめてCnt(13))
                    Else
                        ListBox2.Items.Add(まとめてCnt(2) + "," + まとめてCnt(0) + "," + まとめてCnt(1) + "," + まとめてCnt(13))
                    End If

                Loop

            End If

            ' File7 has the same layout as File6, and its rows are appended after File6's in both
            ' buffers.
            If My.Computer.FileSystem.FileExists(File7) Then
                FileOpen(13, File7, OpenMode.Input)

                'ファイル終了まで繰り返し読み込む
                Do Until EOF(13)
                    StrBuff = LineInput(13)
                    Dim まとめてCnt() As String = Split(StrBuff, ",")

                    If まとめてCnt(2) <> "" Then
                        ListBox1.Items.Add(まとめてCnt(2) + "," + まとめてCnt(0) + "," + まとめてCnt(1) + "," + まとめてCnt(13))
                    Else
                        ListBox2.Items.Add(まとめてCnt(2) + "," + まとめてCnt(0) + "," + まとめてCnt(1) + "," + まとめてCnt(13))
                    End If

                Loop

            End If

            ' Rows with a non-empty key column come first, then rows with an empty one, and each
            ' group keeps the order File, File6, File7. The combos end up listing rows in that
            ' order.
            Dim Data1 As String = ""

            For Each Data1 In ListBox1.Items
                ListBox3.Items.Add(Data1)

            Next

            Dim Data2 As String = ""

            For Each Data2 In ListBox2.Items
                ListBox3.Items.Add(Data2)
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        Finally
            ' Finally closes all three file numbers whether or not each file existed, and it also
            ' runs on the Exit Sub in the Catch above.
            FileClose(1)
            FileClose(12)
            FileClose(13)

        End Try

        Try

            Dim カンマ分離() As String

            ' Each ListBox3 entry is "key,col0,col1,last". After the split, index 1 is the
            ' source's first column and index 2 its second, and only these two reach the combos.
            For Each ITEM As String In ListBox3.Items

                カンマ分離 = Split(ITEM, ",")

                ' A row whose index 1 contains JikaGenNameIni gets JikaAddWord appended to index
                ' 2. The HalfItem check runs next, so one row can receive both suffixes in that
                ' order.
                If カンマ分離(1).Contains(JikaGenNameIni) Then
                    カンマ分離(2) += JikaAddWord
                End If

                If カンマ分離(1).Contains(HalfItemNameIni) Then
                    カンマ分離(2) += HalfItemAddWord
                End If

                ' The same text goes into all twenty combos, so every ingredient row offers the
                ' same choices. For example, the entry "K1,C100,Flour,5" becomes the item
                ' "C100,Flour" plus any suffix.
                ComboBox1.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox2.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox3.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox4.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox5.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox6.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox7.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox8.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox9.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox10.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox11.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox12.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox13.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox14.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox15.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox15_1.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox15_2.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox15_3.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox15_4.Items.Add(カンマ分離(1) & "," & カンマ分離(2))
                ComboBox15_5.Items.Add(カンマ分離(1) & "," & カンマ分離(2))

            Next

            ' The reset always leaves RadioButton2 as the selected option.
            RadioButton2.Checked = True

            ' Config4 is read right after this call, so the note text reflects whatever the call
            ' leaves in it.
            ConfigData_Read()


            ' Config4 is split on "<>", and it must contain at least two separators, or indexes 1
            ' and 2 raise and the Catch shows the message. Part 0 is always shown, and parts 1 and
            ' 2 are added on new lines only when they are non-empty, so "a<>b<>" gives "a", a line
            ' break, then "b".
            Dim カンマ分離2() As String
            カンマ分離2 = Split(Config4, "<>")
            TextBox57.Text = カンマ分離2(0)
            If カンマ分離2(1) <> "" Then TextBox57.Text += vbCrLf + カンマ分離2(1)
            If カンマ分離2(2) <> "" Then TextBox57.Text += vbCrLf + カンマ分離2(2)

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Toggles TreeView1 as a drop-down for ComboBox1, left-aligned with it and 20 pixels below its
    ''' top. Its width is 176, while the other trees use 172. Focus is moved to the tree so that
    ''' clicking anywhere else raises its LostFocus.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        If TreeView1.Visible = False Then

            TreeView1.Left = ComboBox1.Location.X

            TreeView1.Top = ComboBox1.Location.Y + 20
            TreeView1.Width = 176

            TreeView1.Visible = True

            TreeView1.Focus()

        Else
            TreeView1.Visible = False

        End If
    End Sub


    ''' <summary>
    ''' Clicking Button6 to close the tree first takes focus from it. Leaving the tree visible here
    ''' lets the click handler see it visible and hide it; without this check the tree would hide
    ''' now and the click would show it again.
    ''' </summary>
    Private Sub TreeView1_LostFocus(sender As Object, e As EventArgs) Handles TreeView1.LostFocus
        If Button6.Focused = True Then Exit Sub
        TreeView1.CollapseAll()
        TreeView1.Visible = False

    End Sub

    ''' <summary>
    ''' Copies the selected node's text into ComboBox1.Text, whatever level the node is at, and the
    ''' text need not be one of the combo's items. Collapsing before hiding means the tree always
    ''' reopens folded.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick

        ComboBox1.Text = TreeView1.SelectedNode.Text
        ComboBox1.Focus()
        TreeView1.CollapseAll()
        TreeView1.Visible = False

    End Sub

    ''' <summary>
    ''' Same toggle as Button6 for TreeView2 under ComboBox2; the 20-pixel drop below the combo's
    ''' top is used for trees 1 to 10.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If TreeView2.Visible = False Then

            TreeView2.Left = ComboBox2.Location.X

            TreeView2.Top = ComboBox2.Location.Y + 20
            TreeView2.Width = 172

            TreeView2.Visible = True

            TreeView2.Focus()

        Else
            TreeView2.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Same focus rule as TreeView1, with Button7 as the toggle that must be let through.
    ''' </summary>
    Private Sub TreeView2_LostFocus(sender As Object, e As EventArgs) Handles TreeView2.LostFocus
        If Button7.Focused = True Then Exit Sub
        TreeView2.CollapseAll()
        TreeView2.Visible = False
    End Sub

    ''' <summary>
    ''' Fills ComboBox2 from the double-clicked node and closes the tree folded.
    ''' </summary>
    Private Sub TreeView2_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseDoubleClick
        ComboBox2.Text = TreeView2.SelectedNode.Text
        ComboBox2.Focus()
        TreeView2.CollapseAll()
        TreeView2.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView3 beside ComboBox3 in the same downward position.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click

        If TreeView3.Visible = False Then

            TreeView3.Left = ComboBox3.Location.X

            TreeView3.Top = ComboBox3.Location.Y + 20
            TreeView3.Width = 172

            TreeView3.Visible = True

            TreeView3.Focus()

        Else
            TreeView3.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Skips hiding while Button8 has focus, so its click can close the tree.
    ''' </summary>
    Private Sub TreeView3_LostFocus(sender As Object, e As EventArgs) Handles TreeView3.LostFocus
        If Button8.Focused = True Then Exit Sub
        TreeView3.CollapseAll()
        TreeView3.Visible = False

    End Sub

    Private Sub TreeView3_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseDoubleClick
        ComboBox3.Text = TreeView3.SelectedNode.Text
        ComboBox3.Focus()
        TreeView3.CollapseAll()
        TreeView3.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles TreeView4 beside ComboBox4.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        If TreeView4.Visible = False Then

            TreeView4.Left = ComboBox4.Location.X

            TreeView4.Top = ComboBox4.Location.Y + 20
            TreeView4.Width = 172

            TreeView4.Visible = True

            TreeView4.Focus()

        Else
            TreeView4.Visible = False

        End If
    End Sub

    Private Sub TreeView4_LostFocus(sender As Object, e As EventArgs) Handles TreeView4.LostFocus
        If Button9.Focused = True Then Exit Sub
        TreeView4.CollapseAll()
        TreeView4.Visible = False
    End Sub

    Private Sub TreeView4_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseDoubleClick
        ComboBox4.Text = TreeView4.SelectedNode.Text
        ComboBox4.Focus()
        TreeView4.CollapseAll()
        TreeView4.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView5 beside ComboBox5.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If TreeView5.Visible = False Then

            TreeView5.Left = ComboBox5.Location.X

            TreeView5.Top = ComboBox5.Location.Y + 20
            TreeView5.Width = 172

            TreeView5.Visible = True

            TreeView5.Focus()

        Else
            TreeView5.Visible = False

        End If
    End Sub

    Private Sub TreeView5_LostFocus(sender As Object, e As EventArgs) Handles TreeView5.LostFocus
        If Button10.Focused = True Then Exit Sub
        TreeView5.CollapseAll()
        TreeView5.Visible = False

    End Sub

    Private Sub TreeView5_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView5.NodeMouseDoubleClick
        ComboBox5.Text = TreeView5.SelectedNode.Text
        ComboBox5.Focus()
        TreeView5.CollapseAll()
        TreeView5.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles TreeView6 beside ComboBox6.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        If TreeView6.Visible = False Then

            TreeView6.Left = ComboBox6.Location.X

            TreeView6.Top = ComboBox6.Location.Y + 20
            TreeView6.Width = 172

            TreeView6.Visible = True

            TreeView6.Focus()

        Else
            TreeView6.Visible = False

        End If
    End Sub

    Private Sub TreeView6_LostFocus(sender As Object, e As EventArgs) Handles TreeView6.LostFocus
        If Button11.Focused = True Then Exit Sub
        TreeView6.CollapseAll()
        TreeView6.Visible = False
    End Sub

    Private Sub TreeView6_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView6.NodeMouseDoubleClick
        ComboBox6.Text = TreeView6.SelectedNode.Text
        ComboBox6.Focus()
        TreeView6.CollapseAll()
        TreeView6.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView7 beside ComboBox7.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        If TreeView7.Visible = False Then

            TreeView7.Left = ComboBox7.Location.X

            TreeView7.Top = ComboBox7.Location.Y + 20
            TreeView7.Width = 172

            TreeView7.Visible = True

            TreeView7.Focus()

        Else
            TreeView7.Visible = False

        End If
    End Sub

    Private Sub TreeView7_LostFocus(sender As Object, e As EventArgs) Handles TreeView7.LostFocus
        If Button12.Focused = True Then Exit Sub
        TreeView7.CollapseAll()
        TreeView7.Visible = False

    End Sub

    Private Sub TreeView7_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView7.NodeMouseDoubleClick
        ComboBox7.Text = TreeView7.SelectedNode.Text
        ComboBox7.Focus()
        TreeView7.CollapseAll()
        TreeView7.Visible = False
    End Sub

    ''' <summary>
    ''' Toggles TreeView8 beside ComboBox8.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        If TreeView8.Visible = False Then

            TreeView8.Left = ComboBox8.Location.X

            TreeView8.Top = ComboBox8.Location.Y + 20
            TreeView8.Width = 172

            TreeView8.Visible = True

            TreeView8.Focus()

        Else
            TreeView8.Visible = False

        End If
    End Sub

    Private Sub TreeView8_LostFocus(sender As Object, e As EventArgs) Handles TreeView8.LostFocus
        If Button13.Focused = True Then Exit Sub
        TreeView8.CollapseAll()
        TreeView8.Visible = False

    End Sub

    Private Sub TreeView8_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView8.NodeMouseDoubleClick
        ComboBox8.Text = TreeView8.SelectedNode.Text
        ComboBox8.Focus()
        TreeView8.CollapseAll()
        TreeView8.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles TreeView9 beside ComboBox9.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        If TreeView9.Visible = False Then

            TreeView9.Left = ComboBox9.Location.X

            TreeView9.Top = ComboBox9.Location.Y + 20
            TreeView9.Width = 172

            TreeView9.Visible = True

            TreeView9.Focus()

        Else
            TreeView9.Visible = False

        End If
    End Sub

    Private Sub TreeView9_LostFocus(sender As Object, e As EventArgs) Handles TreeView9.LostFocus
        If Button14.Focused = True Then Exit Sub
        TreeView9.CollapseAll()
        TreeView9.Visible = False

    End Sub

    Private Sub TreeView9_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView9.NodeMouseDoubleClick
        ComboBox9.Text = TreeView9.SelectedNode.Text
        ComboBox9.Focus()
        TreeView9.CollapseAll()
        TreeView9.Visible = False

    End Sub

    ''' <summary>
    ''' Toggles TreeView10 beside ComboBox10, the last tree that opens below its combo.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        If TreeView10.Visible = False Then

            TreeView10.Left = ComboBox10.Location.X

            TreeView10.Top = ComboBox10.Location.Y + 20
            TreeView10.Width = 172

            TreeView10.Visible = True

            TreeView10.Focus()

        Else
            TreeView10.Visible = False

        End If
    End Sub

    Private Sub TreeView10_LostFocus(sender As Object, e As EventArgs) Handles TreeView10.LostFocus
        If Button15.Focused = True Then Exit Sub
        TreeView10.CollapseAll()
        TreeView10.Visible = False

    End Sub

    Private Sub TreeView10_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView10.NodeMouseDoubleClick
        ComboBox10.Text = TreeView10.SelectedNode.Text
        ComboBox10.Focus()
        TreeView10.CollapseAll()
        TreeView10.Visible = False

    End Sub

    ''' <summary>
    ''' From ComboBox11 on, the tree's top is set 250 pixels above the combo's top, so the list
    ''' opens upward and covers the rows above instead of those below.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        If TreeView11.Visible = False Then

            TreeView11.Left = ComboBox11.Location.X

            TreeView11.Top = ComboBox11.Location.Y - 250
            TreeView11.Width = 172

            TreeView11.Visible = True

            TreeView11.Focus()

        Else
            TreeView11.Visible = False

        End If
    End Sub

    Private Sub TreeView11_LostFocus(sender As Object, e As EventArgs) Handles TreeView11.LostFocus
        If Button16.Focused = True Then Exit Sub
        TreeView11.CollapseAll()
        TreeView11.Visible = False

    End Sub

    ''' <summary>
    ''' Fills ComboBox11 from the chosen node; as with the other pickers, any node text is accepted,
    ''' including a parent's.
    ''' </summary>
    Private Sub TreeView11_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView11.NodeMouseDoubleClick
        ComboBox11.Text = TreeView11.SelectedNode.Text
        ComboBox11.Focus()
        TreeView11.CollapseAll()
        TreeView11.Visible = False

    End Sub

    ''' <summary>
    ''' Upward-opening toggle for TreeView12 and ComboBox12.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        If TreeView12.Visible = False Then

            TreeView12.Left = ComboBox12.Location.X

            TreeView12.Top = ComboBox12.Location.Y - 250
            TreeView12.Width = 172

            TreeView12.Visible = True

            TreeView12.Focus()

        Else
            TreeView12.Visible = False

        End If
    End Sub

    Private Sub TreeView12_LostFocus(sender As Object, e As EventArgs) Handles TreeView12.LostFocus
        If Button17.Focused = True Then Exit Sub
        TreeView12.CollapseAll()
        TreeView12.Visible = False
    End Sub

    Private Sub TreeView12_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView12.NodeMouseDoubleClick
        ComboBox12.Text = TreeView12.SelectedNode.Text
        ComboBox12.Focus()
        TreeView12.CollapseAll()
        TreeView12.Visible = False
    End Sub

    ''' <summary>
    ''' Upward-opening toggle for TreeView13 and ComboBox13.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        If TreeView13.Visible = False Then

            TreeView13.Left = ComboBox13.Location.X

            TreeView13.Top = ComboBox13.Location.Y - 250
            TreeView13.Width = 172

            TreeView13.Visible = True

            TreeView13.Focus()

        Else
            TreeView13.Visible = False

        End If
    End Sub

    Private Sub TreeView13_LostFocus(sender As Object, e As EventArgs) Handles TreeView13.LostFocus
        If Button18.Focused = True Then Exit Sub
        TreeView13.CollapseAll()
        TreeView13.Visible = False
    End Sub

    Private Sub TreeView13_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView13.NodeMouseDoubleClick
        ComboBox13.Text = TreeView13.SelectedNode.Text
        ComboBox13.Focus()
        TreeView13.CollapseAll()
        TreeView13.Visible = False
    End Sub

    ''' <summary>
    ''' Upward-opening toggle for TreeView14 and ComboBox14.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        If TreeView14.Visible = False Then

            TreeView14.Left = ComboBox14.Location.X

            TreeView14.Top = ComboBox14.Location.Y - 250
            TreeView14.Width = 172

            TreeView14.Visible = True

            TreeView14.Focus()

        Else
            TreeView14.Visible = False

        End If
    End Sub

    Private Sub TreeView14_LostFocus(sender As Object, e As EventArgs) Handles TreeView14.LostFocus
        If Button19.Focused = True Then Exit Sub
        TreeView14.CollapseAll()
        TreeView14.Visible = False
    End Sub

    Private Sub TreeView14_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView14.NodeMouseDoubleClick
        ComboBox14.Text = TreeView14.SelectedNode.Text
        ComboBox14.Focus()
        TreeView14.CollapseAll()
        TreeView14.Visible = False
    End Sub

    ''' <summary>
    ''' Upward-opening toggle for TreeView15 and ComboBox15.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        If TreeView15.Visible = False Then

            TreeView15.Left = ComboBox15.Location.X

            TreeView15.Top = ComboBox15.Location.Y - 250
            TreeView15.Width = 172

            TreeView15.Visible = True

            TreeView15.Focus()

        Else
            TreeView15.Visible = False

        End If
    End Sub

    Private Sub TreeView15_LostFocus(sender As Object, e As EventArgs) Handles TreeView15.LostFocus
        If Button20.Focused = True Then Exit Sub
        TreeView15.CollapseAll()
        TreeView15.Visible = False
    End Sub

    Private Sub TreeView15_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView15.NodeMouseDoubleClick
        ComboBox15.Text = TreeView15.SelectedNode.Text
        ComboBox15.Focus()
        TreeView15.CollapseAll()
        TreeView15.Visible = False
    End Sub

    ''' <summary>
    ''' Here the numbering shifts: Button21 and TreeView16 serve ComboBox15_1, and the same shift
    ''' holds up to Button24, TreeView19 and ComboBox15_4.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        If TreeView16.Visible = False Then

            TreeView16.Left = ComboBox15_1.Location.X

            TreeView16.Top = ComboBox15_1.Location.Y - 250
            TreeView16.Width = 172

            TreeView16.Visible = True

            TreeView16.Focus()

        Else
            TreeView16.Visible = False

        End If
    End Sub

    Private Sub TreeView16_LostFocus(sender As Object, e As EventArgs) Handles TreeView16.LostFocus
        If Button21.Focused = True Then Exit Sub
        TreeView16.CollapseAll()
        TreeView16.Visible = False
    End Sub

    ''' <summary>
    ''' Copies the node text into ComboBox15_1, the sixteenth ingredient row.
    ''' </summary>
    Private Sub TreeView16_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView16.NodeMouseDoubleClick
        ComboBox15_1.Text = TreeView16.SelectedNode.Text
        ComboBox15_1.Focus()
        TreeView16.CollapseAll()
        TreeView16.Visible = False
    End Sub

    ''' <summary>
    ''' Upward-opening toggle for TreeView17 and ComboBox15_2.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        If TreeView17.Visible = False Then

            TreeView17.Left = ComboBox15_2.Location.X

            TreeView17.Top = ComboBox15_2.Location.Y - 250
            TreeView17.Width = 172

            TreeView17.Visible = True

            TreeView17.Focus()

        Else
            TreeView17.Visible = False

        End If
    End Sub

    Private Sub TreeView17_LostFocus(sender As Object, e As EventArgs) Handles TreeView17.LostFocus
        If Button22.Focused = True Then Exit Sub
        TreeView17.CollapseAll()
        TreeView17.Visible = False
    End Sub

    Private Sub TreeView17_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView17.NodeMouseDoubleClick
        ComboBox15_2.Text = TreeView17.SelectedNode.Text
        ComboBox15_2.Focus()
        TreeView17.CollapseAll()
        TreeView17.Visible = False
    End Sub

    ''' <summary>
    ''' Upward-opening toggle for TreeView18 and ComboBox15_3.
    ''' </summary>
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        If TreeView18.Visible = False Then

            TreeView18.Left = ComboBox15_3.Location.X

            TreeView18.Top = ComboBox15_3.Location.Y - 250
            TreeView18.Width = 172

            TreeView18.Visible = True

            TreeView18.Focus()

        Else
            TreeView18.Visible = False

        End If
    End Sub

    Private Sub TreeView18_LostFocus(sender As Object, e As EventArgs) Handles TreeView18.LostFocus
        If Button23.Focused = True Then Exit Sub
        TreeView18.CollapseAll()
        TreeView18.Visible = False
    End Sub

    Private Sub TreeView18_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView18.NodeMouseDoubleClick
        ComboBox15_3.Text = TreeView18.SelectedNode.Text
        ComboBox15_3.Focus()
        TreeView18.CollapseAll()
        TreeView18.Visible = False
    End Sub

    ''' <summary>
    ''' Upward-opening toggle for TreeView19 and ComboBox15_4.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        If TreeView19.Visible = False Then

            TreeView19.Left = ComboBox15_4.Location.X

            TreeView19.Top = ComboBox15_4.Location.Y - 250
            TreeView19.Width = 172

            TreeView19.Visible = True

            TreeView19.Focus()

        Else
            TreeView19.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Hides TreeView19 on focus loss unless Button24 has focus, so that button's click can close
    ''' the tree.
    ''' </summary>
    Private Sub TreeView19_LostFocus(sender As Object, e As EventArgs) Handles TreeView19.LostFocus
        If Button24.Focused = True Then Exit Sub
        TreeView19.CollapseAll()
        TreeView19.Visible = False
    End Sub

End Class
