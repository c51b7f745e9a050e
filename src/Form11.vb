''' <summary>
''' Builds a category tree from comma-separated rows and links it to Form1.ListBox2. On load, rows
''' from File and File6 are sorted into ListBox3 (key column filled) or ListBox5 (key empty), then
''' flattened into ListBox1, with filled-key rows first. One top node is made per GenBunrui entry,
''' and each row becomes a child of the node whose name equals its category field. Double-clicking a
''' node selects the item with the same text in Form1.ListBox2.
''' </summary>
Public Class Form11

    Private Sub Form11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Activate()
        ListBox3.Items.Clear()
        ListBox5.Items.Clear()
        If My.Computer.FileSystem.FileExists(File) Then
            Try
                FileOpen(1, File, OpenMode.Input)
                While EOF(1) = False
                    Dim str As String = LineInput(1)
                    Dim csvS() As String = Split(str, ",")
                    ' A row needs at least 18 fields; a shorter one throws, shows the message and
                    ' ends the load before the tree is built. Example: field 0 A, field 1 B, field
                    ' 6 X and field 17 C give X,A,B,C.
                    If Not csvS(6) = "" Then
                        ListBox3.Items.Add(csvS(6) & "," & csvS(0) & "," & csvS(1) & "," & csvS(17))
                    Else
                        ListBox5.Items.Add(csvS(6) & "," & csvS(0) & "," & csvS(1) & "," & csvS(17))
                    End If
                End While
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(1)
            End Try
        End If
        If My.Computer.FileSystem.FileExists(File6) Then
            Try
                ' File6 rows keep the key in field 2 and the category in field 13.
                FileOpen(12, File6, OpenMode.Input)
                While EOF(12) = False
                    Dim str As String = LineInput(12)
                    Dim csvS() As String = Split(str, ",")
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
        ' Dropping the key leaves name, second field and category, so X,A,B,C becomes A,B,C.
        For Each ItmStr As String In ListBox3.Items
            Dim ItmStrA() As String = Split(ItmStr, ",")
            ListBox1.Items.Add(ItmStrA(1) & "," & ItmStrA(2) & "," & ItmStrA(3))
        Next
        For Each ItmStr As String In ListBox5.Items
            Dim ItmStrA() As String = Split(ItmStr, ",")
            ListBox1.Items.Add(ItmStrA(1) & "," & ItmStrA(2) & "," & ItmStrA(3))
        Next
        Dim bun As String = ""
        For Each bun In GenBunrui
            TreeView1.Nodes.Add(bun)
        Next

        For Each data As String In ListBox1.Items
            Dim dataA() As String = Split(data, ",")
            Dim bun2 As String
            Dim count As Integer = 0
            ' count is bun2's index in GenBunrui, matching its top node's index because the nodes
            ' were added in the same order; a row whose category is not listed gets no node.
            For Each bun2 In GenBunrui
                If dataA(2) = bun2 Then
                    Dim sankashi = 0
                    For Each itm As String In Form1.ListBox2.Items
                        Dim itmA() As String = Split(itm, ",")
                        ' Only the first comma field of each Form1.ListBox2 item is compared.
                        If itm.Contains("▼") And itmA(0) = dataA(0) Then sankashi = 1
                    Next
                    If dataA(0).Contains(JikaGenNameIni) Then
                        If Not sankashi = 0 Then
                            TreeView1.Nodes.Item(count).Nodes.Add(dataA(0) & "," & dataA(1) & JikaAddWord & "▼")
                        Else
                            TreeView1.Nodes.Item(count).Nodes.Add(dataA(0) & "," & dataA(1) & JikaAddWord)
                        End If
                    Else
                        If Not sankashi = 0 Then
                            TreeView1.Nodes.Item(count).Nodes.Add(dataA(0) & "," & dataA(1) & "▼")
                        Else
                            TreeView1.Nodes.Item(count).Nodes.Add(dataA(0) & "," & dataA(1))
                        End If
                    End If
                End If
                count = count + 1
            Next
        Next

        TreeView1.SelectedNode = TreeView1.Nodes(0)
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        ' Clearing first makes the next assignment a change even if that item was already
        ' selected.
        Form1.ListBox2.SelectedItem = Nothing
        Form1.ListBox2.SelectedItem = TreeView1.SelectedNode.Text
    End Sub
End Class
