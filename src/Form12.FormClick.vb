Partial Public Class Form12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides every tree picker, so one click on the form closes any picker that is open. The
    ''' form's Click fires only for clicks on the form's own surface, not on its child controls. All
    ''' twenty TreeView fields must already be set, or the first Nothing one throws
    ''' NullReferenceException.
    ''' </summary>
    Private Sub Form12_Click(sender As Object, e As EventArgs) Handles Me.Click
        ' Collapsing before hiding resets the picker, so when it is shown again only its top-level
        ' nodes appear. Both calls are repeated for each picker, and the order of pickers does not
        ' matter.
        TreeView1.CollapseAll() : TreeView1.Visible = False
        TreeView2.CollapseAll() : TreeView2.Visible = False
        TreeView3.CollapseAll() : TreeView3.Visible = False
        TreeView4.CollapseAll() : TreeView4.Visible = False
        TreeView5.CollapseAll() : TreeView5.Visible = False
        TreeView6.CollapseAll() : TreeView6.Visible = False
        TreeView7.CollapseAll() : TreeView7.Visible = False
        TreeView8.CollapseAll() : TreeView8.Visible = False
        TreeView9.CollapseAll() : TreeView9.Visible = False
        TreeView10.CollapseAll() : TreeView10.Visible = False
        TreeView11.CollapseAll() : TreeView11.Visible = False
        TreeView12.CollapseAll() : TreeView12.Visible = False
        TreeView13.CollapseAll() : TreeView13.Visible = False
        TreeView14.CollapseAll() : TreeView14.Visible = False
        TreeView15.CollapseAll() : TreeView15.Visible = False
        TreeView16.CollapseAll() : TreeView16.Visible = False
        TreeView17.CollapseAll() : TreeView17.Visible = False
        TreeView18.CollapseAll() : TreeView18.Visible = False
        TreeView19.CollapseAll() : TreeView19.Visible = False
        TreeView20.CollapseAll() : TreeView20.Visible = False

    End Sub
End Class
