' Loads a picture chosen through OpenFileDialog1 into PictureBox1 and shows its path, pixel size
' and extension in TextBox21 to TextBox24. It can clear those boxes, or the whole entry set, and
' it drives twenty pop-up TreeView pickers. Each picker pairs a toggle button, a TreeView and a
' ComboBox. The button places the tree beside the combo and focuses it, a double-click copies the
' chosen node's text into the combo, and losing focus hides the tree again. Twenty further buttons
' show the shared Form15 instance and write a code from "38" to "57" into its TextBox2.
Partial Public Class Form12
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' ShowDialog's result is ignored. Loading happens in the FileOk handler, which the dialog
        ' raises only when the user confirms a file, so Cancel leaves the form as it was.
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the whole file into memory and builds the image from that copy. Image.FromStream needs
    ''' its stream to stay open as long as the image lives, so decoding from a MemoryStream lets the
    ''' file handle close at once without breaking the picture or holding the file open. An error
    ''' from opening or from decoding is shown in a message box, and then PictureBox1 and the four
    ''' info boxes keep their earlier contents.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try
            ' If the file cannot be opened (missing, in use, no permission), control goes straight
            ' to the outer Catch before anything on the form changes.
            Dim fs As New IO.FileStream(OpenFileDialog1.FileName, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                Dim ms As New IO.MemoryStream()
                fs.CopyTo(ms)
                ' CopyTo leaves the position at the end of the copied data. Without rewinding,
                ' FromStream would start reading at the end, find no image data and throw.
                ms.Position = 0
                PictureBox1.Image = System.Drawing.Image.FromStream(ms)
            Catch ex As Exception
                MsgBox(ex.Message)
                ' Exit Sub still runs the Finally block, so the file is closed even when its bytes
                ' are not an image, and the info boxes below are not touched.
                Exit Sub
            Finally
                fs.Close()
            End Try
            ' The path is written only after a successful decode, because the failure branch above
            ' has already left the method.
            TextBox21.Text = OpenFileDialog1.FileName
            fs.Close()

            ' Width and Height are integer pixel counts widened to Double. For example, a 640 by
            ' 480 image gives 640 and 480, which appear in TextBox22 and TextBox23 as "640" and
            ' "480" through implicit conversion.
            Dim W As Double = PictureBox1.Image.Width 'PC1の幅を取得
            Dim H As Double = PictureBox1.Image.Height 'PC1の高さを取得
            ' GetExtension keeps the leading dot and the original case, so "photo.JPG" gives
            ' ".JPG". A name with no extension gives an empty string.
            Dim allextension As String = System.IO.Path.GetExtension(OpenFileDialog1.FileName) '拡張子を取り出し

            TextBox22.Text = W
            TextBox23.Text = H
            ' The three info values are written last, so a file that fails to decode leaves the
            ' previous picture's size and extension on display.
            TextBox24.Text = allextension
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Clears only the picture and its four info boxes. The entry boxes, pickers and radio
        ' buttons keep their state, unlike with Button5.
        PictureBox1.Image = Nothing
        TextBox21.Text = ""
        TextBox22.Text = ""
        TextBox23.Text = ""
        TextBox24.Text = ""
    End Sub

    ''' <summary>
    ''' Empties the entry boxes and the picture, then rebuilds the category list, the twenty pickers
    ''' and the trees through Form12_Shown, as Form3's reset does. The ratio in TextBox20 is kept.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Sets Text to empty on every control in this array: the text boxes, then the twenty
        ' HaigoKind controls. A box left out of the array, TextBox20 among them, keeps its text,
        ' so a new field that should reset must be added here.
        For Each c As Control In New Control() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TextBox13, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18, TextBox19,
                TextBox21, TextBox22, TextBox23, TextBox24, TextBox26, TextBox28, TextBox30, TextBox32, TextBox34, TextBox50, TextBox51,
                HaigoKind1, HaigoKind2, HaigoKind3, HaigoKind4, HaigoKind5, HaigoKind6, HaigoKind7, HaigoKind8, HaigoKind9, HaigoKind10, HaigoKind11, HaigoKind12, HaigoKind13, HaigoKind14, HaigoKind15, HaigoKind16, HaigoKind17, HaigoKind18, HaigoKind19, HaigoKind20}
            c.Text = ""
        Next
        PictureBox1.Image = Nothing
        ' Checking RadioButton2 unchecks the other radio buttons that share its container, before
        ' the rebuild runs.
        RadioButton2.Checked = True
        ' The Shown handler is called directly rather than raised by the form, so it receives
        ' Button5 and the click's EventArgs as its arguments. It runs after the clearing, so
        ' whatever it fills in is not wiped again.
        Form12_Shown(sender, e)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' The first ten pickers place the tree under its combo, 20 pixels below the combo's top
        ' edge; a combo at Y = 100 gives Top = 120. Location and Left/Top are both in parent
        ' coordinates, so the alignment holds only while the tree and the combo sit in the same
        ' container. A second click on the button hides the tree, because the LostFocus handler
        ' leaves it open while this button has focus.
        If TreeView1.Visible = False Then
            TreeView1.Left = ComboBox1.Location.X
            TreeView1.Top = ComboBox1.Location.Y + 20
            ' TreeView1 is 176 pixels wide; TreeView2 to TreeView20 use 172.
            TreeView1.Width = 176
            TreeView1.Visible = True
            ' Giving the tree focus is what lets its LostFocus handler close it when the user
            ' clicks anywhere else.
            TreeView1.Focus()
        Else
            ' Closing through the button skips CollapseAll, so expanded branches are still open
            ' when the tree is shown again. Closing by clicking elsewhere collapses it.
            TreeView1.Visible = False
        End If
    End Sub

    Private Sub TreeView1_LostFocus(sender As Object, e As EventArgs) Handles TreeView1.LostFocus
        ' A click on the toggle button takes focus from the tree first. If the tree were hidden
        ' here, the button's Click would then find it hidden and reopen it, so closing is left to
        ' that Click.
        If Button6.Focused = False Then
            ' Collapsing on every outside close makes the tree open at its top level next time.
            TreeView1.CollapseAll()
            TreeView1.Visible = False
        End If
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' The first click of a double-click selects the node, so SelectedNode is the node that was
        ' double-clicked. No check for child nodes is made, so a parent node's text is copied just
        ' as a leaf's is.
        ComboBox1.Text = TreeView1.SelectedNode.Text
        ' Moving focus to the combo raises the tree's LostFocus, which already collapses and hides
        ' it. The two lines below give the same end state directly.
        ComboBox1.Focus()
        TreeView1.CollapseAll()
        TreeView1.Visible = False
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' TreeView2 to TreeView10 follow the TreeView1 scheme with Button7 to Button15 and
        ' ComboBox2 to ComboBox10. Only the paired names and the 172-pixel width differ.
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

    Private Sub TreeView2_LostFocus(sender As Object, e As EventArgs) Handles TreeView2.LostFocus
        If Button7.Focused = False Then
            TreeView2.CollapseAll()
            TreeView2.Visible = False
        End If
    End Sub

    Private Sub TreeView2_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView2.NodeMouseDoubleClick
        ' The combo only receives the node's text as its Text; no item index is chosen here.
        ComboBox2.Text = TreeView2.SelectedNode.Text
        ComboBox2.Focus()
        TreeView2.CollapseAll()
        TreeView2.Visible = False
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' Same downward placement for ComboBox3; with the combo at Y = 180, the tree's Top becomes
        ' 200.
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
        If Button8.Focused = False Then
            TreeView3.CollapseAll()
            TreeView3.Visible = False
        End If
    End Sub

    Private Sub TreeView3_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView3.NodeMouseDoubleClick
        ComboBox3.Text = TreeView3.SelectedNode.Text
        ComboBox3.Focus()
        TreeView3.CollapseAll()
        TreeView3.Visible = False
    End Sub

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
        ' Leaves TreeView4 open while Button9 holds focus, so Button9's Click is what closes it.
        If Button9.Focused = False Then
            TreeView4.CollapseAll()
            TreeView4.Visible = False
        End If
    End Sub

    Private Sub TreeView4_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView4.NodeMouseDoubleClick
        ComboBox4.Text = TreeView4.SelectedNode.Text
        ComboBox4.Focus()
        TreeView4.CollapseAll()
        TreeView4.Visible = False
    End Sub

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
        If Button10.Focused = False Then
            TreeView5.CollapseAll()
            TreeView5.Visible = False
        End If
    End Sub

    Private Sub TreeView5_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView5.NodeMouseDoubleClick
        ComboBox5.Text = TreeView5.SelectedNode.Text
        ComboBox5.Focus()
        TreeView5.CollapseAll()
        TreeView5.Visible = False
    End Sub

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
        If Button11.Focused = False Then
            TreeView6.CollapseAll()
            TreeView6.Visible = False
        End If
    End Sub

    Private Sub TreeView6_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView6.NodeMouseDoubleClick
        ComboBox6.Text = TreeView6.SelectedNode.Text
        ComboBox6.Focus()
        TreeView6.CollapseAll()
        TreeView6.Visible = False
    End Sub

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
        If Button12.Focused = False Then
            TreeView7.CollapseAll()
            TreeView7.Visible = False
        End If
    End Sub

    Private Sub TreeView7_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView7.NodeMouseDoubleClick
        ComboBox7.Text = TreeView7.SelectedNode.Text
        ComboBox7.Focus()
        TreeView7.CollapseAll()
        TreeView7.Visible = False
    End Sub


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
        If Button13.Focused = False Then
            TreeView8.CollapseAll()
            TreeView8.Visible = False
        End If
    End Sub

    Private Sub TreeView8_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView8.NodeMouseDoubleClick
        ComboBox8.Text = TreeView8.SelectedNode.Text
        ComboBox8.Focus()
        TreeView8.CollapseAll()
        TreeView8.Visible = False
    End Sub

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
        If Button14.Focused = False Then
            TreeView9.CollapseAll()
            TreeView9.Visible = False
        End If
    End Sub

    Private Sub TreeView9_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView9.NodeMouseDoubleClick
        ComboBox9.Text = TreeView9.SelectedNode.Text
        ComboBox9.Focus()
        TreeView9.CollapseAll()
        TreeView9.Visible = False
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ' TreeView10 is the last picker that opens downward below its combo.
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
        If Button15.Focused = False Then
            TreeView10.CollapseAll()
            TreeView10.Visible = False
        End If
    End Sub

    Private Sub TreeView10_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView10.NodeMouseDoubleClick
        ComboBox10.Text = TreeView10.SelectedNode.Text
        ComboBox10.Focus()
        TreeView10.CollapseAll()
        TreeView10.Visible = False
    End Sub

    ''' <summary>
    ''' From TreeView11 on, the tree opens upward: its Top is set 250 pixels above the combo's top.
    ''' ComboBox11 at Y = 400 gives Top = 150. A combo less than 250 pixels from its container's top
    ''' would get a negative Top, putting part of the tree above the container's visible area.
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
        ' Button16 is TreeView11's toggle, so it is the button checked here before the tree is
        ' collapsed and hidden.
        If Button16.Focused = False Then
            TreeView11.CollapseAll()
            TreeView11.Visible = False
        End If
    End Sub

    Private Sub TreeView11_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView11.NodeMouseDoubleClick
        ' Picking from an upward tree works the same way: the text goes to ComboBox11 and focus
        ' returns to it.
        ComboBox11.Text = TreeView11.SelectedNode.Text
        ComboBox11.Focus()
        TreeView11.CollapseAll()
        TreeView11.Visible = False
    End Sub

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
        If Button17.Focused = False Then
            TreeView12.CollapseAll()
            TreeView12.Visible = False
        End If
    End Sub

    Private Sub TreeView12_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView12.NodeMouseDoubleClick
        ComboBox12.Text = TreeView12.SelectedNode.Text
        ComboBox12.Focus()
        TreeView12.CollapseAll()
        TreeView12.Visible = False
    End Sub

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
        If Button18.Focused = False Then
            TreeView13.CollapseAll()
            TreeView13.Visible = False
        End If
    End Sub

    Private Sub TreeView13_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView13.NodeMouseDoubleClick
        ComboBox13.Text = TreeView13.SelectedNode.Text
        ComboBox13.Focus()
        TreeView13.CollapseAll()
        TreeView13.Visible = False
    End Sub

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
        If Button19.Focused = False Then
            TreeView14.CollapseAll()
            TreeView14.Visible = False
        End If
    End Sub

    Private Sub TreeView14_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView14.NodeMouseDoubleClick
        ComboBox14.Text = TreeView14.SelectedNode.Text
        ComboBox14.Focus()
        TreeView14.CollapseAll()
        TreeView14.Visible = False
    End Sub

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
        If Button20.Focused = False Then
            TreeView15.CollapseAll()
            TreeView15.Visible = False
        End If
    End Sub

    Private Sub TreeView15_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView15.NodeMouseDoubleClick
        ComboBox15.Text = TreeView15.SelectedNode.Text
        ComboBox15.Focus()
        TreeView15.CollapseAll()
        TreeView15.Visible = False
    End Sub

    ''' <summary>
    ''' Show makes the default Form15 instance visible, creating it on first use. TextBox2 then
    ''' receives the code, and Activate brings the window to the front if it was already open behind
    ''' this one. Button38 to Button52 send their own number as the code.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        Form15.Show()
        ' Each click overwrites TextBox2, so only the code of the last button pressed remains
        ' there.
        Form15.TextBox2.Text = "38"
        Form15.Activate()
    End Sub

    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        Form15.Show()
        Form15.TextBox2.Text = "39"
        Form15.Activate()
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        Form15.Show()
        Form15.TextBox2.Text = "40"
        Form15.Activate()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Form15.Show()
        Form15.TextBox2.Text = "41"
        Form15.Activate()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        Form15.Show()
        Form15.TextBox2.Text = "42"
        Form15.Activate()
    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Form15.Show()
        Form15.TextBox2.Text = "43"
        Form15.Activate()
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Form15.Show()
        Form15.TextBox2.Text = "44"
        Form15.Activate()
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        Form15.Show()
        Form15.TextBox2.Text = "45"
        Form15.Activate()
    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        Form15.Show()
        Form15.TextBox2.Text = "46"
        Form15.Activate()
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        Form15.Show()
        Form15.TextBox2.Text = "47"
        Form15.Activate()
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        Form15.Show()
        Form15.TextBox2.Text = "48"
        Form15.Activate()
    End Sub

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        Form15.Show()
        Form15.TextBox2.Text = "49"
        Form15.Activate()
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Form15.Show()
        Form15.TextBox2.Text = "50"
        Form15.Activate()
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        Form15.Show()
        Form15.TextBox2.Text = "51"
        Form15.Activate()
    End Sub

    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Form15.Show()
        Form15.TextBox2.Text = "52"
        Form15.Activate()
    End Sub

    ''' <summary>
    ''' From here the button numbers no longer match the codes: Button22, Button24, Button26,
    ''' Button28 and Button30 send "53" to "57" in that order.
    ''' </summary>
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Form15.Show()
        Form15.TextBox2.Text = "53"
        Form15.Activate()
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Form15.Show()
        Form15.TextBox2.Text = "54"
        Form15.Activate()
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Form15.Show()
        Form15.TextBox2.Text = "55"
        Form15.Activate()
    End Sub

    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        Form15.Show()
        Form15.TextBox2.Text = "56"
        Form15.Activate()
    End Sub

    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        Form15.Show()
        Form15.TextBox2.Text = "57"
        Form15.Activate()
    End Sub

    ''' <summary>
    ''' TreeView16 to TreeView20 are toggled by the odd-numbered Button21 to Button29, which sit
    ''' between the Form15 buttons, and they open 250 pixels upward like TreeView11 to TreeView15.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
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
        ' Button21 is TreeView16's toggle, so its focus decides whether an outside click closes
        ' the tree.
        If Button21.Focused = False Then
            TreeView16.CollapseAll()
            TreeView16.Visible = False
        End If
    End Sub

    Private Sub TreeView16_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView16.NodeMouseDoubleClick
        ComboBox16.Text = TreeView16.SelectedNode.Text
        ComboBox16.Focus()
        TreeView16.CollapseAll()
        TreeView16.Visible = False
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        ' ComboBox17's tree is toggled by Button23; with the combo at Y = 520, the tree's Top
        ' becomes 270.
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
        If Button23.Focused = False Then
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

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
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
        If Button25.Focused = False Then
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

    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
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
        If Button27.Focused = False Then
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

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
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
        If Button29.Focused = False Then
            TreeView20.CollapseAll()
            TreeView20.Visible = False
        End If
    End Sub

    Private Sub TreeView20_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView20.NodeMouseDoubleClick
        ' Last picker: ComboBox20 receives the node text and focus, and then the tree is collapsed
        ' and hidden so it reopens at its top level.
        ComboBox20.Text = TreeView20.SelectedNode.Text
        ComboBox20.Focus()
        TreeView20.CollapseAll()
        TreeView20.Visible = False
    End Sub
End Class
