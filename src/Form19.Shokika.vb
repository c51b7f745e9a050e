' Refreshes the form's selection controls from two comma-separated data files, File and File6.
' Each line of either file becomes a four-field entry "key,first,second,category". These entries
' are ordered and merged in nine staging list boxes. The merged entries then fill twenty combo
' boxes with "first,second" choices and twenty tree views. Every tree has two roots, GenName for
' File entries and JikaGenName for File6 entries, and each root has one child per GenBunrui
' category. GenBunrui, GenName, JikaGenName, JikaGenNameIni and JikaAddWord are read at call time,
' so they must hold their values before Shokika runs.
Partial Public Class Form19
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds everything on each call rather than appending, because each list box, combo box and
    ''' tree is cleared before it is refilled. It takes no arguments and returns nothing. Its
    ''' effects are on the controls and on VB file numbers 2 and 22, which it opens and closes.
    ''' </summary>
    Sub Shokika()
        ' The outermost handler catches whatever escapes the inner ones, such as a failure in the
        ' existence checks, and only reports it. The controls stay as they were at that moment.
        Try

            ' Only the existence of File7 is checked here. When it is missing, no list or tree is
            ' touched and only the message below is shown. The register form Form18 (built on
            ' this form) is used before the first dish exists, so it fills its lists anyway.
            If My.Computer.FileSystem.FileExists(File7) = True Or TypeOf Me Is Form18 Then

                ' This handler wraps the whole rebuild. Its Finally runs on every exit, including
                ' the Exit Sub in its own Catch and the one in the nested handler below.
                Try
                    ' These twenty holders keep the text each combo box shows before the rebuild.
                    ' They are written back after the item lists are refilled, so a refresh does
                    ' not lose what each box displayed.
                    Dim Meisyou1Prev As String = ""
                    Dim Meisyou2Prev As String = ""
                    Dim Meisyou3Prev As String = ""
                    Dim Meisyou4Prev As String = ""
                    Dim Meisyou5Prev As String = ""
                    Dim Meisyou6Prev As String = ""
                    Dim Meisyou7Prev As String = ""
                    Dim Meisyou8Prev As String = ""
                    Dim Meisyou9Prev As String = ""
                    Dim Meisyou10Prev As String = ""
                    Dim Meisyou11Prev As String = ""
                    Dim Meisyou12Prev As String = ""
                    Dim Meisyou13Prev As String = ""
                    Dim Meisyou14Prev As String = ""
                    Dim Meisyou15Prev As String = ""
                    Dim Meisyou16Prev As String = ""
                    Dim Meisyou17Prev As String = ""
                    Dim Meisyou18Prev As String = ""
                    Dim Meisyou19Prev As String = ""
                    Dim Meisyou20Prev As String = ""

                    ' The text is captured before the Items.Clear calls below, so the value the
                    ' user saw is kept whatever clearing the items does to it.
                    Meisyou1Prev = ComboBox1.Text
                    Meisyou2Prev = ComboBox2.Text
                    Meisyou3Prev = ComboBox3.Text
                    Meisyou4Prev = ComboBox4.Text
                    Meisyou5Prev = ComboBox5.Text
                    Meisyou6Prev = ComboBox6.Text
                    Meisyou7Prev = ComboBox7.Text
                    Meisyou8Prev = ComboBox8.Text
                    Meisyou9Prev = ComboBox9.Text
                    Meisyou10Prev = ComboBox10.Text
                    Meisyou11Prev = ComboBox11.Text
                    Meisyou12Prev = ComboBox12.Text
                    Meisyou13Prev = ComboBox13.Text
                    Meisyou14Prev = ComboBox14.Text
                    Meisyou15Prev = ComboBox15.Text
                    Meisyou16Prev = ComboBox16.Text
                    Meisyou17Prev = ComboBox17.Text
                    Meisyou18Prev = ComboBox18.Text
                    Meisyou19Prev = ComboBox19.Text
                    Meisyou20Prev = ComboBox20.Text

                    ' Dropping the old items here stops entries from an earlier call from piling
                    ' up. The lists are rebuilt only from the files read below.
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

                    ' There are nine staging boxes. Boxes 1 and 2 take entries from both files,
                    ' split by whether the key field is filled. Boxes 4 and 5 do the same for File
                    ' alone, and 7 and 8 for File6 alone. Boxes 3, 6 and 9 receive the merge of
                    ' each pair. Every step below only appends, so all nine must start empty.
                    ListBox1.Items.Clear()
                    ListBox2.Items.Clear()
                    ListBox3.Items.Clear()
                    ListBox4.Items.Clear()
                    ListBox5.Items.Clear()
                    ListBox6.Items.Clear()
                    ListBox7.Items.Clear()
                    ListBox8.Items.Clear()
                    ListBox9.Items.Clear()

                    ' A blank first item in every box lets the user choose no entry. It sits at
                    ' index 0, ahead of all file entries.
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

                    ' ArrayDT receives one split line of File and ArrayWork one split line of
                    ' File6. Both are indexed by column position.
                    Dim ArrayDT As String()
                    Dim ArrayWork As String()


                    ' This handler covers only the file reading and merging. On failure it stops
                    ' the method before any tree is touched.
                    Try

                        ' File is optional. When it is absent, nothing from it is added, and only
                        ' File6 entries reach the lists and the JikaGenName branch.
                        If My.Computer.FileSystem.FileExists(File) = True Then
                            ' File number 2 is held for File while it is read. The Finally of this
                            ' handler closes it even when a line fails.
                            FileOpen(2, File, OpenMode.Input)

                            ' Reading stops at end of file, so an empty File adds nothing. A blank
                            ' line has no column 6 and throws at the check below.
                            Do Until EOF(2)

                                ' Each line is split on every comma, so no field can contain a
                                ' comma. A line with fewer than 18 fields throws at ArrayDT(17),
                                ' which jumps to the Catch and ends the refresh.
                                IngStrBuff = LineInput(2)
                                ArrayDT = Split(IngStrBuff, ",")

                                ' Column 6 picks the staging pair. A filled value sends the entry
                                ' to ListBox1 and ListBox4, an empty one to ListBox2 and ListBox5.
                                ' The pairs are merged filled-first later, so keyed entries come
                                ' before unkeyed ones in the combos and trees, and each group
                                ' keeps file order.
                                If ArrayDT(6) <> "" Then

                                    ' Entries are rebuilt as "col6,col0,col1,col17", so later code
                                    ' reads indices 1 and 2 as the displayed pair and index 3 as
                                    ' the category. For example, columns 0, 1, 6 and 17 holding
                                    ' "A1", "B", "K" and "C" give "K,A1,B,C".
                                    ListBox1.Items.Add(ArrayDT(6) & "," & ArrayDT(0) & "," & ArrayDT(1) & "," & ArrayDT(17))
                                    ListBox4.Items.Add(ArrayDT(6) & "," & ArrayDT(0) & "," & ArrayDT(1) & "," & ArrayDT(17))

                                Else
                                    ' With column 6 empty the entry starts with a comma, as in
                                    ' ",A1,B,C". Splitting it again still yields four fields, so
                                    ' indices 1 to 3 keep their meaning.
                                    ListBox2.Items.Add(ArrayDT(6) & "," & ArrayDT(0) & "," & ArrayDT(1) & "," & ArrayDT(17))
                                    ListBox5.Items.Add(ArrayDT(6) & "," & ArrayDT(0) & "," & ArrayDT(1) & "," & ArrayDT(17))
                                End If

                            Loop

                        End If

                        ' File6 is read the same way but with a different layout. Its key is
                        ' column 2 and its category is column 13, so each line needs at least 14
                        ' fields.
                        If My.Computer.FileSystem.FileExists(File6) = True Then


                            ' File number 22 keeps File6 apart from File's number 2. The Finally
                            ' below closes both.
                            FileOpen(22, File6, OpenMode.Input)

                            Do Until EOF(22)

                                ' StrBuff here is the form-level buffer. The For Each loops
                                ' further down declare their own StrBuff, which hides it inside
                                ' those loops.
                                StrBuff = LineInput(22)
                                ArrayWork = Split(StrBuff, ",")

                                ' A filled column 2 sends the entry to ListBox1 and ListBox7, an
                                ' empty one to ListBox2 and ListBox8. ListBox1 and ListBox2
                                ' therefore mix both files, with File's lines ahead of File6's in
                                ' each.
                                If ArrayWork(2) <> "" Then

                                    ' The shape "col2,col0,col1,col13" matches the File entries,
                                    ' so the combo and tree code below handles both files with the
                                    ' same indices.
                                    ListBox1.Items.Add(ArrayWork(2) & "," & ArrayWork(0) & "," & ArrayWork(1) & "," & ArrayWork(13))
                                    ListBox7.Items.Add(ArrayWork(2) & "," & ArrayWork(0) & "," & ArrayWork(1) & "," & ArrayWork(13))

                                Else
                                    ListBox2.Items.Add(ArrayWork(2) & "," & ArrayWork(0) & "," & ArrayWork(1) & "," & ArrayWork(13))
                                    ListBox8.Items.Add(ArrayWork(2) & "," & ArrayWork(0) & "," & ArrayWork(1) & "," & ArrayWork(13))
                                End If

                            Loop

                        End If


                        ' ListBox3 receives ListBox1 and then ListBox2. It holds every entry from
                        ' both files, keyed ones first, and it is the only source for the combo
                        ' boxes.
                        Dim List As String = ""

                        For Each List In ListBox1.Items
                            ListBox3.Items.Add(List)
                        Next


                        For Each List In ListBox2.Items
                            ListBox3.Items.Add(List)
                        Next

                        ' ListBox6 merges only File's entries, ListBox4 then ListBox5, and it
                        ' feeds the GenName branch of each tree.
                        Dim List2 As String = ""

                        For Each List2 In ListBox4.Items
                            ListBox6.Items.Add(List2)
                        Next

                        For Each List2 In ListBox5.Items
                            ListBox6.Items.Add(List2)
                        Next

                        ' ListBox9 merges only File6's entries, ListBox7 then ListBox8, and it
                        ' feeds the JikaGenName branch.
                        Dim List3 As String = ""

                        For Each List3 In ListBox7.Items
                            ListBox9.Items.Add(List3)
                        Next

                        For Each List3 In ListBox8.Items
                            ListBox9.Items.Add(List3)
                        Next

                    Catch ex As Exception
                        ' A read or split failure ends the whole method here. The trees are
                        ' neither cleared nor rebuilt, the combo boxes hold only their blank item,
                        ' and the captured texts are not written back.
                        MsgBox(ex.Message)
                        Exit Sub
                    Finally
                        ' Both file numbers are closed on every path out of the reading step, so a
                        ' later call can open them again.
                        FileClose(2)
                        FileClose(22)
                    End Try

                    ' Trees are cleared only after both files were read without error, so a failed
                    ' read leaves the previous trees in place.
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

                    Dim HinmokuArray As String

                    ' Every tree gets the same two roots in a fixed order: index 0 is GenName and
                    ' index 1 is JikaGenName. The placement loops address the roots by these
                    ' positions, so the order of these two blocks must not change.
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

                    TreeView1.Nodes.Add(JikaGenName)
                    TreeView2.Nodes.Add(JikaGenName)
                    TreeView3.Nodes.Add(JikaGenName)
                    TreeView4.Nodes.Add(JikaGenName)
                    TreeView5.Nodes.Add(JikaGenName)
                    TreeView6.Nodes.Add(JikaGenName)
                    TreeView7.Nodes.Add(JikaGenName)
                    TreeView8.Nodes.Add(JikaGenName)
                    TreeView9.Nodes.Add(JikaGenName)
                    TreeView10.Nodes.Add(JikaGenName)
                    TreeView11.Nodes.Add(JikaGenName)
                    TreeView12.Nodes.Add(JikaGenName)
                    TreeView13.Nodes.Add(JikaGenName)
                    TreeView14.Nodes.Add(JikaGenName)
                    TreeView15.Nodes.Add(JikaGenName)
                    TreeView16.Nodes.Add(JikaGenName)
                    TreeView17.Nodes.Add(JikaGenName)
                    TreeView18.Nodes.Add(JikaGenName)
                    TreeView19.Nodes.Add(JikaGenName)
                    TreeView20.Nodes.Add(JikaGenName)

                    ' Each GenName root gets one child per GenBunrui entry, in GenBunrui's own
                    ' order. The placement loops rely on that order to find a category's node by
                    ' its position. If GenBunrui is empty, the roots get no children and no entry
                    ' lands in any tree.
                    For Each HinmokuArray In GenBunrui
                        TreeView1.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView2.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView3.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView4.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView5.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView6.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView7.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView8.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView9.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView10.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView11.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView12.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView13.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView14.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView15.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView16.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView17.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView18.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView19.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView20.Nodes(0).Nodes.Add(HinmokuArray)
                    Next

                    ' The JikaGenName root at index 1 gets the same category children, so both
                    ' branches share one layout and one position scheme.
                    For Each HinmokuArray In GenBunrui
                        TreeView1.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView2.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView3.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView4.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView5.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView6.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView7.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView8.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView9.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView10.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView11.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView12.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView13.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView14.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView15.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView16.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView17.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView18.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView19.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    For Each HinmokuArray In GenBunrui
                        TreeView20.Nodes(1).Nodes.Add(HinmokuArray)
                    Next

                    ' The combo entries come from ListBox3, which holds both files. When the
                    ' second field contains JikaGenNameIni, JikaAddWord is appended to the third
                    ' field before display. For example, with "J" and "*" as those values,
                    ' "K,J01,B,C" shows as "J01,B*".
                    For Each StrBuff As String In ListBox3.Items
                        ' Split with limit -1 returns every field. Entries built above always have
                        ' exactly four fields, at indices 0 to 3.
                        Dim FileLineList As String() = Split(StrBuff, ",", -1, CompareMethod.Binary)
                        If FileLineList(1).Contains(JikaGenNameIni) = True Then
                            FileLineList(2) += JikaAddWord
                        End If

                        ' All twenty boxes receive the same "index1,index2" text. Every box
                        ' therefore offers the same choices in ListBox3 order after the blank
                        ' item.
                        ComboBox1.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox2.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox3.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox4.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox5.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox6.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox7.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox8.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox9.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox10.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox11.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox12.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox13.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox14.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox15.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox16.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox17.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox18.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox19.Items.Add(FileLineList(1) & "," & FileLineList(2))
                        ComboBox20.Items.Add(FileLineList(1) & "," & FileLineList(2))

                    Next


                    ' Writing back the captured text keeps each box showing what it showed before
                    ' the refresh, even when that text is no longer among the rebuilt items.
                    ComboBox1.Text = Meisyou1Prev
                    ComboBox2.Text = Meisyou2Prev
                    ComboBox3.Text = Meisyou3Prev
                    ComboBox4.Text = Meisyou4Prev
                    ComboBox5.Text = Meisyou5Prev
                    ComboBox6.Text = Meisyou6Prev
                    ComboBox7.Text = Meisyou7Prev
                    ComboBox8.Text = Meisyou8Prev
                    ComboBox9.Text = Meisyou9Prev
                    ComboBox10.Text = Meisyou10Prev
                    ComboBox11.Text = Meisyou11Prev
                    ComboBox12.Text = Meisyou12Prev
                    ComboBox13.Text = Meisyou13Prev
                    ComboBox14.Text = Meisyou14Prev
                    ComboBox15.Text = Meisyou15Prev
                    ComboBox16.Text = Meisyou16Prev
                    ComboBox17.Text = Meisyou17Prev
                    ComboBox18.Text = Meisyou18Prev
                    ComboBox19.Text = Meisyou19Prev
                    ComboBox20.Text = Meisyou20Prev

                    ' This loop places File entries from ListBox6 into the GenName branch. For
                    ' each tree, a counter walks GenBunrui, and a category match adds the entry
                    ' under child number icount of root 0. For example, with GenBunrui ("C","D")
                    ' and index 3 equal to "D", the match comes at icount 1, giving
                    ' Nodes(0).Nodes(1). No JikaAddWord suffix is added on this branch.
                    For Each StrBuff As String In ListBox6.Items

                        Dim FileLineList As String() = Split(StrBuff, ",", -1, CompareMethod.Binary)
                        Dim Zen As String
                        Dim icount As Integer = 0
                        For Each Zen In GenBunrui
                            ' Matching is exact string equality. An entry whose category is in no
                            ' GenBunrui slot appears in no tree, though it still reaches the combo
                            ' boxes through ListBox3. If GenBunrui lists a category twice, the
                            ' entry is added under both children.
                            If FileLineList(3) = Zen Then
                                TreeView1.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            ' The counter rises on every pass, match or not, so it stays equal to
                            ' Zen's position in GenBunrui and thus to the child node index.
                            icount = icount + 1
                        Next
                        ' The counter is reset before each tree's walk. Without the reset, the
                        ' next tree would index past its last category child and throw.
                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView2.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView3.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView4.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView5.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView6.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView7.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView8.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView9.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView10.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView11.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView12.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView13.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView14.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView15.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView16.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView17.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView18.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView19.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                        icount = 0

                        For Each Zen In GenBunrui
                            If FileLineList(3) = Zen Then
                                TreeView20.Nodes(0).Nodes(icount).Nodes.Add(FileLineList(1) & "," & FileLineList(2))
                            End If
                            icount = icount + 1
                        Next

                    Next

                    ' This loop places File6 entries from ListBox9 into the JikaGenName branch at
                    ' root index 1. It uses the same position matching as the GenName loop above,
                    ' with No as the counter.
                    For Each StrBuff As String In ListBox9.Items
                        Dim FileLineList As String() = Split(StrBuff, ",", -1, CompareMethod.Binary)

                        ' Unlike the GenName branch, this one applies the JikaAddWord suffix, so
                        ' the tree text matches the combo text for the same entry.
                        If FileLineList(1).Contains(JikaGenNameIni) = True Then
                            FileLineList(2) += JikaAddWord
                        End If


                        Dim No As Integer


                        Dim Zen2 As String

                        ' No is reset before each tree's walk for the same reason icount is reset
                        ' above.
                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView1.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            ' No rises on every pass so that it always equals the position of Zen2
                            ' in GenBunrui, which is also the child index under root 1.
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView2.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView3.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next
                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView4.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView5.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView6.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView7.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0


                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView8.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView9.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView10.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView11.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView12.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView13.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView14.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView15.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView16.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView17.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView18.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView19.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                        No = 0

                        For Each Zen2 In GenBunrui
                            If FileLineList(3) = Zen2 Then

                                TreeView20.Nodes(1).Nodes(No).Nodes.Add(FileLineList(1) & "," & FileLineList(2))

                            End If
                            No = No + 1
                        Next

                    Next


                Catch ex As Exception
                    ' An error after the combo texts are restored leaves the combos complete but
                    ' the trees partly filled. An error before that point also leaves the combos
                    ' partly filled, without their earlier texts.
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    ' These calls run on every exit from the rebuild, whether it succeeded or
                    ' stopped at one of the Catch blocks.
                    FileClose(1)
                    FileClose(2)
                End Try


            Else
                ' The message begins with HalfItemName, so its wording follows whatever that field
                ' holds when the method runs.
                MsgBox(HalfItemName & "がまだ登録されていません。(データファイルがありません)")

            End If

        Catch ex As Exception
            ' An error reaching this point is only reported. The controls keep whatever state the
            ' rebuild had reached.
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

End Class
