' Partial of Form3 with two tree-view pickers and a bank of buttons that open Form9. TreeView19
' and TreeView20 each act as a drop-down list: double-clicking a node copies its text into
' ComboBox15_4 or ComboBox15_5, then the tree collapses and hides. TreeView20 is toggled by
' Button25 and hides itself when focus leaves it, except when focus moved to Button25. Each
' numbered button shows Form9, writes the button's number into Form9.TextBox2 and brings Form9 to
' the front, so Form9 reads that text to know which button sent it.
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads SelectedNode rather than e.Node, relying on the double-click having already selected
    ''' the node under the mouse.
    ''' </summary>
    Private Sub TreeView19_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView19.NodeMouseDoubleClick
        ComboBox15_4.Text = TreeView19.SelectedNode.Text
        ' Focus goes back to the combo box before the tree is hidden, so the user can keep typing
        ' or tabbing from the field just filled.
        ComboBox15_4.Focus()
        ' Collapsing before hiding means the tree reopens showing only its top-level nodes.
        TreeView19.CollapseAll()
        TreeView19.Visible = False


    End Sub


    ''' <summary>
    ''' Toggles TreeView20: the first click positions and shows it, and a second click while it is
    ''' visible hides it again.
    ''' </summary>
    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click

        If TreeView20.Visible = False Then

            TreeView20.Left = ComboBox15_5.Location.X
            ' Places the tree 250 pixels above the combo box's top edge, so the list opens upward.
            ' For example, a combo box at Y = 400 puts the tree's top at Y = 150.
            TreeView20.Top = ComboBox15_5.Location.Y - 250
            TreeView20.Width = 172
            TreeView20.Visible = True
            ' Focus is needed so that clicking anywhere else raises LostFocus, which is what
            ' closes the tree.
            TreeView20.Focus()
        Else
            TreeView20.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Clicking Button25 while the tree is open moves focus to the button first. The Focused check
    ''' keeps the tree visible in that case so Button25_Click can hide it. Without the check,
    ''' LostFocus would hide the tree and the click would immediately reopen it.
    ''' </summary>
    Private Sub TreeView20_LostFocus(sender As Object, e As EventArgs) Handles TreeView20.LostFocus

        If Button25.Focused = False Then
            TreeView20.CollapseAll()
            TreeView20.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pick-and-close steps as TreeView19, writing into ComboBox15_5. The tree is left
    ''' collapsed for its next opening.
    ''' </summary>
    Private Sub TreeView20_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView20.NodeMouseDoubleClick
        ComboBox15_5.Text = TreeView20.SelectedNode.Text
        ComboBox15_5.Focus()
        TreeView20.CollapseAll()
        TreeView20.Visible = False

    End Sub

    ''' <summary>
    ''' Show is called before the code is written, so Form9 is already displayed when its TextBox2
    ''' changes. Activate then brings it to the front even when it was already open behind this
    ''' form, which Show alone does not do.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click
        Form9.Show()
        Form9.TextBox2.Text = "38"
        Form9.Activate()
    End Sub

    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        Form9.Show()
        Form9.TextBox2.Text = "39"
        Form9.Activate()
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        Form9.Show()
        Form9.TextBox2.Text = "40"
        Form9.Activate()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Form9.Show()
        Form9.TextBox2.Text = "41"
        Form9.Activate()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        Form9.Show()
        Form9.TextBox2.Text = "42"
        Form9.Activate()
    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Form9.Show()
        Form9.TextBox2.Text = "43"
        Form9.Activate()
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Form9.Show()
        Form9.TextBox2.Text = "44"
        Form9.Activate()
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        Form9.Show()
        Form9.TextBox2.Text = "45"
        Form9.Activate()
    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        Form9.Show()
        Form9.TextBox2.Text = "46"
        Form9.Activate()
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        Form9.Show()
        Form9.TextBox2.Text = "47"
        Form9.Activate()
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        Form9.Show()
        Form9.TextBox2.Text = "48"
        Form9.Activate()
    End Sub

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        Form9.Show()
        Form9.TextBox2.Text = "49"
        Form9.Activate()
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Form9.Show()
        Form9.TextBox2.Text = "50"
        Form9.Activate()
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        Form9.Show()
        Form9.TextBox2.Text = "51"
        Form9.Activate()
    End Sub

    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Form9.Show()
        Form9.TextBox2.Text = "52"
        Form9.Activate()
    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        Form9.Show()
        Form9.TextBox2.Text = "53"
        Form9.Activate()
    End Sub

    Private Sub Button54_Click(sender As Object, e As EventArgs) Handles Button54.Click
        Form9.Show()
        Form9.TextBox2.Text = "54"
        Form9.Activate()
    End Sub

    Private Sub Button55_Click(sender As Object, e As EventArgs) Handles Button55.Click
        Form9.Show()
        Form9.TextBox2.Text = "55"
        Form9.Activate()
    End Sub

    Private Sub Button56_Click(sender As Object, e As EventArgs) Handles Button56.Click
        Form9.Show()
        Form9.TextBox2.Text = "56"
        Form9.Activate()
    End Sub

    Private Sub Button57_Click(sender As Object, e As EventArgs) Handles Button57.Click
        Form9.Show()
        Form9.TextBox2.Text = "57"
        Form9.Activate()
    End Sub

    ''' <summary>
    ''' Same sequence, passing "58". Each following handler up to Button69 differs only in the
    ''' number written to Form9.TextBox2.
    ''' </summary>
    Private Sub Button58_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "58"
        Form9.Activate()
    End Sub

    Private Sub Button59_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "59"
        Form9.Activate()
    End Sub

    Private Sub Button60_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "60"
        Form9.Activate()
    End Sub

    Private Sub Button61_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "61"
        Form9.Activate()
    End Sub

    Private Sub Button62_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "62"
        Form9.Activate()
    End Sub

    Private Sub Button63_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "63"
        Form9.Activate()
    End Sub

    Private Sub Button64_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "64"
        Form9.Activate()
    End Sub

    Private Sub Button65_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "65"
        Form9.Activate()
    End Sub

    Private Sub Button66_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "66"
        Form9.Activate()
    End Sub

    Private Sub Button67_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "67"
        Form9.Activate()
    End Sub

    Private Sub Button68_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "68"
        Form9.Activate()
    End Sub

    Private Sub Button69_Click(sender As Object, e As EventArgs)
        Form9.Show()
        Form9.TextBox2.Text = "69"
        Form9.Activate()
    End Sub

End Class
