' Handles an image picker and twenty drop-down tree lists on the same form. Choosing a file in
' OpenFileDialog1 loads a detached copy of the image into PictureBox1 and writes its width,
' height, extension and full path into TextBox22 to TextBox25. Button5 disposes that image and
' empties those boxes plus TextBox51 to TextBox54. Each of twenty button, TreeView and ComboBox
' trios works as a custom drop-down: the button shows or hides the tree beside its combo, a
' double-click on a node copies the node's text into the combo, and the tree hides itself when
' focus leaves it for anything but its own button. No fields are shared; each tree's Visible
' property is the only state its toggle keeps.
Imports System.IO
Imports System.IO.Compression

Partial Public Class Form19
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes the raw text of TextBox21, unchecked and possibly empty, straight to TanpinSakujo.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Call TanpinSakujo(TextBox21.Text)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click


        ' Only shows the dialog; loading happens in OpenFileDialog1_FileOk, which runs only when
        ' the user confirms a file, so a cancelled dialog changes nothing.
        OpenFileDialog1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Fills PictureBox1 and the four info boxes from the chosen file; the outer Try turns any
    ''' failure, such as a missing or locked file, into a message box instead of an unhandled
    ''' exception.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try
            ' FileShare.ReadWrite lets the file open even while another process holds it open for
            ' writing.
            Dim MyFile As New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)


            Try
                ' The previous image is kept aside and disposed only after the new one is
                ' assigned, so a failed load leaves the old picture displayed and usable.
                Dim oldImage As Image = PictureBox1.Image
                Using loaded As Image = Image.FromStream(MyFile)
                    ' Copying into a new Bitmap detaches the picture from the stream; an Image
                    ' from FromStream needs its stream kept open, so without the copy closing
                    ' MyFile would leave PictureBox1 holding an image it can no longer read.
                    PictureBox1.Image = New Bitmap(loaded)
                End Using
                ' Reached only when decoding succeeded, so the old image is released exactly when
                ' it has been replaced.
                If oldImage IsNot Nothing Then oldImage.Dispose()
            Catch ex As Exception
                MsgBox(ex.Message)
                ' On a decode failure the Finally still closes the stream before leaving, and the
                ' text boxes keep the values of the previous file.
                Exit Sub
            Finally
                MyFile.Close()
            End Try

            ' Shows the full path as chosen, not just the file name.
            TextBox25.Text = OpenFileDialog1.FileName


            MyFile.Close()

            ' Read from the copied bitmap in pixels; a 640 by 480 file gives x = 640 and y = 480.
            Dim x As Double = PictureBox1.Image.Width
            Dim y As Double = PictureBox1.Image.Height
            ' GetExtension keeps the leading dot, so "photo.png" gives ".png"; a name without an
            ' extension gives an empty string.
            Dim ext As String = Path.GetExtension(OpenFileDialog1.FileName)


            ' The Doubles become text by implicit conversion, so whole pixel counts show without
            ' decimals, for example "640" and "480".
            TextBox22.Text = x
            TextBox23.Text = y
            TextBox24.Text = ext

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Closing the form ends it without clearing the picture or the text boxes first.
        Me.Close()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Disposing releases the bitmap's GDI+ resources, and the Nothing check lets the button
        ' work when no picture is loaded.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        ' Clearing the reference after disposal stops the control from trying to paint a disposed
        ' image.
        PictureBox1.Image = Nothing

        ' The four boxes filled by OpenFileDialog1_FileOk are cleared together with TextBox51 to
        ' TextBox54.
        TextBox22.Text = ""
        TextBox23.Text = ""
        TextBox24.Text = ""
        TextBox25.Text = ""
        TextBox51.Text = ""
        TextBox52.Text = ""
        TextBox53.Text = ""
        TextBox54.Text = ""
    End Sub


    ''' <summary>
    ''' Toggles TreeView1 as the drop-down list for ComboBox1; when hidden it is placed at the
    ''' combo's left edge and 20 pixels below the combo's top, so a combo at (100, 40) puts the tree
    ''' at (100, 60), with the width fixed at 172.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        If TreeView1.Visible = False Then
            TreeView1.Left = ComboBox1.Location.X
            TreeView1.Top = ComboBox1.Location.Y + 20
            TreeView1.Width = 172
            TreeView1.Visible = True
            ' Giving the tree focus is what lets TreeView1_LostFocus fire later; without it a
            ' click elsewhere would not close the list.
            TreeView1.Focus()

        Else
            ' Hiding from the button does not collapse the tree, so nodes expanded before stay
            ' expanded at the next opening.
            TreeView1.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Closes the list whenever focus moves away from it to any control other than Button6.
    ''' </summary>
    Private Sub TreeView1_LostFocus(sender As Object, e As EventArgs) Handles TreeView1.LostFocus


        ' When focus moved to Button6 the tree is left visible, so Button6_Click sees it open and
        ' hides it; without this check the click would hide the tree here and then immediately
        ' reopen it.
        If Button6.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView1.CollapseAll()
            ' Collapsing first means the next opening starts with only the root nodes showing.
            TreeView1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Accepts a node at any depth, parents included, and uses only that node's own Text, not its
    ''' path through the tree.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick



        ' Any text already typed in ComboBox1 is replaced, not appended to.
        ComboBox1.Text = TreeView1.SelectedNode.Text

        ' Moving focus to the combo also raises TreeView1_LostFocus, which collapses and hides the
        ' tree; the two steps below then find it already closed.
        ComboBox1.Focus()

        TreeView1.CollapseAll()
        TreeView1.Visible = False

    End Sub


    ''' <summary>
    ''' Same drop-down toggle as Button6, here for TreeView2 under ComboBox2, also 20 pixels below
    ''' the combo's top.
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
    ''' Hides TreeView2 unless focus went to Button7, leaving the toggle to that button's Click
    ''' handler.
    ''' </summary>
    Private Sub TreeView2_LostFocus(sender As Object, e As EventArgs) Handles TreeView2.LostFocus


        If Button7.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView2.CollapseAll()
            TreeView2.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the chosen node's text into ComboBox2 and closes the list.
    ''' </summary>
    Private Sub TreeView2_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseDoubleClick



        ComboBox2.Text = TreeView2.SelectedNode.Text

        ComboBox2.Focus()

        TreeView2.CollapseAll()
        TreeView2.Visible = False

    End Sub

    ''' <summary>
    ''' Button8 toggles TreeView3 under ComboBox3 with the same placement and fixed width of 172.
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
    Private Sub TreeView3_LostFocus(sender As Object, e As EventArgs) Handles TreeView3.LostFocus

        ' Button8 is the one control that may take focus without closing TreeView3 here.
        If Button8.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView3.CollapseAll()
            TreeView3.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selection for ComboBox3; focus returns to the combo before the tree is collapsed and hidden.
    ''' </summary>
    Private Sub TreeView3_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseDoubleClick



        ComboBox3.Text = TreeView3.SelectedNode.Text

        ComboBox3.Focus()

        TreeView3.CollapseAll()
        TreeView3.Visible = False

    End Sub

    ''' <summary>
    ''' Button9 toggles TreeView4 below ComboBox4, 20 pixels under the combo's top.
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

        ' The Button9 check keeps a click on the toggle from closing and reopening the list in one
        ' step.
        If Button9.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView4.CollapseAll()
            TreeView4.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills ComboBox4 from the double-clicked selection, then closes the list.
    ''' </summary>
    Private Sub TreeView4_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseDoubleClick



        ComboBox4.Text = TreeView4.SelectedNode.Text

        ComboBox4.Focus()

        TreeView4.CollapseAll()
        TreeView4.Visible = False

    End Sub
    ''' <summary>
    ''' Button10 toggles TreeView5 below ComboBox5.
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

        ' Keeps TreeView5 open when focus moves to Button10, so that button decides its
        ' visibility.
        If Button10.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView5.CollapseAll()
            TreeView5.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the node text into ComboBox5; an expanded tree is collapsed so the next opening shows
    ''' only roots.
    ''' </summary>
    Private Sub TreeView5_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView5.NodeMouseDoubleClick



        ComboBox5.Text = TreeView5.SelectedNode.Text

        ComboBox5.Focus()

        TreeView5.CollapseAll()
        TreeView5.Visible = False

    End Sub
    ''' <summary>
    ''' Button11 toggles TreeView6 below ComboBox6.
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

        ' Closes TreeView6 on focus loss unless Button11 took the focus.
        If Button11.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView6.CollapseAll()
            TreeView6.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selection for ComboBox6, closing the list afterwards.
    ''' </summary>
    Private Sub TreeView6_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView6.NodeMouseDoubleClick



        ComboBox6.Text = TreeView6.SelectedNode.Text

        ComboBox6.Focus()

        TreeView6.CollapseAll()
        TreeView6.Visible = False

    End Sub

    ''' <summary>
    ''' Button12 toggles TreeView7 below ComboBox7.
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

        ' Button12 is exempt so its Click handler alone toggles TreeView7.
        If Button12.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView7.CollapseAll()
            TreeView7.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills ComboBox7 from the selected node and closes the list.
    ''' </summary>
    Private Sub TreeView7_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView7.NodeMouseDoubleClick



        ComboBox7.Text = TreeView7.SelectedNode.Text

        ComboBox7.Focus()

        TreeView7.CollapseAll()
        TreeView7.Visible = False

    End Sub
    ''' <summary>
    ''' Button13 toggles TreeView8 below ComboBox8.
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

        ' Closes TreeView8 on focus loss unless Button13 now holds focus.
        If Button13.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView8.CollapseAll()
            TreeView8.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selection for ComboBox8, followed by collapse and hide.
    ''' </summary>
    Private Sub TreeView8_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView8.NodeMouseDoubleClick



        ComboBox8.Text = TreeView8.SelectedNode.Text

        ComboBox8.Focus()

        TreeView8.CollapseAll()
        TreeView8.Visible = False

    End Sub
    ''' <summary>
    ''' Button14 toggles TreeView9 below ComboBox9.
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

        ' Button14 is the exemption for TreeView9.
        If Button14.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView9.CollapseAll()
            TreeView9.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the node text into ComboBox9 and closes the list.
    ''' </summary>
    Private Sub TreeView9_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView9.NodeMouseDoubleClick



        ComboBox9.Text = TreeView9.SelectedNode.Text

        ComboBox9.Focus()

        TreeView9.CollapseAll()
        TreeView9.Visible = False

    End Sub


    ''' <summary>
    ''' Button15 toggles TreeView10, the last of the lists that open 20 pixels below their combo's
    ''' top.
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

        ' Closes TreeView10 on focus loss unless Button15 took focus.
        If Button15.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView10.CollapseAll()
            TreeView10.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selection for ComboBox10, then the list is collapsed and hidden.
    ''' </summary>
    Private Sub TreeView10_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView10.NodeMouseDoubleClick



        ComboBox10.Text = TreeView10.SelectedNode.Text

        ComboBox10.Focus()

        TreeView10.CollapseAll()
        TreeView10.Visible = False

    End Sub
    ''' <summary>
    ''' From here on each list opens upward: its top is set 250 pixels above the combo's top, so a
    ''' combo at Y = 400 puts the tree's top at 150, and a tree 250 pixels tall would end exactly at
    ''' the combo's upper edge.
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

        ' Closes TreeView11 on focus loss unless Button16 took focus.
        If Button16.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView11.CollapseAll()
            TreeView11.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills ComboBox11 from the selected node; the upward placement does not change how the
    ''' selection is made.
    ''' </summary>
    Private Sub TreeView11_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView11.NodeMouseDoubleClick



        ComboBox11.Text = TreeView11.SelectedNode.Text

        ComboBox11.Focus()

        TreeView11.CollapseAll()
        TreeView11.Visible = False

    End Sub

    ''' <summary>
    ''' Button17 toggles TreeView12, placed 250 pixels above ComboBox12's top.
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

        ' Button17 is the exemption for TreeView12.
        If Button17.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView12.CollapseAll()
            TreeView12.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selection for ComboBox12, then collapse and hide.
    ''' </summary>
    Private Sub TreeView12_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView12.NodeMouseDoubleClick



        ComboBox12.Text = TreeView12.SelectedNode.Text

        ComboBox12.Focus()

        TreeView12.CollapseAll()
        TreeView12.Visible = False

    End Sub

    ''' <summary>
    ''' Button18 toggles TreeView13, 250 pixels above ComboBox13's top.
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

        ' Closes TreeView13 on focus loss unless Button18 took focus.
        If Button18.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView13.CollapseAll()
            TreeView13.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the node text into ComboBox13 and closes the list.
    ''' </summary>
    Private Sub TreeView13_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView13.NodeMouseDoubleClick



        ComboBox13.Text = TreeView13.SelectedNode.Text

        ComboBox13.Focus()

        TreeView13.CollapseAll()
        TreeView13.Visible = False

    End Sub

    ''' <summary>
    ''' Button19 toggles TreeView14, 250 pixels above ComboBox14's top.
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

        ' Button19 is the exemption for TreeView14.
        If Button19.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView14.CollapseAll()
            TreeView14.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Selection for ComboBox14, then collapse and hide.
    ''' </summary>
    Private Sub TreeView14_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView14.NodeMouseDoubleClick



        ComboBox14.Text = TreeView14.SelectedNode.Text

        ComboBox14.Focus()

        TreeView14.CollapseAll()
        TreeView14.Visible = False

    End Sub

    ''' <summary>
    ''' Button20 toggles TreeView15, 250 pixels above ComboBox15's top.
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

        ' Closes TreeView15 on focus loss unless Button20 took focus.
        If Button20.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView15.CollapseAll()
            TreeView15.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills ComboBox15 from the selected node and closes the list.
    ''' </summary>
    Private Sub TreeView15_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView15.NodeMouseDoubleClick



        ComboBox15.Text = TreeView15.SelectedNode.Text

        ComboBox15.Focus()

        TreeView15.CollapseAll()
        TreeView15.Visible = False

    End Sub

    ''' <summary>
    ''' Button numbers now step by two (22, 24, 26, 28, 30) for TreeView16 to TreeView20, so the
    ''' button for a tree cannot be found by a fixed offset; check the Handles clauses when editing
    ''' a pair.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        If TreeView16.Visible = False Then
            TreeView16.Left = ComboBox16.Location.X
            TreeView16.Top = ComboBox16.Location.Y - 250
            TreeView16.Width = 172
            TreeView16.Visible = True
            TreeView16.Focus()

        Else
            TreeView16.Visible = False

        End If
    End Sub
    Private Sub TreeView16_LostFocus(sender As Object, e As EventArgs) Handles TreeView16.LostFocus

        ' Button22 is the exemption for TreeView16.
        If Button22.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView16.CollapseAll()
            TreeView16.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selection for ComboBox16, then collapse and hide.
    ''' </summary>
    Private Sub TreeView16_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView16.NodeMouseDoubleClick



        ComboBox16.Text = TreeView16.SelectedNode.Text

        ComboBox16.Focus()

        TreeView16.CollapseAll()
        TreeView16.Visible = False

    End Sub
    ''' <summary>
    ''' Button24 toggles TreeView17, 250 pixels above ComboBox17's top.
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
    Private Sub TreeView17_LostFocus(sender As Object, e As EventArgs) Handles TreeView17.LostFocus

        ' Closes TreeView17 on focus loss unless Button24 took focus.
        If Button24.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView17.CollapseAll()
            TreeView17.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Copies the node text into ComboBox17 and closes the list.
    ''' </summary>
    Private Sub TreeView17_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView17.NodeMouseDoubleClick



        ComboBox17.Text = TreeView17.SelectedNode.Text

        ComboBox17.Focus()

        TreeView17.CollapseAll()
        TreeView17.Visible = False

    End Sub
    ''' <summary>
    ''' Button26 toggles TreeView18, 250 pixels above ComboBox18's top.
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

        ' Button26 is the exemption for TreeView18.
        If Button26.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView18.CollapseAll()
            TreeView18.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selection for ComboBox18, then collapse and hide.
    ''' </summary>
    Private Sub TreeView18_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView18.NodeMouseDoubleClick



        ComboBox18.Text = TreeView18.SelectedNode.Text

        ComboBox18.Focus()

        TreeView18.CollapseAll()
        TreeView18.Visible = False

    End Sub
    ''' <summary>
    ''' Button28 toggles TreeView19, 250 pixels above ComboBox19's top.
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

        ' Closes TreeView19 on focus loss unless Button28 took focus.
        If Button28.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView19.CollapseAll()
            TreeView19.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the other selection handlers: copy the text, refocus the combo, collapse,
    ''' hide.
    ''' </summary>
    Private Sub TreeView19_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView19.NodeMouseDoubleClick

        ComboBox19.Text = TreeView19.SelectedNode.Text
        ComboBox19.Focus()
        TreeView19.CollapseAll()
        TreeView19.Visible = False

    End Sub


    ''' <summary>
    ''' Button30 toggles TreeView20, the last list, 250 pixels above ComboBox20's top.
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

        ' Button30 is the exemption for TreeView20, so a click on it toggles the list instead of
        ' closing and reopening it.
        If Button30.Focused = False Then

            '↓フォーカスが外れた時の処理』
            TreeView20.CollapseAll()
            TreeView20.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills ComboBox20 from the selected node; refocusing the combo also triggers
    ''' TreeView20_LostFocus before the explicit collapse and hide.
    ''' </summary>
    Private Sub TreeView20_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView20.NodeMouseDoubleClick



        ComboBox20.Text = TreeView20.SelectedNode.Text

        ComboBox20.Focus()

        TreeView20.CollapseAll()
        TreeView20.Visible = False

    End Sub



End Class
