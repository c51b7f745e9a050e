' Fills this form when it is first shown, using the record selected in Form1.ListBox7. The text
' before the first comma of that selection is compared with the first comma-separated field of
' each line of File7, and every matching line drives all the controls. For a match, the handler
' rebuilds twenty ingredient combo boxes, nine staging list boxes and twenty tree views from two
' more comma files: File, read on file number 2, and File6, read on file number 22. It then
' restores the saved recipe from field 5 of the matched line and loads a picture from the
' TanpinImage folder under Dir. The staging lists sort rows by whether a key field is blank, then
' merge them with non-blank rows first before they are copied into the combos and trees. Tree
' placement depends on order: each tree needs its two roots, and one child per GenBunrui entry,
' before rows are placed by index.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Partial Public Class Form19
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the form's Shown event, after all controls exist, so every control can be written
    ''' directly. The record to show is not passed in; it comes from Form1's current selection. So
    ''' Form1.ListBox7 must have a selected item whose leading comma field is the key to look up.
    ''' </summary>
    Private Sub Form19_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' The outer Try catches what the inner Try blocks do not reach. That includes filling
        ' ComboBox29, splitting Form1's selection, the File7 existence check and the missing-file
        ' message. Any such error is shown in a message box and the handler simply ends.
        Try

            'タンポの分類をセット
            For Each StrBuff As String In TanpinBunrui
                ' ComboBox29 gets every TanpinBunrui entry appended, without being cleared first.
                ' This relies on Shown being raised only the first time a form instance is
                ' displayed. ComboBox29.Text is later set from field 13 of the matched line.
                ComboBox29.Items.Add(StrBuff)
            Next

            'Form1で選択した品名を配列にセット
            Dim tmp7 As String() = Split(Form1.ListBox7.SelectedItem, ",")

            '品目ファイルを開く
            If My.Computer.FileSystem.FileExists(File7) Then

                ' This Try wraps the whole File7 scan, including everything done for a matching
                ' line. Any exception there, such as a short line, a bad tree index or an
                ' unreadable image, shows its message and leaves the handler. The Finally block
                ' releases file numbers 1 and 2.
                Try
                    ' File7 is read line by line on legacy file number 1. File and File6 use
                    ' numbers 2 and 22 further down, so all three can be open at the same time;
                    ' opening a number that is already in use would throw. Each line is split on
                    ' commas, and fields 3, 4, 6 and 14 have "<br>" replaced by CR-LF before the
                    ' key is checked. So every line, matching or not, needs at least 15 fields, or
                    ' the scan stops with an index error.
                    FileOpen(1, File7, OpenMode.Input)

                    '１行ずつ処理
                    Do Until EOF(1)
                        '１行を読む
                        StrBuff = LineInput(1)
                        '読んだ内容を配列にセット
                        Dim s As String() = Split(StrBuff, ",")

                        's(3)の<br>を\r\nに置き換え
                        s(3) = Replace(s(3), "<br>", vbCrLf)
                        's(4)の<br>を\r\nに置き換え
                        s(4) = Replace(s(4), "<br>", vbCrLf)
                        's(14)の<br>を\r\nに置き換え
                        s(14) = Replace(s(14), "<br>", vbCrLf)

                        's(6)の<br>を\r\nに置き換え
                        s(6) = Replace(s(6), "<br>", vbCrLf)

                        'フォームに表示
                        If s(0) = tmp7(0) Then
                            ' Only a line whose first field equals tmp7(0) is displayed. If
                            ' several lines share the key, each one reruns this whole block, and
                            ' the last match's values remain. A matching line must have at least
                            ' 36 fields, because s(35) is read below. Fields 7, 8 and 9 go to
                            ' TextBox51, TextBox52 and TextBox53.
                            TextBox51.Text = s(7)
                            TextBox52.Text = s(8)
                            TextBox53.Text = s(9)
                            ' TextBox54 gets a path only when field 9 is non-empty; otherwise it
                            ' keeps whatever text it already had.
                            If s(9) <> "" Then
                                ' The image path joins Dir, the fixed folder "\TanpinImage\", the
                                ' record key and field 9, with no separator between the last two.
                                ' For example, key "P001" and field 9 ".jpg" give
                                ' Dir\TanpinImage\P001.jpg. The picture load at the end of the
                                ' block builds the same path.
                                TextBox54.Text = Dir & "\TanpinImage\" & s(0) & s(9)
                            End If
                            ' Field 12 picks the radio button: "%" checks RadioButton1 and "g"
                            ' checks RadioButton2. Any other value, including empty, leaves both
                            ' buttons as they were.
                            If s(12) = "%" Then
                                ' With a percent unit, RadioButton1 is the one checked.
                                RadioButton1.Checked = True
                            ElseIf s(12) = "g" Then
                                ' With a gram unit, RadioButton2 is the one checked instead.
                                RadioButton2.Checked = True
                            End If

                            'ComboBoxとListBoxをクリア
                            ComboBox1.Items.Clear()
                            ' The twenty ingredient combos are emptied first, so a second matching
                            ' line starts from an empty list instead of appending a second copy of
                            ' every entry.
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
                            ' ListBox1 to ListBox9 are work lists, not the display. Later steps
                            ' fill them from File and File6, merge them, and read them back to
                            ' fill the combos and trees, so they must start empty for each match.
                            ListBox1.Items.Clear()
                            ListBox2.Items.Clear()
                            ListBox3.Items.Clear()
                            ListBox4.Items.Clear()
                            ListBox5.Items.Clear()
                            ListBox6.Items.Clear()
                            ListBox7.Items.Clear()
                            ListBox8.Items.Clear()
                            ListBox9.Items.Clear()


                            ' Each combo gets an empty first item. Index 0 is therefore a blank
                            ' choice, and every "code,name" entry added from ListBox3 follows it.
                            ' This depends on the Clear calls above; without them a blank would
                            ' pile up on each match.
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

                            ' Fields 1 to 4 go to TextBox1 to TextBox4; fields 3 and 4 already
                            ' hold real line breaks from the "<br>" replacement. Field 35 goes to
                            ' TextBox27, field 13 to ComboBox29, field 14 to TextBox55, field 6 to
                            ' TextBox56 and field 33 to TextBox20.
                            TextBox1.Text = s(1)
                            TextBox2.Text = s(2)
                            TextBox3.Text = s(3)
                            TextBox4.Text = s(4)
                            ' s(35) is the highest field index read from a File7 line, which is
                            ' why a matching line needs 36 fields.
                            TextBox27.Text = s(35)
                            ' ComboBox29's text comes from field 13, next to the TanpinBunrui
                            ' entries loaded into its list when the handler started.
                            ComboBox29.Text = s(13)
                            ' Fields 14 and 6 were converted from "<br>" to CR-LF earlier, so
                            ' these text boxes show them as separate lines.
                            TextBox55.Text = s(14)
                            TextBox56.Text = s(6)
                            TextBox20.Text = s(33)


                            ' This Try covers reading File and File6 and merging the staging
                            ' lists. On an error it shows the message and leaves with Exit Sub, so
                            ' the trees, combos and recipe are not filled. Exiting also runs the
                            ' outer Finally, which closes file number 1.
                            Try
                                '材料ファイルを開く
                                If My.Computer.FileSystem.FileExists(File) Then

                                    ' File is read on number 2 only if it exists. If it is
                                    ' missing, ListBox4 and ListBox5 stay empty and only File6
                                    ' rows reach ListBox1 and ListBox2, with no error.
                                    FileOpen(2, File, OpenMode.Input)

                                    '１行ずつ処理
                                    Do Until EOF(2)
                                        '１行を読む
                                        IngStrBuff = LineInput(2)
                                        '読んだ内容を配列にセット
                                        Dim itemA As String() = Split(IngStrBuff, ",")

                                        ' Field 6 decides the bucket: non-blank rows go to
                                        ' ListBox1 and ListBox4, blank ones to ListBox2 and
                                        ' ListBox5. Each entry is "field6,field0,field1,field17",
                                        ' so after a later split, index 1 is the code, index 2 the
                                        ' name and index 3 the category. Every line of File
                                        ' therefore needs at least 18 fields.
                                        If itemA(6) <> "" Then
                                            '半加工品のListBox1,4にユニークキー　材料カテゴリ
                                            ListBox1.Items.Add(itemA(6) & "," & itemA(0) & "," & itemA(1) & "," & itemA(17))
                                            ' ListBox4 keeps only File rows with a non-blank field
                                            ' 6, so the material-only merge into ListBox6 can keep
                                            ' them apart from File6 rows.
                                            ListBox4.Items.Add(itemA(6) & "," & itemA(0) & "," & itemA(1) & "," & itemA(17))
                                        Else
                                            ' A blank field 6 still produces a four-part entry
                                            ' with an empty first part. For example, code "M01",
                                            ' name "Flour" and category "Powder" give
                                            ' ",M01,Flour,Powder".
                                            ListBox2.Items.Add(itemA(6) & "," & itemA(0) & "," & itemA(1) & "," & itemA(17))
                                            ' ListBox5 receives the blank-field File rows, the
                                            ' second half of the material-only list.
                                            ListBox5.Items.Add(itemA(6) & "," & itemA(0) & "," & itemA(1) & "," & itemA(17))
                                        End If
                                    Loop
                                End If

                                '容器ファイルを開く
                                If My.Computer.FileSystem.FileExists(File6) Then

                                    ' File6 is read on number 22 into the array s6, kept separate
                                    ' from s, which still holds the matched File7 line for use
                                    ' later in the block. Its entries use the same four-part
                                    ' layout, built from fields 2, 0, 1 and 13, so each line needs
                                    ' at least 14 fields.
                                    FileOpen(22, File6, OpenMode.Input)

                                    '１行ずつ処理
                                    Do Until EOF(22)
                                        '１行を読む
                                        StrBuff = LineInput(22)
                                        '読んだ内容を配列にセット
                                        Dim s6 As String() = Split(StrBuff, ",")

                                        ' Field 2 decides the bucket. Non-blank rows go to
                                        ' ListBox1 and ListBox7, blank ones to ListBox2 and
                                        ' ListBox8. ListBox1 and ListBox2 thus hold rows from both
                                        ' files, ListBox4 and ListBox5 only File rows, and
                                        ' ListBox7 and ListBox8 only File6 rows.
                                        If s6(2) <> "" Then
                                            '半加工品のListBox1,7にユニークキー　材料カテゴリ
                                            ListBox1.Items.Add(s6(2) & "," & s6(0) & "," & s6(1) & "," & s6(13))
                                            ' ListBox7 keeps only File6 rows with a non-blank
                                            ' field 2; they feed the second tree root through
                                            ' ListBox9.
                                            ListBox7.Items.Add(s6(2) & "," & s6(0) & "," & s6(1) & "," & s6(13))
                                        Else
                                            ' File6 rows with a blank field 2 join the shared
                                            ' blank list, after any blank rows from File.
                                            ListBox2.Items.Add(s6(2) & "," & s6(0) & "," & s6(1) & "," & s6(13))
                                            ' ListBox8 receives the blank-field File6 rows, the
                                            ' second half of the list merged into ListBox9.
                                            ListBox8.Items.Add(s6(2) & "," & s6(0) & "," & s6(1) & "," & s6(13))
                                        End If
                                    Loop
                                End If

                                'ListBox1,2のloofをまとめる
                                Dim str As String = ""
                                ' ListBox3 is ListBox1 followed by ListBox2, so rows with a
                                ' non-blank key field come first, each group in the order it was
                                ' read, File before File6. For example, File rows A (blank) and B
                                ' (set) and File6 row C (set) give ListBox1 = B, C and ListBox2 =
                                ' A, so ListBox3 = B, C, A.
                                For Each str In ListBox1.Items
                                    ' ListBox3 is the source for the twenty ingredient combos.
                                    ListBox3.Items.Add(str)
                                Next

                                ' Blank-key rows come after every non-blank one in ListBox3.
                                For Each str In ListBox2.Items
                                    ListBox3.Items.Add(str)
                                Next

                                'ListBox4,5のloofをまとめる
                                Dim strI As String = ""
                                ' ListBox6 follows the same non-blank-first order but holds only
                                ' File rows; it feeds root 0 of every tree.
                                For Each strI In ListBox4.Items
                                    ' Each entry is copied unchanged; it is split later when
                                    ' placed into the trees.
                                    ListBox6.Items.Add(strI)
                                Next

                                ' Blank-key File rows are appended after the non-blank ones.
                                For Each strI In ListBox5.Items
                                    ListBox6.Items.Add(strI)
                                Next

                                'ListBox7,8のloofをまとめる
                                Dim stri7 As String = ""
                                ' ListBox9 follows the same order for File6 rows only; it feeds
                                ' root 1 of every tree.
                                For Each stri7 In ListBox7.Items
                                    ' The non-blank File6 rows go first.
                                    ListBox9.Items.Add(stri7)
                                Next

                                ' The blank-key File6 rows are appended last.
                                For Each stri7 In ListBox8.Items
                                    ListBox9.Items.Add(stri7)
                                Next

                            Catch ex As Exception
                                ' A failure while reading either lookup file is reported, and
                                ' nothing further is shown. The text boxes already filled from the
                                ' matched line keep their values.
                                MsgBox(ex.Message)
                                Exit Sub
                            Finally
                                'ファイルを閉じる
                                FileClose(2)
                                ' Numbers 2 and 22 are released even after an error. This also
                                ' lets a later matching line reopen them.
                                FileClose(22)
                            End Try


                            'TreeViewの材料のすべてをクリア
                            TreeView1.Nodes.Clear()
                            ' All twenty trees are emptied before the roots are added, so index 0
                            ' and index 1 in each tree always refer to the two roots added below.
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
                            '原料の分類をセット

                            TreeView1.Nodes.Add(GenName)
                            ' GenName is added first to every tree, which makes it Nodes(0): the
                            ' root that receives the ListBox6 rows.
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
                            ' JikaGenName is added second, which makes it Nodes(1): the root that
                            ' receives the ListBox9 rows. Swapping these two blocks would swap
                            ' where the two kinds of rows appear.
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
                            ' Each GenBunrui entry becomes a child of root 0 in list order, so
                            ' child i has the text GenBunrui(i). The placement loops below depend
                            ' on this alignment when they use Nodes(i). If GenBunrui is empty, no
                            ' children are made and no row can be placed.
                            For Each StrBuff As String In Module1.GenBunrui
                                ' Only TreeView1's first root is filled here; each of the other
                                ' nineteen trees gets the same children from its own identical
                                ' loop.
                                TreeView1.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView2.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView3.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView4.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next
                            For Each StrBuff As String In Module1.GenBunrui
                                ' The same category children are built for TreeView5's first root.
                                TreeView5.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView6.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView7.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView8.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView9.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                ' The same category children are built for TreeView10's first
                                ' root.
                                TreeView10.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView11.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView12.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView13.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView14.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView15.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView16.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView17.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView18.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView19.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView20.Nodes.Item(0).Nodes.Add(StrBuff)
                            Next

                            ' The same GenBunrui children, in the same order, are added under root
                            ' 1, so the container placement below can use the same index i.
                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView1.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView2.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView3.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView4.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next
                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView5.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView6.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView7.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView8.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView9.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                ' The same second-root category children are built for TreeView10.
                                TreeView10.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView11.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView12.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView13.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView14.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView15.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView16.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView17.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView18.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                TreeView19.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next

                            For Each StrBuff As String In Module1.GenBunrui
                                ' TreeView20's second root is the last one filled; only after this
                                ' can every tree take rows at Nodes(0 or 1).Nodes(i).
                                TreeView20.Nodes.Item(1).Nodes.Add(StrBuff)
                            Next


                            'ListBox3に
                            Dim str3 As String
                            ' Each merged row becomes a combo entry: index 1 is the code and index
                            ' 2 the name. If the code contains JikaGenNameIni, JikaAddWord is
                            ' appended to the name. The recipe restore below uses the same rule,
                            ' so restored combo text matches an entry here. For example,
                            ' ",M01,Flour,Powder" becomes "M01,Flour".
                            For Each str3 In ListBox3.Items
                                ' tmp3 is declared inside the loop, so each row gets a fresh
                                ' array.
                                Dim tmp3 As String()
                                tmp3 = Split(str3, ",")
                                '自家製品名なら
                                If tmp3(1).Contains(JikaGenNameIni) Then
                                    ' This changes only the copy in tmp3; the text stored in
                                    ' ListBox3 is unchanged.
                                    tmp3(2) += JikaAddWord
                                End If
                                ' Every combo gets the same entry in ListBox3 order, after its
                                ' blank first item, so all twenty offer the same choices.
                                ComboBox1.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox2.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox3.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox4.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox5.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox6.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox7.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox8.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox9.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox10.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox11.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox12.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox13.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox14.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox15.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox16.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox17.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox18.Items.Add(tmp3(1) & "," & tmp3(2))
                                ComboBox19.Items.Add(tmp3(1) & "," & tmp3(2))
                                ' ComboBox20 is the last of the twenty combos to receive this row.
                                ComboBox20.Items.Add(tmp3(1) & "," & tmp3(2))

                            Next

                            'ListBox6の分類アイテムをcase分けでtreeviewに
                            Dim strI6 As String
                            ' Each File row is filed under root 0 of every tree. Its category,
                            ' index 3, is compared with each GenBunrui entry while i counts the
                            ' position. For example, with GenBunrui = {"Powder","Liquid"} and
                            ' category "Liquid", the row goes under Nodes(0).Nodes(1). A category
                            ' missing from GenBunrui places the row nowhere; an entry listed twice
                            ' gets the row under each copy. No JikaAddWord is added here.
                            For Each strI6 In ListBox6.Items
                                Dim tmp6 As String()
                                tmp6 = Split(strI6, ",")
                                'treeview
                                Dim strJ As String
                                ' i starts at 0 for TreeView1's scan. It is reset before each
                                ' later tree's scan, because its value must equal the current
                                ' child position.
                                Dim i As Integer = 0

                                For Each strJ In Module1.GenBunrui
                                    ' The comparison is an exact string match with the value from
                                    ' field 17 of File.
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView1.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    ' i advances on every entry, matched or not, so it stays equal
                                    ' to the index of the child made from strJ.
                                    i += 1
                                Next

                                ' Without this reset, i would start at the GenBunrui count and
                                ' Nodes(i) would be out of range, raising an error that ends the
                                ' handler through the File7 Catch.
                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView2.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next
                                i = 0

                                ' TreeView3 uses the same scan, with i restarted at 0 just before
                                ' it.
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView3.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView4.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView5.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView6.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView7.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                ' TreeView8 repeats the same category scan for the same row.
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView8.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView9.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView10.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView11.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView12.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                ' TreeView13 repeats the scan, with the counter reset just above.
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView13.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView14.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView15.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView16.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView17.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView18.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView19.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                ' The twentieth tree's scan is the last placement for this File
                                ' row before the loop moves on.
                                For Each strJ In Module1.GenBunrui
                                    If tmp6(3) = strJ Then
                                        'treeviewに
                                        TreeView20.Nodes(0).Nodes(i).Nodes.Add(tmp6(1) & "," & tmp6(2))
                                    End If
                                    i += 1
                                Next


                            Next


                            'ListBox9の容器と容器アイテムをcase分けでtreeviewに
                            Dim strI9 As String
                            ' File6 rows go under root 1 of every tree. Unlike the File rows,
                            ' JikaAddWord is appended to the name when the code contains
                            ' JikaGenNameIni, so tree text matches the combo text. The category at
                            ' index 3 comes from field 13 of File6.
                            For Each strI9 In ListBox9.Items
                                Dim tmp9 As String()
                                ' Split gives four parts in the same layout as the File rows:
                                ' blank flag, code, name and category.
                                tmp9 = Split(strI9, ",")
                                '自家製品名なら
                                If tmp9(1).Contains(JikaGenNameIni) Then
                                    ' The suffix is added before any tree gets the row, so all
                                    ' twenty trees show the same name.
                                    tmp9(2) += JikaAddWord
                                End If
                                Dim strJ As String

                                ' The counter starts at 0 for TreeView1 and is reset before every
                                ' later tree, for the same reason as in the File loop.
                                Dim i As Integer = 0
                                For Each strJ In Module1.GenBunrui
                                    ' Rows are filed under Nodes(1).Nodes(i), the JikaGenName
                                    ' root, which needs the second root and its children made
                                    ' earlier.
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView1.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next
                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView2.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView3.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next
                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView4.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next
                                i = 0

                                ' TreeView5's scan follows the same pattern under root 1.
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView5.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView6.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView7.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView8.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView9.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                ' TreeView10 repeats the second-root scan for this container row.
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView10.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView11.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView12.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView13.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView14.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView15.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView16.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                ' TreeView17 repeats the scan with a fresh counter.
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView17.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView18.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView19.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                                i = 0
                                ' TreeView20 is the last tree to receive this File6 row.
                                For Each strJ In Module1.GenBunrui
                                    If tmp9(3) = strJ Then
                                        'treeviewに
                                        TreeView20.Nodes(1).Nodes(i).Nodes.Add(tmp9(1) & "," & tmp9(2))
                                    End If
                                    i += 1
                                Next

                            Next

                            '原料
                            If s(5) <> "" Then
                                'まず<>で分ける
                                Dim tmp1 As String() = Split(s(5), "<>")
                                ' Field 5 holds the recipe. Segments are separated by "<>" and
                                ' each one is "code#name#amount#kind". Syoga counts segments, so
                                ' segment n fills slot n. For example,
                                ' "M01#Flour#100#1<>M02#Sugar#20#2" sets ComboBox1 to "M01,Flour",
                                ' TextBox5 to "100" and HaigoKind1 to "1", then slot 2 the same
                                ' way. Segments past the twentieth match no slot and are skipped.
                                Dim Syoga As Integer = 0
                                For Each str1 As String In tmp1
                                    ' The count rises before the slot checks, so the first segment
                                    ' is slot 1.
                                    Syoga += 1
                                    ' A segment with fewer than four "#" parts makes tmp2(3) out
                                    ' of range, which ends the handler through the File7 Catch.
                                    Dim tmp2 As String() = Split(str1, "#")
                                    '１食材料目
                                    If Syoga = 1 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ' Applies the same JikaGenNameIni / JikaAddWord rule
                                            ' as the combo entries, so the restored text equals
                                            ' the matching list entry.
                                            ComboBox1.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox1.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        ' Slot 1's amount goes to TextBox5 and its kind to
                                        ' HaigoKind1.
                                        TextBox5.Text = tmp2(2)
                                        HaigoKind1.Text = tmp2(3)
                                        ' VB's And evaluates both sides. The combo turns yellow
                                        ' when its text reads back empty while an amount exists,
                                        ' marking an amount with no ingredient.
                                        If ComboBox1.Text = "" And TextBox5.Text <> "" Then
                                            ComboBox1.BackColor = Color.Yellow
                                        End If
                                    End If
                                    ' Every slot from 2 to 20 repeats the slot-1 logic with its
                                    ' own combo, amount box and HaigoKind control; adding a slot
                                    ' means adding a matching block and controls.
                                    If Syoga = 2 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox2.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox2.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        ' Slot 2's amount box is TextBox6; up to slot 15 the
                                        ' amount boxes follow in order from TextBox5.
                                        TextBox6.Text = tmp2(2)
                                        HaigoKind2.Text = tmp2(3)
                                        If ComboBox2.Text = "" And TextBox6.Text <> "" Then
                                            ComboBox2.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 3 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox3.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox3.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox7.Text = tmp2(2)
                                        HaigoKind3.Text = tmp2(3)
                                        If ComboBox3.Text = "" And TextBox7.Text <> "" Then
                                            ComboBox3.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 4 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox4.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox4.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox8.Text = tmp2(2)
                                        HaigoKind4.Text = tmp2(3)
                                        If ComboBox4.Text = "" And TextBox8.Text <> "" Then
                                            ComboBox4.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 5 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox5.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox5.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox9.Text = tmp2(2)
                                        HaigoKind5.Text = tmp2(3)
                                        If ComboBox5.Text = "" And TextBox9.Text <> "" Then
                                            ComboBox5.BackColor = Color.Yellow
                                        End If
                                    End If
                                    ' Slot 6 writes to ComboBox6, TextBox10 and HaigoKind6.
                                    If Syoga = 6 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox6.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox6.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox10.Text = tmp2(2)
                                        HaigoKind6.Text = tmp2(3)
                                        If ComboBox6.Text = "" And TextBox10.Text <> "" Then
                                            ComboBox6.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 7 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox7.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox7.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox11.Text = tmp2(2)
                                        HaigoKind7.Text = tmp2(3)
                                        If ComboBox7.Text = "" And TextBox11.Text <> "" Then
                                            ComboBox7.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 8 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox8.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox8.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox12.Text = tmp2(2)
                                        HaigoKind8.Text = tmp2(3)
                                        If ComboBox8.Text = "" And TextBox12.Text <> "" Then
                                            ComboBox8.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 9 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox9.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox9.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox13.Text = tmp2(2)
                                        HaigoKind9.Text = tmp2(3)
                                        If ComboBox9.Text = "" And TextBox13.Text <> "" Then
                                            ComboBox9.BackColor = Color.Yellow
                                        End If
                                    End If
                                    ' Slot 10 writes to ComboBox10, TextBox14 and HaigoKind10.
                                    If Syoga = 10 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox10.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox10.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox14.Text = tmp2(2)
                                        HaigoKind10.Text = tmp2(3)
                                        If ComboBox10.Text = "" And TextBox14.Text <> "" Then
                                            ComboBox10.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 11 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox11.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox11.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox15.Text = tmp2(2)
                                        HaigoKind11.Text = tmp2(3)
                                        If ComboBox11.Text = "" And TextBox15.Text <> "" Then
                                            ComboBox11.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 12 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox12.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox12.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox16.Text = tmp2(2)
                                        HaigoKind12.Text = tmp2(3)
                                        If ComboBox12.Text = "" And TextBox16.Text <> "" Then
                                            ComboBox12.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 13 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox13.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox13.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox17.Text = tmp2(2)
                                        HaigoKind13.Text = tmp2(3)
                                        If ComboBox13.Text = "" And TextBox17.Text <> "" Then
                                            ComboBox13.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 14 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox14.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox14.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        TextBox18.Text = tmp2(2)
                                        HaigoKind14.Text = tmp2(3)
                                        If ComboBox14.Text = "" And TextBox18.Text <> "" Then
                                            ComboBox14.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 15 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox15.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox15.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        ' Slot 15 uses TextBox19, the last amount box that follows
                                        ' the TextBox5 sequence.
                                        TextBox19.Text = tmp2(2)
                                        HaigoKind15.Text = tmp2(3)
                                        If ComboBox15.Text = "" And TextBox19.Text <> "" Then
                                            ComboBox15.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 16 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox16.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox16.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        ' From slot 16 the amount boxes jump to TextBox26, then
                                        ' TextBox28, 30, 32 and 34 for slots 17 to 20. Anyone
                                        ' remapping slots needs this list.
                                        TextBox26.Text = tmp2(2)
                                        HaigoKind16.Text = tmp2(3)
                                        If ComboBox16.Text = "" And TextBox26.Text <> "" Then
                                            ComboBox16.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 17 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox17.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox17.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        ' Slot 17's amount box is TextBox28.
                                        TextBox28.Text = tmp2(2)
                                        HaigoKind17.Text = tmp2(3)
                                        If ComboBox17.Text = "" And TextBox28.Text <> "" Then
                                            ComboBox17.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 18 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox18.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox18.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        ' Slot 18's amount box is TextBox30.
                                        TextBox30.Text = tmp2(2)
                                        HaigoKind18.Text = tmp2(3)
                                        If ComboBox18.Text = "" And TextBox30.Text <> "" Then
                                            ComboBox18.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 19 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox19.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox19.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        ' Slot 19's amount box is TextBox32.
                                        TextBox32.Text = tmp2(2)
                                        HaigoKind19.Text = tmp2(3)
                                        If ComboBox19.Text = "" And TextBox32.Text <> "" Then
                                            ComboBox19.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If Syoga = 20 Then
                                        '自家製品名なら
                                        If tmp2(0).Contains(JikaGenNameIni) Then
                                            ComboBox20.Text = tmp2(0) & "," & tmp2(1) & JikaAddWord
                                        Else
                                            ComboBox20.Text = tmp2(0) & "," & tmp2(1)
                                        End If
                                        ' Slot 20, the last one, uses TextBox34; any later segment
                                        ' is ignored.
                                        TextBox34.Text = tmp2(2)
                                        HaigoKind20.Text = tmp2(3)
                                        If ComboBox20.Text = "" And TextBox34.Text <> "" Then
                                            ComboBox20.BackColor = Color.Yellow
                                        End If
                                    End If

                                Next

                            End If
                            '製番
                            TextBox21.Text = s(0)
                            '画像
                            If s(9) <> "" And My.Computer.FileSystem.FileExists(Dir & "\TanpinImage\" & s(0) & s(9)) Then

                                ' The picture is loaded only when field 9 is set and the file
                                ' exists. And evaluates both sides, but the load happens only if
                                ' both are true. The stream is opened read-only.
                                Using fs As New System.IO.FileStream(Dir & "\TanpinImage\" & s(0) & s(9),
        System.IO.FileMode.Open, System.IO.FileAccess.Read)
                                    ' Image.FromStream needs its stream to stay open for as long
                                    ' as the image is used.
                                    Using img As System.Drawing.Image = System.Drawing.Image.FromStream(fs)
                                        ' Copying into a new Bitmap makes an image that does not
                                        ' depend on the stream, so both Using blocks can dispose
                                        ' their objects and the file is not held open while the
                                        ' picture is shown.
                                        PictureBox1.Image = New System.Drawing.Bitmap(img)
                                    End Using
                                End Using

                            End If

                        End If

                    Loop
                Catch ex As Exception
                    ' Any error in the File7 scan or the display work is shown, and the handler
                    ' stops. The Finally closes file numbers 1 and 2.
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    'ファイルを閉じる
                    FileClose(1)
                    ' File number 2 is also closed here.
                    FileClose(2)
                End Try

            Else
                ' If File7 does not exist, nothing is loaded and the message names HalfItemName as
                ' not yet registered because its data file is missing.
                MsgBox(HalfItemName & "がまだ登録されていません。(データファイルがありません)")
            End If

        Catch ex As Exception
            ' Errors outside the inner blocks are only shown in a message box; the form stays open
            ' with whatever was filled so far.
            MsgBox(ex.Message)
        End Try


    End Sub

End Class
