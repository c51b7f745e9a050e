''' <summary>
''' Builds a category tree from the comma-separated rows of File7 and links it to Form1.ListBox7.
''' Rows with field 2 filled go to ListBox3, the others to ListBox5, and both are flattened into
''' ListBox1, filled ones first. Each TanpinBunrui entry becomes a top node, and each row is placed
''' under the node equal to its category field. A row is marked ▼ when Form1.ListBox2 holds a marked
''' item with the same name.
''' </summary>
Public Class Form23

    Private Sub Form23_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Activate()
        ListBox3.Items.Clear()
        ListBox5.Items.Clear()
        If My.Computer.FileSystem.FileExists(File7) Then
            Try
                FileOpen(12, File7, OpenMode.Input)
                While EOF(12) = False
                    Dim str As String = LineInput(12)
                    Dim csvS() As String = Split(str, ",")
                    ' A row needs at least 14 fields, or the load stops with a message. Example:
                    ' A,B,X and field 13 C give X,A,B,C, then A,B,C in ListBox1.
                    If Not csvS(2) = "" Then
                        ListBox3.Items.Add(csvS(2) & "," & csvS(0) & "," & csvS(1) & "," & csvS(13))
                    Else
                        ListBox5.Items.Add(csvS(2) & "," & csvS(0) & "," & csvS(1) & "," & csvS(13))
                    End If
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(12)
            End Try
        End If
        ListBox1.Items.Clear()
        For Each ItmStr As String In ListBox3.Items
            Dim ItmStrA() As String = Split(ItmStr, ",")
            ListBox1.Items.Add(ItmStrA(1) & "," & ItmStrA(2) & "," & ItmStrA(3))
        Next
        For Each ItmStr As String In ListBox5.Items
            Dim ItmStrA() As String = Split(ItmStr, ",")
            ListBox1.Items.Add(ItmStrA(1) & "," & ItmStrA(2) & "," & ItmStrA(3))
        Next
        Dim bun As String = ""
        For Each bun In TanpinBunrui
            TreeView1.Nodes.Add(bun)
        Next
        For Each tanpin In ListBox1.Items
            Dim tanpinA() As String = Split(tanpin, ",")
            Dim bun2 As String
            Dim count As Integer = 0
            ' count follows bun2's position in TanpinBunrui, which is also its top node's index.
            For Each bun2 In TanpinBunrui
                If tanpinA(2) = bun2 Then
                    Dim sankashi = 0
                    ' The marker check reads Form1.ListBox2, while a double-click selects in
                    ' Form1.ListBox7.
                    For Each itm As String In Form1.ListBox2.Items
                        Dim itmA() As String = Split(itm, ",")
                        If itm.Contains("▼") And itmA(0) = tanpinA(0) Then sankashi = 1
                    Next
                    ' Names containing HalfItemNameIni get HalfItemAddWord after the second field,
                    ' before any ▼.
                    If tanpinA(0).Contains(HalfItemNameIni) Then
                        If Not sankashi = 0 Then
                            TreeView1.Nodes.Item(count).Nodes.Add(tanpinA(0) & "," & tanpinA(1) & HalfItemAddWord & "▼")
                        Else
                            TreeView1.Nodes.Item(count).Nodes.Add(tanpinA(0) & "," & tanpinA(1) & HalfItemAddWord)
                        End If
                    Else
                        If Not sankashi = 0 Then
                            TreeView1.Nodes.Item(count).Nodes.Add(tanpinA(0) & "," & tanpinA(1) & "▼")
                        Else
                            TreeView1.Nodes.Item(count).Nodes.Add(tanpinA(0) & "," & tanpinA(1))
                        End If
                    End If
                End If
                count = count + 1
            Next
        Next
        TreeView1.SelectedNode = TreeView1.Nodes(0)
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' Clearing first lets re-selecting the current item still register as a change.
        Form1.ListBox7.SelectedItem = Nothing
        Form1.ListBox7.SelectedItem = TreeView1.SelectedNode.Text
    End Sub
End Class
