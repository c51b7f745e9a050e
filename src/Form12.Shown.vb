' Fills the form's twenty drop-downs, twenty trees and three list boxes from a comma-separated
' file each time the form is shown. Each file line is turned into a four-field list entry; entries
' whose seventh field is filled go to ListBox1, the rest to ListBox2, and ListBox3 joins both
' groups in that order. ListBox3 then drives everything else: its entries become "first
' field,second field" choices in ComboBox1 to ComboBox20, and leaves under the matching category
' in TreeView1 to TreeView20. The categories come from GenBunrui and the tree roots from GenName,
' so both must be set before the form is shown.
Partial Public Class Form12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every list on each run. All drop-downs, list boxes and trees are cleared first, so
    ''' showing the form again does not add duplicates. ComboBox29 is cleared just before its
    ''' categories are added.
    ''' </summary>
    Private Sub Form12_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' str is reused by the category loops; x holds the widest drop-down text in pixels.
        Dim str As String
        Dim x As Integer
        Try
            ComboBox1.Items.Clear()
            ComboBox2.Items.Clear()
            ComboBox3.Items.Clear()
            ComboBox4.Items.Clear()
            ComboBox5.Items.Clear()
            ComboBox6.Items.Clear()
            ComboBox7.Items.Clear()
            ComboBox8.Items.Clear()
            ComboBox9.Items.Clear()
            ComboBox10.Items.Clear()
            ComboBox11.Items.Clear()
            ComboBox12.Items.Clear()
            ComboBox13.Items.Clear()
            ComboBox14.Items.Clear()
            ComboBox15.Items.Clear()
            ComboBox16.Items.Clear()
            ComboBox17.Items.Clear()
            ComboBox18.Items.Clear()
            ComboBox19.Items.Clear()
            ComboBox20.Items.Clear()

            ListBox1.Items.Clear()
            ListBox2.Items.Clear()
            ListBox3.Items.Clear()

            ' The blank first item sits ahead of the records, so each drop-down has an empty
            ' choice to pick.
            ComboBox1.Items.Add("")
            ComboBox2.Items.Add("")
            ComboBox3.Items.Add("")
            ComboBox4.Items.Add("")
            ComboBox5.Items.Add("")
            ComboBox6.Items.Add("")
            ComboBox7.Items.Add("")
            ComboBox8.Items.Add("")
            ComboBox9.Items.Add("")
            ComboBox10.Items.Add("")
            ComboBox11.Items.Add("")
            ComboBox12.Items.Add("")
            ComboBox13.Items.Add("")
            ComboBox14.Items.Add("")
            ComboBox15.Items.Add("")
            ComboBox16.Items.Add("")
            ComboBox17.Items.Add("")
            ComboBox18.Items.Add("")
            ComboBox19.Items.Add("")
            ComboBox20.Items.Add("")

            ComboBox29.Items.Clear()
            For Each str In GenBunrui
                ComboBox29.Items.Add(str)
            Next

            Dim strSplit() As String

            ' Any read or split error is reported here and ends the method early, so the trees are
            ' never rebuilt on a bad file.
            Try
                ' When the file is missing, all three list boxes stay empty and the trees get only
                ' their root and category nodes.
                If My.Computer.FileSystem.FileExists(File) = True Then
                    ' File channel 1 is opened here, and both Finally blocks close that same
                    ' channel.
                    FileOpen(1, File, OpenMode.Input)
                    Do Until EOF(1)
                        ' StrBuff is not declared in this method and is overwritten with every
                        ' line read.
                        StrBuff = LineInput(1)
                        ' Each line needs at least 18 comma-separated fields, because index 17 is
                        ' read below; a shorter line raises an index error and stops the load.
                        strSplit = Split(StrBuff, ",")
                        ' The seventh field (index 6) alone decides which group a record joins.
                        If strSplit(6) <> "" Then
                            ' Entry layout is "field6,field0,field1,field17"; for example the line
                            ' "A,B,c,d,e,f,G,...,R" with R at index 17 gives "G,A,B,R".
                            ListBox1.Items.Add(strSplit(6) + "," + strSplit(0) + "," + strSplit(1) + "," + strSplit(17))
                        Else
                            ' Field 6 is empty here, so the entry starts with a comma, such as
                            ' ",A,B,R", which still splits into four parts later.
                            ListBox2.Items.Add(strSplit(6) + "," + strSplit(0) + "," + strSplit(1) + "," + strSplit(17))
                        End If
                    Loop
                End If

                ' ListBox3 lists all ListBox1 entries first and then all ListBox2 entries, each
                ' group in file order, and this is the order the drop-downs and trees receive.
                Dim strsitem As String = ""
                For Each strsitem In ListBox1.Items
                    ListBox3.Items.Add(strsitem)
                Next

                For Each strsitem In ListBox2.Items
                    ListBox3.Items.Add(strsitem)
                Next

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                ' Closes channel 1 whether the read worked or failed.
                FileClose(1)
            End Try

            ' The trees are cleared only after the file has loaded without error.
            TreeView1.Nodes.Clear()
            TreeView2.Nodes.Clear()
            TreeView3.Nodes.Clear()
            TreeView4.Nodes.Clear()
            TreeView5.Nodes.Clear()
            TreeView6.Nodes.Clear()
            TreeView7.Nodes.Clear()
            TreeView8.Nodes.Clear()
            TreeView9.Nodes.Clear()
            TreeView10.Nodes.Clear()
            TreeView11.Nodes.Clear()
            TreeView12.Nodes.Clear()
            TreeView13.Nodes.Clear()
            TreeView14.Nodes.Clear()
            TreeView15.Nodes.Clear()
            TreeView16.Nodes.Clear()
            TreeView17.Nodes.Clear()
            TreeView18.Nodes.Clear()
            TreeView19.Nodes.Clear()
            TreeView20.Nodes.Clear()

            ' Each tree gets one root, so Nodes(0) below is always that root.
            TreeView1.Nodes.Add(GenName)
            TreeView2.Nodes.Add(GenName)
            TreeView3.Nodes.Add(GenName)
            TreeView4.Nodes.Add(GenName)
            TreeView5.Nodes.Add(GenName)
            TreeView6.Nodes.Add(GenName)
            TreeView7.Nodes.Add(GenName)
            TreeView8.Nodes.Add(GenName)
            TreeView9.Nodes.Add(GenName)
            TreeView10.Nodes.Add(GenName)
            TreeView11.Nodes.Add(GenName)
            TreeView12.Nodes.Add(GenName)
            TreeView13.Nodes.Add(GenName)
            TreeView14.Nodes.Add(GenName)
            TreeView15.Nodes.Add(GenName)
            TreeView16.Nodes.Add(GenName)
            TreeView17.Nodes.Add(GenName)
            TreeView18.Nodes.Add(GenName)
            TreeView19.Nodes.Add(GenName)
            TreeView20.Nodes.Add(GenName)

            ' Categories are added in GenBunrui order, so child index n of the root matches
            ' position n in GenBunrui, which the placement loops rely on.
            For Each str In GenBunrui
                TreeView1.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView2.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView3.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView4.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView5.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView6.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView7.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView8.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView9.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView10.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView11.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView12.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView13.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView14.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView15.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView16.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView17.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView18.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView19.Nodes(0).Nodes.Add(str)
            Next

            For Each str In GenBunrui
                TreeView20.Nodes(0).Nodes.Add(str)
            Next

            ' Splitting "field6,field0,field1,field17" gives sp(1) and sp(2) as the file's first
            ' two fields; "G,A,B,R" becomes the choice "A,B".
            For Each strsitem As String In ListBox3.Items
                Dim sp() As String = Split(strsitem, ",")
                ' All twenty drop-downs receive the same items in the same order, so item indexes
                ' line up across them.
                ComboBox1.Items.Add(sp(1) + "," + sp(2))
                ComboBox2.Items.Add(sp(1) + "," + sp(2))
                ComboBox3.Items.Add(sp(1) + "," + sp(2))
                ComboBox4.Items.Add(sp(1) + "," + sp(2))
                ComboBox5.Items.Add(sp(1) + "," + sp(2))
                ComboBox6.Items.Add(sp(1) + "," + sp(2))
                ComboBox7.Items.Add(sp(1) + "," + sp(2))
                ComboBox8.Items.Add(sp(1) + "," + sp(2))
                ComboBox9.Items.Add(sp(1) + "," + sp(2))
                ComboBox10.Items.Add(sp(1) + "," + sp(2))
                ComboBox11.Items.Add(sp(1) + "," + sp(2))
                ComboBox12.Items.Add(sp(1) + "," + sp(2))
                ComboBox13.Items.Add(sp(1) + "," + sp(2))
                ComboBox14.Items.Add(sp(1) + "," + sp(2))
                ComboBox15.Items.Add(sp(1) + "," + sp(2))
                ComboBox16.Items.Add(sp(1) + "," + sp(2))
                ComboBox17.Items.Add(sp(1) + "," + sp(2))
                ComboBox18.Items.Add(sp(1) + "," + sp(2))
                ComboBox19.Items.Add(sp(1) + "," + sp(2))
                ComboBox20.Items.Add(sp(1) + "," + sp(2))
            Next

            ' Only ComboBox1 is measured, since every drop-down holds the same items.
            x = 0
            Dim stritem As String = ""
            For Each stritem In ComboBox1.Items
                ' MeasureText returns the pixel width of the text in the drop-down's font, and the
                ' loop keeps the largest.
                x = Math.Max(x, TextRenderer.MeasureText(stritem, ComboBox1.Font).Width)
            Next

            ' The 20 pixels of padding keep the longest item from touching the list edge; a
            ' longest item of 180 px gives 200.
            x = x + 20
            ' ComboBox1's current width is the reference for all twenty, and the width only grows;
            ' if it is already 250, a need of 200 leaves every drop-down unchanged.
            If ComboBox1.DropDownWidth < x Then
                ComboBox1.DropDownWidth = x
                ComboBox2.DropDownWidth = x
                ComboBox3.DropDownWidth = x
                ComboBox4.DropDownWidth = x
                ComboBox5.DropDownWidth = x
                ComboBox6.DropDownWidth = x
                ComboBox7.DropDownWidth = x
                ComboBox8.DropDownWidth = x
                ComboBox9.DropDownWidth = x
                ComboBox10.DropDownWidth = x
                ComboBox11.DropDownWidth = x
                ComboBox12.DropDownWidth = x
                ComboBox13.DropDownWidth = x
                ComboBox14.DropDownWidth = x
                ComboBox15.DropDownWidth = x
                ComboBox16.DropDownWidth = x
                ComboBox17.DropDownWidth = x
                ComboBox18.DropDownWidth = x
                ComboBox19.DropDownWidth = x
                ComboBox20.DropDownWidth = x
            End If

            ' Each entry is placed as a leaf under the category that matches its last part, the
            ' file's field 17.
            For Each strsitem As String In ListBox3.Items
                Dim sp() As String = Split(strsitem, ",")
                ' n counts positions in GenBunrui so it can index the matching child node of the
                ' root.
                Dim n As Integer = 0
                For Each Strtmp In GenBunrui
                    ' The match is an exact string comparison. If field 17 matches no category,
                    ' the record shows in no tree; if a category occurs twice in GenBunrui, the
                    ' record goes under both child nodes.
                    If sp(3) = Strtmp Then
                        TreeView1.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    ' n goes up on every category, matched or not, so it stays equal to the child
                    ' index.
                    n = n + 1
                Next

                ' n must be reset before each tree's loop, or it would point past the last
                ' category child.
                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView2.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView3.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView4.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView5.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView6.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView7.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView8.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView9.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView10.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView11.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView12.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView13.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView14.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView15.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView16.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView17.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView18.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView19.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next

                n = 0
                For Each Strtmp In GenBunrui
                    If sp(3) = Strtmp Then
                        TreeView20.Nodes(0).Nodes(n).Nodes.Add(sp(1) + "," + sp(2))
                    End If
                    n = n + 1
                Next
            Next
        Catch ex As Exception
            ' Any other error, such as an empty GenBunrui or GenName, is shown and ends the
            ' method, leaving the lists filled only up to that point.
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' Closes channel 1 again on every exit path out of the outer block.
            FileClose(1)
        End Try
    End Sub

End Class
