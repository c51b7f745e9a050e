' When the form is first shown, fills an edit screen for one record from the comma-separated file
' File6, picked by the first field of the line selected in Form1.ListBox2. The matching record's
' fields go into text boxes, radio buttons and the category combo, and its field 5 is unpacked
' into up to twenty rows of combo, amount text box and HaigoKind label. A second file, File,
' supplies the choices for those rows: its lines are sorted into ListBox1 and ListBox2, joined in
' ListBox3, and then copied into all twenty combos and into twenty category trees built from
' GenBunrui. Finally an image named from the record's key and field 9 is loaded into PictureBox1.
' File numbers 1 and 2 and the buffers StrBuff and IngStrBuff are used here without being
' declared, and both file numbers are closed together in one Finally.
Imports System.IO
Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the Shown event, so all loading happens after the form is first shown. Errors from
    ''' the file reads are reported by the inner Catch, and anything thrown outside it by the outer
    ''' one; neither rethrows, so the form stays open with whatever was already filled in.
    ''' </summary>
    Private Sub Form13_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' The outer handler catches what the inner one cannot, such as a failure while filling
        ' ComboBox29 or while reading Form1.ListBox2.SelectedItem before any file is opened.
        Try
            Dim SelectNo() As String
            Dim bunrui As String

            ' ComboBox29 gets its category list before any file check, outside the matching
            ' branch, so its choices are present even when File6 is missing or no record matches.
            ' Its Text is set later from field 13 of the matching record.
            For Each bunrui In GenBunrui
                ComboBox29.Items.Add(bunrui)
            Next

            ' Only SelectNo(0) is used below: it is the key compared with field 0 of each File6
            ' line, so the selected list item must begin with that key followed by a comma, as in
            ' "12,...".
            SelectNo = Split(Form1.ListBox2.SelectedItem, ",")
            ' Without File6 nothing else is loaded: the combos, list boxes and trees keep their
            ' designer contents and the message in the Else branch is shown.
            If My.Computer.FileSystem.FileExists(File6) Then

                '↓ファイルから読込開始
                Try

                    ' Legacy VB file number 1 is used for File6 and number 2 for File, and the
                    ' Finally at the end of the inner Try closes both.
                    FileOpen(1, File6, OpenMode.Input)
                    Do Until EOF(1) '//ファイルがなくなるまでループ
                        ' StrBuff is a shared buffer declared outside this method, and it is
                        ' overwritten on every line.
                        StrBuff = LineInput(1) '//1行読み込み
                        Dim str() As String
                        ' Every line is indexed up to field 14 before the key is compared, so a
                        ' line with fewer than 15 fields throws an IndexOutOfRangeException, and
                        ' the inner Catch then ends the whole load. The matching line also needs
                        ' at least 34 fields, because field 33 is read below.
                        str = Split(StrBuff, ",")
                        ' Multi-line text is stored with "<br>" in place of line breaks so that
                        ' one record fits on one line. Fields 3, 4, 6 and 14 are restored to real
                        ' line breaks here, before they are copied into the multi-line text boxes.
                        str(3) = Replace(str(3), "<br>", vbNewLine)
                        str(4) = Replace(str(4), "<br>", vbNewLine)
                        str(14) = Replace(str(14), "<br>", vbNewLine)
                        str(6) = Replace(str(6), "<br>", vbNewLine)

                        ' The loop does not stop at the first match. Every later line with the
                        ' same key runs this whole block again, clearing and refilling the
                        ' controls, so the last matching line is the one left showing.
                        If str(0) = SelectNo(0) Then
                            TextBox51.Text = str(7)
                            TextBox52.Text = str(8)
                            TextBox53.Text = str(9)
                            If str(9) <> "" Then
                                ' The image path is Dir, then the folder IngImage, then the key,
                                ' then field 9 with nothing in between. For example, key "12" with
                                ' field 9 ".jpg" gives Dir\IngImage\12.jpg, so field 9 must carry
                                ' its own extension and dot. The same path is built again below
                                ' when the picture is loaded.
                                TextBox54.Text = Dir + "\IngImage\" + str(0) + str(9)
                            End If

                            ' Field 12 chooses the unit radio button. Any value other than "%" or
                            ' "g" leaves both buttons as the designer set them.
                            If str(12) = "%" Then
                                RadioButton1.Checked = True
                            ElseIf str(12) = "g" Then
                                RadioButton2.Checked = True
                            End If

                            ' Lists are cleared before they are refilled, so loading a matching
                            ' record again does not duplicate choices.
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


                            ' Each of the twenty combos starts with an empty item, so a row can be
                            ' set back to no selection.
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

                            ' Fields 1 to 4 go straight into TextBox1 to TextBox4. Fields 3 and 4
                            ' already have their "<br>" markers turned into line breaks.
                            TextBox1.Text = str(1)
                            TextBox2.Text = str(2)
                            TextBox3.Text = str(3)
                            TextBox4.Text = str(4)
                            ComboBox29.Text = str(13)
                            TextBox55.Text = str(14)

                            TextBox56.Text = str(6)

                            ' Field 33 is the highest index read from a record, which sets the
                            ' minimum field count of a matching line at 34.
                            TextBox20.Text = str(33)

                            'populate listbox1 & 2
                            '基部コンボボックス作成
                            If My.Computer.FileSystem.FileExists(File) Then

                                ' Each line of File is split on commas and needs at least 18
                                ' fields, because field 17 is read. A shorter line throws, and the
                                ' inner Catch ends the load.
                                FileOpen(2, File, OpenMode.Input)
                                Do Until EOF(2) '//ファイルがなくなるまでループ
                                    IngStrBuff = LineInput(2) '//1行読み込み
                                    Dim strx As String()
                                    strx = Split(IngStrBuff, ",")
                                    ' Lines whose field 6 is non-empty go to ListBox1 and the
                                    ' others go to ListBox2. Because ListBox3 later lists ListBox1
                                    ' first, every line with field 6 set comes before every line
                                    ' without it.
                                    If strx(6) <> "" Then
                                        ' The stored item is "field6,field0,field1,field17". The
                                        ' split below depends on this exact order: index 1 and 2
                                        ' give the combo text, and index 3 gives the category
                                        ' matched against GenBunrui. For example, "X,A01,Name,Cat"
                                        ' gives the combo text "A01,Name" and the category "Cat".
                                        ListBox1.Items.Add(strx(6) + "," + strx(0) + "," + strx(1) + "," + strx(17))


                                    Else
                                        ListBox2.Items.Add(strx(6) + "," + strx(0) + "," + strx(1) + "," + strx(17))

                                    End If
                                Loop
                            End If

                            ' ListBox3 is the merged source for the combos and trees: ListBox1's
                            ' items first, then ListBox2's, each in file order.
                            Dim tempitem As String = ""
                            'try adding listbox1 items to listbox3 
                            For Each tempitem In ListBox1.Items
                                ListBox3.Items.Add(tempitem)
                            Next

                            'try adding listbox2 items to listbox3
                            For Each tempitem In ListBox2.Items
                                ListBox3.Items.Add(tempitem)
                            Next

                            'Fill tree views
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
                            ' Each tree gets one root labelled GenName, and its children are the
                            ' GenBunrui categories in order. The category lookup below uses
                            ' Nodes(0).Nodes(i), so it relies on this root being the only
                            ' top-level node and on the children being in the same order as
                            ' GenBunrui.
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
                            ' The same category children are built under each of the twenty roots,
                            ' one loop per tree.
                            For Each bunrui In GenBunrui
                                TreeView1.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView2.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView3.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView4.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView5.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView6.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView7.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView8.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView9.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView10.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView11.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView12.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView13.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView14.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView15.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView16.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView17.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView18.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView19.Nodes(0).Nodes.Add(bunrui)
                            Next
                            For Each bunrui In GenBunrui
                                TreeView20.Nodes(0).Nodes.Add(bunrui)
                            Next

                            ' Each merged item is split back into its four parts. Because the item
                            ' was built from fields that were themselves split on commas, none of
                            ' the parts can contain a comma, so the indexes stay aligned.
                            For Each tempitem In ListBox3.Items
                                Dim strtemp As String()
                                strtemp = Split(tempitem, ",")
                                ' All twenty combos receive the same "code,name" text, the same
                                ' shape that the rows from field 5 are given below, so a stored
                                ' row can match one of these items.
                                ComboBox1.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox2.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox3.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox4.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox5.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox6.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox7.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox8.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox9.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox10.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox11.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox12.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox13.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox14.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox15.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox16.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox17.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox18.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox19.Items.Add(strtemp(1) + "," + strtemp(2))
                                ComboBox20.Items.Add(strtemp(1) + "," + strtemp(2))

                                Dim bunruix As String
                                ' i counts positions in GenBunrui, so a match at position i
                                ' selects the i-th child of the root. For example, with GenBunrui
                                ' = {"A","B","C"} and category "B", the match happens at i = 1,
                                ' and the leaf goes under Nodes(0).Nodes(1). An item whose
                                ' category matches no entry appears in the combos but in no tree.
                                ' If the same category appears twice in GenBunrui, the item goes
                                ' under both nodes.
                                Dim i As Integer = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView1.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                ' i is reset before each tree's loop, because the same counter is
                                ' reused for all twenty trees.
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView2.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView3.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView4.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView5.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView6.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView7.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next

                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView8.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView9.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next

                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView10.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next

                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView11.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next

                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView12.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView13.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView14.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView15.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView16.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView17.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView18.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next
                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView19.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next

                                i = 0
                                For Each bunruix In GenBunrui
                                    If strtemp(3) = bunruix Then
                                        TreeView20.Nodes(0).Nodes(i).Nodes.Add(strtemp(1) + "," + strtemp(2))
                                    End If
                                    i = i + 1
                                Next

                            Next


                            'set dropwidth

                            Dim maxdropindex As Integer = 0
                            Dim itemi As String
                            ' Only ComboBox1's items are measured. That is enough because all
                            ' twenty combos were filled with the same items just above.
                            For Each itemi In ComboBox1.Items
                                maxdropindex = Math.Max(maxdropindex, TextRenderer.MeasureText(itemi, ComboBox1.Font).Width)
                            Next
                            ' 20 pixels are added on top of the widest text. For example, a widest
                            ' item of 180 px gives 200.
                            maxdropindex = maxdropindex + 20
                            ' The widths only grow, and the test uses ComboBox1's current width
                            ' alone. If ComboBox1 is already 250 wide, no combo is changed, even
                            ' though the others may be narrower. With 121 and a result of 200, all
                            ' twenty are set to 200.
                            If ComboBox1.DropDownWidth < maxdropindex Then
                                ComboBox1.DropDownWidth = maxdropindex
                                ComboBox2.DropDownWidth = maxdropindex
                                ComboBox3.DropDownWidth = maxdropindex
                                ComboBox4.DropDownWidth = maxdropindex
                                ComboBox5.DropDownWidth = maxdropindex
                                ComboBox6.DropDownWidth = maxdropindex
                                ComboBox7.DropDownWidth = maxdropindex
                                ComboBox8.DropDownWidth = maxdropindex
                                ComboBox9.DropDownWidth = maxdropindex

                                ComboBox10.DropDownWidth = maxdropindex
                                ComboBox11.DropDownWidth = maxdropindex
                                ComboBox12.DropDownWidth = maxdropindex
                                ComboBox13.DropDownWidth = maxdropindex
                                ComboBox14.DropDownWidth = maxdropindex
                                ComboBox15.DropDownWidth = maxdropindex
                                ComboBox16.DropDownWidth = maxdropindex
                                ComboBox17.DropDownWidth = maxdropindex
                                ComboBox18.DropDownWidth = maxdropindex
                                ComboBox19.DropDownWidth = maxdropindex
                                ComboBox20.DropDownWidth = maxdropindex

                            End If


                            ' Field 5 holds the rows as entries separated by "<>", and each entry
                            ' has four parts separated by "#": code, name, amount and kind. An
                            ' empty field 5 leaves every row as cleared above.
                            If str(5) <> "" Then
                                Dim str2() As String = Split(str(5), "<>")
                                Dim i As Integer = 0
                                Dim str3 As String
                                For Each str3 In str2
                                    ' i is the 1-based row number. Entries past the twentieth
                                    ' match none of the blocks below and are ignored, and rows
                                    ' beyond the entry count keep whatever they held before.
                                    i = i + 1
                                    ' Each entry must have at least four "#"-separated parts,
                                    ' because str4(3) is read. A shorter entry throws, and the
                                    ' inner Catch ends the load. For example, "P1#Name1#50#k"
                                    ' gives the combo text "P1,Name1", the amount "50" and the
                                    ' kind "k".
                                    Dim str4() As String = Split(str3, "#")

                                    If i = 1 Then
                                        ' The code and name are joined with a comma so the text
                                        ' can match the "code,name" items added to the combos
                                        ' above.
                                        ComboBox1.Text = str4(0) + "," + str4(1)
                                        TextBox5.Text = str4(2)
                                        HaigoKind1.Text = str4(3)
                                        ' The highlight tests the combo's Text as it reads back
                                        ' after the assignment, not the raw fields. So a row is
                                        ' marked yellow only when the combo keeps no text but an
                                        ' amount is present.
                                        If ComboBox1.Text = "" And TextBox5.Text <> "" Then
                                            ComboBox1.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 2 Then
                                        ComboBox2.Text = str4(0) + "," + str4(1)
                                        TextBox6.Text = str4(2)
                                        HaigoKind2.Text = str4(3)
                                        If ComboBox2.Text = "" And TextBox6.Text <> "" Then
                                            ComboBox2.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 3 Then
                                        ComboBox3.Text = str4(0) + "," + str4(1)
                                        TextBox7.Text = str4(2)
                                        HaigoKind3.Text = str4(3)
                                        If ComboBox3.Text = "" And TextBox7.Text <> "" Then
                                            ComboBox3.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 4 Then
                                        ComboBox4.Text = str4(0) + "," + str4(1)
                                        TextBox8.Text = str4(2)
                                        HaigoKind4.Text = str4(3)
                                        If ComboBox4.Text = "" And TextBox8.Text <> "" Then
                                            ComboBox4.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 5 Then
                                        ComboBox5.Text = str4(0) + "," + str4(1)
                                        TextBox9.Text = str4(2)
                                        HaigoKind5.Text = str4(3)
                                        If ComboBox5.Text = "" And TextBox9.Text <> "" Then
                                            ComboBox5.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 6 Then
                                        ComboBox6.Text = str4(0) + "," + str4(1)
                                        TextBox10.Text = str4(2)
                                        HaigoKind6.Text = str4(3)
                                        If ComboBox6.Text = "" And TextBox10.Text <> "" Then
                                            ComboBox6.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 7 Then
                                        ComboBox7.Text = str4(0) + "," + str4(1)
                                        TextBox11.Text = str4(2)
                                        HaigoKind7.Text = str4(3)
                                        If ComboBox7.Text = "" And TextBox11.Text <> "" Then
                                            ComboBox7.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 8 Then
                                        ComboBox8.Text = str4(0) + "," + str4(1)
                                        TextBox12.Text = str4(2)
                                        HaigoKind8.Text = str4(3)
                                        If ComboBox8.Text = "" And TextBox12.Text <> "" Then
                                            ComboBox8.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 9 Then
                                        ComboBox9.Text = str4(0) + "," + str4(1)
                                        TextBox13.Text = str4(2)
                                        HaigoKind9.Text = str4(3)
                                        If ComboBox9.Text = "" And TextBox13.Text <> "" Then
                                            ComboBox9.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 10 Then
                                        ComboBox10.Text = str4(0) + "," + str4(1)
                                        TextBox14.Text = str4(2)
                                        HaigoKind10.Text = str4(3)
                                        If ComboBox10.Text = "" And TextBox14.Text <> "" Then
                                            ComboBox10.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 11 Then
                                        ComboBox11.Text = str4(0) + "," + str4(1)
                                        TextBox15.Text = str4(2)
                                        HaigoKind11.Text = str4(3)
                                        If ComboBox11.Text = "" And TextBox15.Text <> "" Then
                                            ComboBox11.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 12 Then
                                        ComboBox12.Text = str4(0) + "," + str4(1)
                                        TextBox16.Text = str4(2)
                                        HaigoKind12.Text = str4(3)
                                        If ComboBox12.Text = "" And TextBox16.Text <> "" Then
                                            ComboBox12.BackColor = Color.Yellow
                                        End If
                                    End If

                                    If i = 13 Then
                                        ComboBox13.Text = str4(0) + "," + str4(1)
                                        TextBox17.Text = str4(2)
                                        HaigoKind13.Text = str4(3)
                                        If ComboBox13.Text = "" And TextBox17.Text <> "" Then
                                            ComboBox13.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 14 Then
                                        ComboBox14.Text = str4(0) + "," + str4(1)
                                        TextBox18.Text = str4(2)
                                        HaigoKind14.Text = str4(3)
                                        If ComboBox14.Text = "" And TextBox18.Text <> "" Then
                                            ComboBox14.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 15 Then
                                        ComboBox15.Text = str4(0) + "," + str4(1)
                                        TextBox19.Text = str4(2)
                                        HaigoKind15.Text = str4(3)
                                        If ComboBox15.Text = "" And TextBox19.Text <> "" Then
                                            ComboBox15.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 16 Then
                                        ComboBox16.Text = str4(0) + "," + str4(1)
                                        ' From row 16 on, the amount text boxes are TextBox27, 29,
                                        ' 31, 33 and 35, not consecutive numbers. Keep this
                                        ' mapping when editing rows 16 to 20.
                                        TextBox27.Text = str4(2)
                                        HaigoKind16.Text = str4(3)
                                        If ComboBox16.Text = "" And TextBox27.Text <> "" Then
                                            ComboBox16.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 17 Then
                                        ComboBox17.Text = str4(0) + "," + str4(1)
                                        TextBox29.Text = str4(2)
                                        HaigoKind17.Text = str4(3)
                                        If ComboBox17.Text = "" And TextBox29.Text <> "" Then
                                            ComboBox17.BackColor = Color.Yellow
                                        End If
                                    End If
                                    If i = 18 Then
                                        ComboBox18.Text = str4(0) + "," + str4(1)
                                        TextBox31.Text = str4(2)
                                        HaigoKind18.Text = str4(3)
                                        If ComboBox18.Text = "" And TextBox31.Text <> "" Then
                                            ComboBox18.BackColor = Color.Yellow
                                        End If
                                    End If

                                    If i = 19 Then
                                        ComboBox19.Text = str4(0) + "," + str4(1)
                                        TextBox33.Text = str4(2)
                                        HaigoKind19.Text = str4(3)
                                        If ComboBox19.Text = "" And TextBox33.Text <> "" Then
                                            ComboBox19.BackColor = Color.Yellow
                                        End If
                                    End If
                                    ' Row 20 is the last one handled, matching the twenty combos,
                                    ' text boxes and HaigoKind labels.
                                    If i = 20 Then
                                        ComboBox20.Text = str4(0) + "," + str4(1)
                                        TextBox35.Text = str4(2)
                                        HaigoKind20.Text = str4(3)
                                        If ComboBox20.Text = "" And TextBox35.Text <> "" Then
                                            ComboBox20.BackColor = Color.Yellow
                                        End If
                                    End If


                                Next

                            End If
                            ' The record's key is shown in TextBox21.
                            TextBox21.Text = str(0)

                            '画像読込
                            If str(9) <> "" And My.Computer.FileSystem.FileExists(Dir + "\IngImage\" + str(0) + str(9)) Then
                                ' The picture is loaded only when field 9 is non-empty and the
                                ' built path exists. Otherwise PictureBox1 keeps its current
                                ' image.
                                Dim fs As System.IO.FileStream = _
                                    New System.IO.FileStream(Dir + "\IngImage\" + str(0) + str(9), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                                Try
                                    Dim ms As New System.IO.MemoryStream()
                                    ' The file is copied into memory and the Image is built from
                                    ' the MemoryStream. A GDI+ Image needs its source stream to
                                    ' stay open for as long as the Image is used, so this lets the
                                    ' FileStream be closed in the Finally while the picture is
                                    ' still shown.
                                    fs.CopyTo(ms)
                                    ' The position is reset to the start after CopyTo, so
                                    ' Image.FromStream reads the image from its first byte.
                                    ms.Position = 0
                                    'PictureBoxに画像ファイルを表示する
                                    PictureBox1.Image = System.Drawing.Image.FromStream(ms)
                                Finally
                                    'ファイルを閉じる
                                    fs.Close()
                                End Try
                            End If

                        End If
                    Loop
                Catch ex As System.Exception
                    ' Any failure while reading either file, such as a short line, a short field-5
                    ' entry or an unreadable image, shows its message and leaves the method.
                    ' Controls filled before the failure keep their values.
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    ' Both file numbers are closed here whether the read finished or failed,
                    ' including when the matching branch never opened file number 2.
                    FileClose(1)
                    FileClose(2)
                End Try

            Else
                ' Shown when File6 does not exist. The message says that no home-made raw
                ' materials are registered yet, because there is no data file.
                MsgBox("自家製原材料がまだ登録されていません。(データファイルがありません)")

            End If


        Catch ex As System.Exception
            ' The last handler for the whole method: it only reports the error, and the form stays
            ' open.
            MsgBox(ex.Message)

        End Try


    End Sub


End Class
