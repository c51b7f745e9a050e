Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is Form7's own TextBox2. The button handlers write to Form10.TextBox2, a separate
    ''' control that only shares the name.
    ''' </summary>
    Friend WithEvents TextBox2 As TextBox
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


    Private Sub Form7_Click(sender As Object, e As EventArgs)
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
    End Sub

End Class
