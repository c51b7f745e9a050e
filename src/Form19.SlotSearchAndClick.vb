' Each button handler here opens the shared Form21 and hands it a fixed slot number as text in its
' TextBox2, then brings that form to the front. Clicking an empty area of Form19 itself collapses
' and hides the twenty tree views TreeView1 to TreeView20. The handlers share no state of their
' own; the only link between them is Form21's default instance, so the number typed into its
' TextBox2 is whatever the most recently clicked button wrote. Each button handler follows the
' same order: show, then set text, then activate.
Partial Public Class Form19
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Buttons 39 to 53 pass their own number, so the text in TextBox2 matches the button name only
    ''' for this run of handlers.
    ''' </summary>
    Private Sub Button39_Click(sender As Object, e As EventArgs) Handles Button39.Click
        ' Show comes before the text is set, so Form21's Load handler (raised on its first Show)
        ' has already run and cannot overwrite the slot number afterwards; calling Show on a form
        ' already open just leaves it visible.
        Form21.Show()
        Form21.TextBox2.Text = "39"
        ' Activate gives Form21 focus even when it was already open behind Form19, where Show
        ' alone would leave it in the background.
        Form21.Activate()
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        Form21.Show()
        Form21.TextBox2.Text = "40"
        Form21.Activate()
    End Sub

    Private Sub Button41_Click(sender As Object, e As EventArgs) Handles Button41.Click
        Form21.Show()
        Form21.TextBox2.Text = "41"
        Form21.Activate()
    End Sub

    Private Sub Button42_Click(sender As Object, e As EventArgs) Handles Button42.Click
        Form21.Show()
        Form21.TextBox2.Text = "42"
        Form21.Activate()
    End Sub

    Private Sub Button43_Click(sender As Object, e As EventArgs) Handles Button43.Click
        Form21.Show()
        Form21.TextBox2.Text = "43"
        Form21.Activate()
    End Sub

    Private Sub Button44_Click(sender As Object, e As EventArgs) Handles Button44.Click
        Form21.Show()
        Form21.TextBox2.Text = "44"
        Form21.Activate()
    End Sub

    Private Sub Button45_Click(sender As Object, e As EventArgs) Handles Button45.Click
        Form21.Show()
        Form21.TextBox2.Text = "45"
        Form21.Activate()
    End Sub

    Private Sub Button46_Click(sender As Object, e As EventArgs) Handles Button46.Click
        Form21.Show()
        Form21.TextBox2.Text = "46"
        Form21.Activate()
    End Sub

    Private Sub Button47_Click(sender As Object, e As EventArgs) Handles Button47.Click
        Form21.Show()
        Form21.TextBox2.Text = "47"
        Form21.Activate()
    End Sub

    Private Sub Button48_Click(sender As Object, e As EventArgs) Handles Button48.Click
        Form21.Show()
        Form21.TextBox2.Text = "48"
        Form21.Activate()
    End Sub

    Private Sub Button49_Click(sender As Object, e As EventArgs) Handles Button49.Click
        Form21.Show()
        Form21.TextBox2.Text = "49"
        Form21.Activate()
    End Sub

    Private Sub Button50_Click(sender As Object, e As EventArgs) Handles Button50.Click
        Form21.Show()
        Form21.TextBox2.Text = "50"
        Form21.Activate()
    End Sub

    Private Sub Button51_Click(sender As Object, e As EventArgs) Handles Button51.Click
        Form21.Show()
        Form21.TextBox2.Text = "51"
        Form21.Activate()
    End Sub

    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        Form21.Show()
        Form21.TextBox2.Text = "52"
        Form21.Activate()
    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs) Handles Button53.Click
        Form21.Show()
        Form21.TextBox2.Text = "53"
        Form21.Activate()
    End Sub

    ''' <summary>
    ''' The slot number comes from the string literal, not the button's name: Button21, Button23,
    ''' Button25, Button27 and Button29 pass 54, 55, 56, 57 and 58 in that order, continuing the
    ''' sequence after Button53.
    ''' </summary>
    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Form21.Show()
        Form21.TextBox2.Text = "54"
        Form21.Activate()
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Form21.Show()
        Form21.TextBox2.Text = "55"
        Form21.Activate()
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Form21.Show()
        Form21.TextBox2.Text = "56"
        Form21.Activate()
    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        Form21.Show()
        Form21.TextBox2.Text = "57"
        Form21.Activate()
    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Form21.Show()
        Form21.TextBox2.Text = "58"
        Form21.Activate()
    End Sub

    ''' <summary>
    ''' Handles clicks on the form's own surface only; clicks that land on a child control go to
    ''' that control, so clicking a button or visible tree does not hide the trees.
    ''' </summary>
    Private Sub Form19_Click(sender As Object, e As EventArgs) Handles Me.Click
        ' Collapsing before hiding means that when code elsewhere makes a tree visible again it
        ' starts with every node folded; the same collapse-then-hide pair repeats for each of
        ' TreeView1 to TreeView20.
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
        ' TreeView20 is the last one reset; a tree view added beyond it stays open after a form
        ' click until it gets its own pair of lines here.
        TreeView20.Visible = False
    End Sub
End Class
