Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of Button39 to Button53 opens Form14 and writes its own number, as text, into
    ''' Form14.TextBox2; Activate then brings Form14 to the front even when it was already open
    ''' behind this form. For example, clicking Button45 leaves "45" in TextBox2.
    ''' </summary>
    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        Form14.Show()
        ' The number is the only data this handler passes to Form14.
        Form14.TextBox2.Text = "39"
        Form14.Activate()
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        Form14.Show()
        Form14.TextBox2.Text = "40"
        Form14.Activate()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Form14.Show()
        Form14.TextBox2.Text = "41"
        Form14.Activate()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        Form14.Show()
        Form14.TextBox2.Text = "42"
        Form14.Activate()
    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Form14.Show()
        Form14.TextBox2.Text = "43"
        Form14.Activate()
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Form14.Show()
        Form14.TextBox2.Text = "44"
        Form14.Activate()
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        Form14.Show()
        Form14.TextBox2.Text = "45"
        Form14.Activate()
    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        Form14.Show()
        Form14.TextBox2.Text = "46"
        Form14.Activate()
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        Form14.Show()
        Form14.TextBox2.Text = "47"
        Form14.Activate()
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        Form14.Show()
        Form14.TextBox2.Text = "48"
        Form14.Activate()
    End Sub

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        Form14.Show()
        Form14.TextBox2.Text = "49"
        Form14.Activate()
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Form14.Show()
        Form14.TextBox2.Text = "50"
        Form14.Activate()
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        Form14.Show()
        Form14.TextBox2.Text = "51"
        Form14.Activate()
    End Sub

    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Form14.Show()
        Form14.TextBox2.Text = "52"
        Form14.Activate()
    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        Form14.Show()
        Form14.TextBox2.Text = "53"
        Form14.Activate()
    End Sub


    ''' <summary>
    ''' Clicking the bare form surface hides every drop-down tree, TreeView1 to TreeView20. Each
    ''' tree is collapsed before it is hidden, so it opens folded the next time its button shows it.
    ''' </summary>
    Private Sub Form13_Click(sender As Object, e As EventArgs) Handles MyBase.Click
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

        TreeView7.CollapseAll()
        TreeView7.Visible = False

        TreeView8.CollapseAll()
        TreeView8.Visible = False

        TreeView9.CollapseAll()
        TreeView9.Visible = False

    End Sub


    ''' <summary>
    ''' Button21, 23, 25, 27 and 29 carry the Form14 numbering on past Button53 as 54 to 58, in that
    ''' order. The number cannot be worked out from the button name here; for example, Button25
    ''' sends "56".
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Form14.Show()
        Form14.TextBox2.Text = "54"
        Form14.Activate()
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Form14.Show()
        Form14.TextBox2.Text = "55"
        Form14.Activate()
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Form14.Show()
        Form14.TextBox2.Text = "56"
        Form14.Activate()
    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        Form14.Show()
        Form14.TextBox2.Text = "57"
        Form14.Activate()
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Form14.Show()
        Form14.TextBox2.Text = "58"
        Form14.Activate()
    End Sub


    ''' <summary>
    ''' This is row 16's toggle, written out by hand rather than routed through Button6_Click. The
    ''' tree is placed at ComboBox16's X and 250 pixels above its Y, so it opens upward like rows 11
    ''' to 15. It is given focus so that its LostFocus handler can close it later. A second click
    ''' while it is shown hides it without collapsing it.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        If TreeView16.Visible = False Then
            TreeView16.Left = ComboBox16.Location.X
            ' Example: with ComboBox16 at Y = 400, the tree's top lands at 150.
            TreeView16.Top = ComboBox16.Location.Y - 250
            TreeView16.Width = 172
            TreeView16.Visible = True
            TreeView16.Focus()
        Else
            TreeView16.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clicking Button22 moves focus from the tree to the button before Button22_Click runs. This
    ''' check therefore leaves the tree open in that case and lets the click handler's Else branch
    ''' hide it. Without the check, the tree would be hidden here first, and the click would then
    ''' find it invisible and reopen it. Any other change of focus closes the tree.
    ''' </summary>
    Private Sub TreeView16_LostFocus(sender As Object, e As EventArgs) Handles TreeView16.LostFocus
        If Button22.Focused = False Then
            TreeView16.CollapseAll()
            TreeView16.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a node copies its text into ComboBox16 and returns focus to the combo box.
    ''' That focus move also triggers TreeView16_LostFocus. The explicit collapse and hide that
    ''' follow make the close independent of that event.
    ''' </summary>
    Private Sub TreeView16_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView16.NodeMouseDoubleClick
        ComboBox16.Text = TreeView16.SelectedNode.Text
        ComboBox16.Focus()
        TreeView16.CollapseAll()
        TreeView16.Visible = False
    End Sub

    ''' <summary>
    ''' This is the same toggle as Button22_Click, for row 17: TreeView17 opens 250 pixels above
    ''' ComboBox17.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        If TreeView17.Visible = False Then
            TreeView17.Left = ComboBox17.Location.X
            TreeView17.Top = ComboBox17.Location.Y - 250
            TreeView17.Width = 172
            TreeView17.Visible = True
            TreeView17.Focus()
        Else
            TreeView17.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This is the same rule as TreeView16_LostFocus: the tree stays open only when focus went to
    ''' its own button, Button24.
    ''' </summary>
    Private Sub TreeView17_LostFocus(sender As Object, e As EventArgs) Handles TreeView17.LostFocus
        If Button24.Focused = False Then
            TreeView17.CollapseAll()
            TreeView17.Visible = False
        End If
    End Sub

    Private Sub TreeView17_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView17.NodeMouseDoubleClick
        ComboBox17.Text = TreeView17.SelectedNode.Text
        ComboBox17.Focus()
        TreeView17.CollapseAll()
        TreeView17.Visible = False
    End Sub

    ''' <summary>
    ''' This is the same toggle as Button22_Click, for row 18 and ComboBox18.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        If TreeView18.Visible = False Then
            TreeView18.Left = ComboBox18.Location.X
            TreeView18.Top = ComboBox18.Location.Y - 250
            TreeView18.Width = 172
            TreeView18.Visible = True
            TreeView18.Focus()
        Else
            TreeView18.Visible = False
        End If
    End Sub

    Private Sub TreeView18_LostFocus(sender As Object, e As EventArgs) Handles TreeView18.LostFocus
        If Button26.Focused = False Then
            TreeView18.CollapseAll()
            TreeView18.Visible = False
        End If
    End Sub

    Private Sub TreeView18_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView18.NodeMouseDoubleClick
        ComboBox18.Text = TreeView18.SelectedNode.Text
        ComboBox18.Focus()
        TreeView18.CollapseAll()
        TreeView18.Visible = False
    End Sub

    ''' <summary>
    ''' This is the same toggle as Button22_Click, for row 19 and ComboBox19.
    ''' </summary>
    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        If TreeView19.Visible = False Then
            TreeView19.Left = ComboBox19.Location.X
            TreeView19.Top = ComboBox19.Location.Y - 250
            TreeView19.Width = 172
            TreeView19.Visible = True
            TreeView19.Focus()
        Else
            TreeView19.Visible = False
        End If
    End Sub

    Private Sub TreeView19_LostFocus(sender As Object, e As EventArgs) Handles TreeView19.LostFocus
        If Button28.Focused = False Then
            TreeView19.CollapseAll()
            TreeView19.Visible = False
        End If
    End Sub

    Private Sub TreeView19_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView19.NodeMouseDoubleClick
        ComboBox19.Text = TreeView19.SelectedNode.Text
        ComboBox19.Focus()
        TreeView19.CollapseAll()
        TreeView19.Visible = False
    End Sub

    ''' <summary>
    ''' This is the same toggle as Button22_Click, for row 20 and ComboBox20.
    ''' </summary>
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        If TreeView20.Visible = False Then
            TreeView20.Left = ComboBox20.Location.X
            TreeView20.Top = ComboBox20.Location.Y - 250
            TreeView20.Width = 172
            TreeView20.Visible = True
            TreeView20.Focus()
        Else
            TreeView20.Visible = False
        End If
    End Sub

    Private Sub TreeView20_LostFocus(sender As Object, e As EventArgs) Handles TreeView20.LostFocus
        If Button30.Focused = False Then
            TreeView20.CollapseAll()
            TreeView20.Visible = False
        End If
    End Sub

    Private Sub TreeView20_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView20.NodeMouseDoubleClick
        ComboBox20.Text = TreeView20.SelectedNode.Text
        ComboBox20.Focus()
        TreeView20.CollapseAll()
        TreeView20.Visible = False
    End Sub

    ''' <summary>
    ''' The "T" buttons of rows 1 to 15: Button(k+5) toggles TreeView k under ComboBox k, as
    ''' Button22_Click does for row 16. Rows 11 to 15 open upward.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button11.Click, Button12.Click, Button13.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, Button18.Click, Button19.Click, Button20.Click
        ' The row number comes only from the sender's name. The characters from position 7 of
        ' "ButtonNN" form the number, and 5 is subtracted from it. For example, Button13 gives
        ' "13", so k = 8, which selects TreeView8 and ComboBox8.
        Dim k As Integer = CInt(Mid(sender.Name, 7)) - 5
        ' Controls looks the tree up by name in the form's own control collection. Each tree and
        ' combo box must therefore sit directly on the form, or the lookup returns Nothing.
        Dim Tree As TreeView = Controls("TreeView" & k)
        If Tree.Visible = False Then
            Tree.Left = Controls("ComboBox" & k).Location.X
            ' Example: k = 4 places the tree 20 pixels below ComboBox4's top, while k = 12 places
            ' it 250 pixels above ComboBox12's top.
            Tree.Top = Controls("ComboBox" & k).Location.Y + If(k <= 10, 20, -250)
            Tree.Width = 172
            Tree.Visible = True
            Tree.Focus()
        Else
            Tree.Visible = False
        End If
    End Sub

    Private Sub TreeView1_LostFocus(sender As Object, e As EventArgs) Handles TreeView1.LostFocus, TreeView2.LostFocus, TreeView3.LostFocus, TreeView4.LostFocus, TreeView5.LostFocus, TreeView6.LostFocus, TreeView7.LostFocus, TreeView8.LostFocus, TreeView9.LostFocus, TreeView10.LostFocus, TreeView11.LostFocus, TreeView12.LostFocus, TreeView13.LostFocus, TreeView14.LostFocus, TreeView15.LostFocus
        ' This reverses the mapping in Button6_Click. The characters from position 9 of
        ' "TreeViewN" give N, and adding 5 names its toggle button, so TreeView8 checks Button13.
        ' As with TreeView16, the tree stays open when focus went to its own button, so that
        ' button's click can hide it.
        If Controls("Button" & (CInt(Mid(sender.Name, 9)) + 5)).Focused = False Then
            sender.CollapseAll()
            sender.Visible = False
        End If
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick, TreeView2.NodeMouseDoubleClick, TreeView3.NodeMouseDoubleClick, TreeView4.NodeMouseDoubleClick, TreeView5.NodeMouseDoubleClick, TreeView6.NodeMouseDoubleClick, TreeView7.NodeMouseDoubleClick, TreeView8.NodeMouseDoubleClick, TreeView9.NodeMouseDoubleClick, TreeView10.NodeMouseDoubleClick, TreeView11.NodeMouseDoubleClick, TreeView12.NodeMouseDoubleClick, TreeView13.NodeMouseDoubleClick, TreeView14.NodeMouseDoubleClick, TreeView15.NodeMouseDoubleClick
        ' The combo box shares the tree's number, so TreeView8 fills ComboBox8. Because sender is
        ' declared as Object, SelectedNode, CollapseAll and Visible are resolved by late binding
        ' at run time.
        Dim Combo As Control = Controls("ComboBox" & Mid(sender.Name, 9))
        Combo.Text = sender.SelectedNode.Text
        Combo.Focus()
        sender.CollapseAll()
        sender.Visible = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' TextBox21's text is passed unchanged, with no check here, so an empty text box arrives
        ' as an empty string.
        Call JikaGenSakujo(TextBox21.Text)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' This handler only shows the dialog. The picture is loaded in OpenFileDialog1_FileOk,
        ' which runs only when a file is confirmed, so cancelling leaves the picture and text
        ' boxes as they were.
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows the chosen picture and keeps its path, size and extension (TextBox25, TextBox22 to 24)
    ''' for 修正 and 新たに登録, as Form19 does.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try
            ' The whole file is copied into a MemoryStream, and the Image is built from that copy.
            ' This lets the file be closed right away, while the memory stream stays open for the
            ' image's lifetime as Image.FromStream requires.
            Dim MyFile As New IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                Dim ms As New IO.MemoryStream()
                MyFile.CopyTo(ms)
                ' The rewind is needed because CopyTo leaves the memory stream positioned at its
                ' end, and FromStream would otherwise start reading there.
                ms.Position = 0
                PictureBox1.Image = Image.FromStream(ms)
            Catch ex As Exception
                MsgBox(ex.Message)
                ' If the data is not a readable image, the message is shown and the handler exits
                ' before any text box changes, and the previous picture stays. Finally still
                ' closes the file.
                Exit Sub
            Finally
                MyFile.Close()
            End Try
            TextBox25.Text = OpenFileDialog1.FileName
            ' Width and Height are integers converted implicitly to text; for example, a 640 × 480
            ' picture gives "640" and "480".
            TextBox22.Text = PictureBox1.Image.Width
            TextBox23.Text = PictureBox1.Image.Height
            ' GetExtension keeps the leading dot and the original case, so "photo.JPG" gives
            ' ".JPG".
            TextBox24.Text = IO.Path.GetExtension(OpenFileDialog1.FileName)
        Catch ex As Exception
            ' This outer Catch handles failures in opening the file itself, such as a missing file
            ' or denied access, which happen before the inner Try begins.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' This clears the picture along with the four text boxes that FileOk fills (TextBox22 to
        ' 25), and also TextBox51 to 54.
        PictureBox1.Image = Nothing
        For Each c As Control In New Control() {TextBox22, TextBox23, TextBox24, TextBox25, TextBox51, TextBox52, TextBox53, TextBox54}
            c.Text = ""
        Next
    End Sub

End Class
