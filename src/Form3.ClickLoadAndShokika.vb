' Clicking the form's own background collapses and hides all twenty tree views, each handled the
' same way in turn. Loading runs the Button5 click handler first and then Shokika, which hands
' this form to MenuHaigo_Shokika.
Partial Public Class Form3
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fires only for clicks on the form surface, not on its child controls. Collapsing before
    ''' hiding means a tree reappears folded when it is shown again.
    ''' </summary>
    Private Sub Form3_Click(sender As Object, e As EventArgs) Handles Me.Click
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
    ''' 開いたときはリセット (Button5) の状態にし (分類・原材料欄・製造者)、分野ツリーも作ります。
    ''' </summary>
    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The handler is called directly with the load's sender and e, so it must not rely on
        ' sender being Button5.
        Button5_Click(sender, e)
        Shokika()
    End Sub

    ''' <summary>
    ''' 原材料欄 (ComboBox1～15, 15_1～15_5) と分野ツリー (TreeView1～20) を作り直します。入力中の名前は残します。
    ''' </summary>
    Sub Shokika()
        ' Passes this form instance, so the shared routine acts on this form's controls.
        MenuHaigo_Shokika(Me)
    End Sub
End Class
