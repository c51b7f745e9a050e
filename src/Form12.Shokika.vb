' Rebuilds the form's twenty combo boxes, three list boxes and twenty tree views from the
' comma-separated records in the file named by File. The text typed or selected in each combo is
' saved first, the lists are cleared and refilled from the file, and that text is then written
' back. Each record is first reduced to a four-field string in ListBox1 or ListBox2, and both
' lists are merged into ListBox3. ListBox3 is the single source for the combo items and for the
' leaf nodes placed under the GenBunrui category nodes of every tree. Any exception shows its
' message in a box and ends the routine, leaving the controls as far as they had been rebuilt.
Partial Public Class Form12
    Inherits System.Windows.Forms.Form

    Sub Shokika()

        Try
            ' Twenty holders for the combo texts, paired by number with ComboBox1 to ComboBox20.
            ' They are filled before Items.Clear, since clearing the items can drop the current
            ' selection and its text.
            Dim tmp1 = ""
            Dim tmp2 = ""
            Dim tmp3 = ""
            Dim tmp4 = ""

            Dim tmp5 = ""
            Dim tmp6 = ""
            Dim tmp7 = ""
            Dim tmp8 = ""

            Dim tmp9 = ""
            Dim tmp10 = ""

            Dim tmp11 = ""
            Dim tmp12 = ""


            Dim tmp13 = ""
            Dim tmp14 = ""

            Dim tmp15 = ""
            Dim tmp16 = ""

            Dim tmp17 = ""
            Dim tmp18 = ""

            Dim tmp19 = ""

            Dim tmp20 = ""

            tmp1 = ComboBox1.Text
            tmp2 = ComboBox2.Text
            tmp3 = ComboBox3.Text
            tmp4 = ComboBox4.Text

            tmp5 = ComboBox5.Text
            tmp6 = ComboBox6.Text
            tmp7 = ComboBox7.Text
            tmp8 = ComboBox8.Text

            tmp9 = ComboBox9.Text
            tmp10 = ComboBox10.Text

            tmp11 = ComboBox11.Text
            tmp12 = ComboBox12.Text

            tmp13 = ComboBox13.Text
            tmp14 = ComboBox14.Text

            tmp15 = ComboBox15.Text
            tmp16 = ComboBox16.Text

            tmp17 = ComboBox17.Text
            tmp18 = ComboBox18.Text

            tmp19 = ComboBox19.Text
            tmp20 = ComboBox20.Text


            ' The three list boxes are cleared too, so running this routine again replaces the
            ' earlier entries instead of appending to them.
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
            ' Every combo gets a blank first item, so a blank choice stays available ahead of the
            ' record entries added later.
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

            Try

                ' When the file is absent, no record is read. The list boxes stay empty, the
                ' combos hold only the blank item, and the trees get just their root and category
                ' nodes.
                If My.Computer.FileSystem.FileExists(File) Then

                    ' Number 1 is the file handle used by EOF, LineInput and both Finally blocks.
                    ' This routine needs that number to be free when it starts.
                    FileOpen(1, File, OpenMode.Input)

                    Do Until EOF(1)

                        StrBuff = LineInput(1)

                        ' A line is split on every comma, with no quoting. It must yield at least
                        ' 18 fields, because index 17 is read. A shorter line raises an index
                        ' error, which the Catch below turns into a message box, and the routine
                        ' ends with the combos holding only their blank item.
                        Dim result As String() = Split(StrBuff, ",")

                        ' Each record is rewritten as "field6,field0,field1,field17". Records with
                        ' a non-empty field 6 go to ListBox1 and the rest to ListBox2. For
                        ' example, the fields A,B,…,X in slot 6,…,Q in slot 17 become "X,A,B,Q" in
                        ' ListBox1.
                        If result(6) <> "" Then
                            ListBox1.Items.Add(result(6) + "," + result(0) + "," + result(1) + "," + CStr(result(17)))

                        Else
                            ' Here field 6 is empty, so the stored string starts with a comma, as
                            ' in ",A,B,Q". The later split still puts A, B and Q at indexes 1, 2
                            ' and 3.
                            ListBox2.Items.Add(result(6) + "," + result(0) + "," + result(1) + "," + CStr(result(17)))
                        End If

                    Loop

                End If

                ' Because ListBox1 is copied first, ListBox3 orders every record with a non-empty
                ' field 6 ahead of those without one. That order carries into the combo items and
                ' the tree leaves.
                Dim tmp = ""

                For Each tmp In ListBox1.Items
                    ListBox3.Items.Add(tmp)
                Next

                For Each tmp In ListBox2.Items
                    ListBox3.Items.Add(tmp)
                Next

            Catch ex As Exception
                ' This handler ends the whole routine, so the tree and combo rebuilding below is
                ' skipped. The outer Finally still runs after this inner one.
                MsgBox(ex.Message)
                Exit Sub
            Finally

                ' Runs on success, on the early exit and after an exception, so handle 1 is
                ' released before the trees are touched.
                FileClose(1)

            End Try

            ' Each tree is emptied and given a single root node from GenName. The category nodes
            ' are then added under that root, one per GenBunrui entry, in enumeration order.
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

            ' The position of each child node equals the position of its category in GenBunrui.
            ' The leaf placement below finds a category's node by that same position.
            For Each tmp As String In GenBunrui
                TreeView1.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView2.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView3.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView4.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView5.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView6.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView7.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView8.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView9.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView10.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView11.Nodes(0).Nodes.Add(tmp)
            Next


            For Each tmp As String In GenBunrui
                TreeView12.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView13.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView14.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView15.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView16.Nodes(0).Nodes.Add(tmp)
            Next


            For Each tmp As String In GenBunrui
                TreeView17.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView18.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView19.Nodes(0).Nodes.Add(tmp)
            Next

            For Each tmp As String In GenBunrui
                TreeView20.Nodes(0).Nodes.Add(tmp)
            Next


            ' Each ListBox3 entry splits back into four parts: index 1 and 2 are the original
            ' fields 0 and 1, and index 3 is field 17. All twenty combos receive the same
            ' "field0,field1" text, in ListBox3 order.
            For Each objInstance As Object In ListBox3.Items

                Dim result As String() = Split(objInstance, ",")

                ComboBox1.Items.Add(result(1) + "," + result(2))
                ComboBox2.Items.Add(result(1) + "," + result(2))
                ComboBox3.Items.Add(result(1) + "," + result(2))
                ComboBox4.Items.Add(result(1) + "," + result(2))
                ComboBox5.Items.Add(result(1) + "," + result(2))
                ComboBox6.Items.Add(result(1) + "," + result(2))
                ComboBox7.Items.Add(result(1) + "," + result(2))
                ComboBox8.Items.Add(result(1) + "," + result(2))
                ComboBox9.Items.Add(result(1) + "," + result(2))
                ComboBox10.Items.Add(result(1) + "," + result(2))
                ComboBox11.Items.Add(result(1) + "," + result(2))
                ComboBox12.Items.Add(result(1) + "," + result(2))
                ComboBox13.Items.Add(result(1) + "," + result(2))
                ComboBox14.Items.Add(result(1) + "," + result(2))
                ComboBox15.Items.Add(result(1) + "," + result(2))
                ComboBox16.Items.Add(result(1) + "," + result(2))
                ComboBox17.Items.Add(result(1) + "," + result(2))
                ComboBox18.Items.Add(result(1) + "," + result(2))
                ComboBox19.Items.Add(result(1) + "," + result(2))
                ComboBox20.Items.Add(result(1) + "," + result(2))

            Next

            ' The saved texts are written back after the items exist, so a text that matches a
            ' rebuilt item can line up with it again.
            ComboBox1.Text = tmp1
            ComboBox2.Text = tmp2
            ComboBox3.Text = tmp3
            ComboBox4.Text = tmp4

            ComboBox5.Text = tmp5
            ComboBox6.Text = tmp6
            ComboBox7.Text = tmp7
            ComboBox8.Text = tmp8

            ComboBox9.Text = tmp9
            ComboBox10.Text = tmp10

            ComboBox11.Text = tmp11
            ComboBox12.Text = tmp12

            ComboBox13.Text = tmp13
            ComboBox14.Text = tmp14

            ComboBox15.Text = tmp15
            ComboBox16.Text = tmp16

            ComboBox17.Text = tmp17
            ComboBox18.Text = tmp18

            ComboBox19.Text = tmp19

            ComboBox20.Text = tmp20


            ' The dropdown width is measured only from ComboBox1's items. That covers all twenty
            ' combos, because each holds the same list.
            Dim MaxWidth As Integer = 0
            For Each item As String In ComboBox1.Items
                MaxWidth = Math.Max(MaxWidth, TextRenderer.MeasureText(item, ComboBox1.Font).Width)
            Next

            ' Twenty pixels are added to the widest item's text width. For example, a widest item
            ' measuring 180 px gives 200.
            MaxWidth += 20


            ' The widths only grow, and only when ComboBox1's own dropdown is narrower. If
            ' ComboBox1 is 150 px wide and the result is 200, all twenty are set to 200. If
            ' ComboBox1 is already 250, none of them change.
            If ComboBox1.DropDownWidth < MaxWidth Then
                ComboBox1.DropDownWidth = MaxWidth

                ComboBox2.DropDownWidth = MaxWidth
                ComboBox3.DropDownWidth = MaxWidth
                ComboBox4.DropDownWidth = MaxWidth

                ComboBox5.DropDownWidth = MaxWidth
                ComboBox6.DropDownWidth = MaxWidth
                ComboBox7.DropDownWidth = MaxWidth
                ComboBox8.DropDownWidth = MaxWidth

                ComboBox9.DropDownWidth = MaxWidth
                ComboBox10.DropDownWidth = MaxWidth

                ComboBox11.DropDownWidth = MaxWidth
                ComboBox12.DropDownWidth = MaxWidth

                ComboBox13.DropDownWidth = MaxWidth
                ComboBox14.DropDownWidth = MaxWidth


                ComboBox15.DropDownWidth = MaxWidth
                ComboBox16.DropDownWidth = MaxWidth


                ComboBox17.DropDownWidth = MaxWidth
                ComboBox18.DropDownWidth = MaxWidth

                ComboBox19.DropDownWidth = MaxWidth

                ComboBox20.DropDownWidth = MaxWidth

            End If

            ' Each entry becomes a leaf under the category whose GenBunrui text equals its field
            ' 17, in every tree. An entry whose field 17 matches no category appears in the combos
            ' but in no tree.
            For Each objInstance As Object In ListBox3.Items
                Dim strings As String() = Split(objInstance, ",")
                ' i counts the position within GenBunrui, so Nodes(0).Nodes(i) is the category
                ' node built for the item being compared. i is reset to 0 before each tree's pass.
                Dim i = 0

                For Each item As String In GenBunrui

                    ' The comparison uses string equality. When GenBunrui holds the same text
                    ' twice, the entry is added under each matching category node.
                    If strings(3) = item Then

                        ' The leaf text is "field0,field1", the same text as the entry's combo
                        ' item.
                        TreeView1.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    ' i advances whether or not the category matched, which keeps it in step with
                    ' the child node index.
                    i += 1
                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView2.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next


                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView3.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next


                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView4.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next


                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView5.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next


                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView6.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next


                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView7.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView8.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView9.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView10.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView11.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView12.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView13.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If
                    i += 1
                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView14.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If

                    i += 1

                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView15.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If

                    i += 1

                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView16.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If

                    i += 1

                Next


                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView17.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If

                    i += 1

                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView18.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If

                    i += 1

                Next

                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView19.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If

                    i += 1

                Next


                ' The passes for trees 2 to 20 repeat the first pass exactly. Each tree therefore
                ' ends with identical leaves under identical categories.
                i = 0

                For Each item As String In GenBunrui

                    If strings(3) = item Then

                        TreeView20.Nodes(0).Nodes(i).Nodes.Add(strings(1) + "," + strings(2))

                    End If

                    i += 1

                Next

            Next

            ' Leaving here still runs the outer Finally, which calls FileClose(1) a second time
            ' after the inner Finally has already closed it.
            Exit Sub

        Catch ex As Exception
            ' Reached by exceptions from the tree or combo steps, such as an entry with fewer than
            ' four parts. The controls stay as far as they had been rebuilt.
            MsgBox(ex.Message)
            Exit Sub
        Finally
            FileClose(1)

        End Try

    End Sub

End Class
