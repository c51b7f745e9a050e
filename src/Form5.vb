''' <summary>
''' メニューの分野。File2 のメニューを ItemBunrui の分野ごとの木に並べます (Form23 の単品料理と同じ)。木の項目は
''' 主画面のメニュー一覧 (ListBox1) の項目そのまま (▼ も) なので、ダブルクリックでそのメニューを選べます。
''' </summary>
Public Class Form5

    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' メニュー ID ごとの分野 (File2 の欄 13)
            Dim Bunrui As New Dictionary(Of String, String)
            For Each Gyou As String In Gyou_Yomu(File2)
                ' A later line with the same ID overwrites an earlier one. A line with fewer than
                ' 14 fields throws and stops loading.
                Bunrui(Split(Gyou, ",")(0)) = Split(Gyou, ",")(13)
            Next
            ' 分野が ItemBunrui にないメニューは木に入りません。
            For Each bun As String In ItemBunrui
                Dim Eda As TreeNode = TreeView1.Nodes.Add(bun)
                For Each itm As String In Form1.ListBox1.Items
                    ' Items match on the text before their first comma, and each node keeps the
                    ' full list text.
                    If Bunrui.ContainsKey(Split(itm, ",")(0)) AndAlso Bunrui(Split(itm, ",")(0)) = bun Then Eda.Nodes.Add(itm)
                Next
            Next
            ' Throws when ItemBunrui is empty.
            TreeView1.SelectedNode = TreeView1.Nodes(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' Clearing first means the next line changes the selection even if that item was already
        ' selected.
        Form1.ListBox1.SelectedItem = Nothing
        Form1.ListBox1.SelectedItem = e.Node.Text
    End Sub
End Class
