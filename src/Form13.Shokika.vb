' Shokika rebuilds the pick lists of twenty ComboBox controls and twenty TreeView controls from a
' comma-separated text file, and keeps whatever text each combo box showed before the rebuild. It
' runs only when the file named by File6 exists; otherwise it shows a message and changes nothing.
' Lines of the file named by File are reduced to four fields, staged in ListBox1 and ListBox2, and
' then merged into ListBox3 as the one source for the controls. Each tree gets the root GenName
' with one child per GenBunrui entry, and each record goes under the child whose text matches its
' category field. Every combo box gets the same entries, and the drop-down width is then set from
' the text widths of ComboBox1.
Partial Public Class Form13
  Inherits System.Windows.Forms.Form

  Sub Shokika()



    ' The outer Try only reports errors raised outside the inner block, such as a failing
    ' FileExists check on File6.
    Try
      ' File6 is only checked for existence here and is never read, so the whole rebuild depends
      ' on it being present.
      If My.Computer.FileSystem.FileExists(File6) = True Then
        Try

          '閉じ込めた文字列
          Dim Set1A As String = ""
          Dim Set2A As String = ""
          Dim Set3A As String = ""
          Dim Set4A As String = ""
          Dim Set5A As String = ""
          Dim Set6A As String = ""
          Dim Set7A As String = ""
          Dim Set8A As String = ""
          Dim Set9A As String = ""
          Dim Set10A As String = ""
          Dim Set11A As String = ""
          Dim Set12A As String = ""
          Dim Set13A As String = ""
          Dim Set14A As String = ""
          Dim Set15A As String = ""
          Dim Set1Ar As String = ""
          Dim Set2Ar As String = ""
          Dim Set1As As String = ""
          Dim Set2As As String = ""
          Dim Set3As As String = ""
          Set1A = ComboBox1.Text
          Set2A = ComboBox2.Text
          Set3A = ComboBox3.Text
          Set4A = ComboBox4.Text
          Set5A = ComboBox5.Text
          Set6A = ComboBox6.Text
          Set7A = ComboBox7.Text
          Set8A = ComboBox8.Text
          Set9A = ComboBox9.Text
          Set10A = ComboBox10.Text
          Set11A = ComboBox11.Text
          Set12A = ComboBox12.Text
          Set13A = ComboBox13.Text
          Set14A = ComboBox14.Text
          Set15A = ComboBox15.Text
          Set1Ar = ComboBox16.Text
          Set2Ar = ComboBox17.Text
          Set1As = ComboBox18.Text
          Set2As = ComboBox19.Text
          Set3As = ComboBox20.Text

          ' All twenty combo boxes are emptied before refilling, so repeated calls replace entries
          ' instead of adding duplicates.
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

          ' The three list boxes are working buffers for this method and start empty on each call.
          ListBox1.Items.Clear()
          ListBox2.Items.Clear()
          ListBox3.Items.Clear()

          ' Each combo box starts with an empty entry ahead of the file's entries, so its item 0
          ' is always blank.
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

          ' If File is missing, the lists stay empty, and the trees still get their root and
          ' category children below.
          If My.Computer.FileSystem.FileExists(File) = True Then

            ' File number 2 is closed in the Finally block, also when a line fails to parse or the
            ' method leaves through Exit Sub.
            FileOpen(2, File, OpenMode.Input)
            Do Until EOF(2)
              IngStrBuff = LineInput(2)
              ' Each line is split on commas with no quote handling, and the code reads index 17,
              ' so a line with fewer than 18 fields raises an index error that the inner Catch
              ' reports, which stops the rebuild partway.
              Dim YGD() As String = Split(IngStrBuff, ",")
              ' The staged string puts field 6 first, then fields 0, 1 and 17. For example, a line
              ' whose field 0 is "a", field 1 is "b", field 6 is "g" and field 17 is "r" becomes
              ' "g,a,b,r" in ListBox1; with an empty field 6 it becomes ",a,b,r" in ListBox2.
              If YGD(6) <> "" Then
                '内容物有
                ListBox1.Items.Add(YGD(6) + "," + YGD(0) + "," + YGD(1) + "," + YGD(17))
              Else
                '内容物無
                ListBox2.Items.Add(YGD(6) + "," + YGD(0) + "," + YGD(1) + "," + YGD(17))
              End If

            Loop
          End If

          ' Copying ListBox1 before ListBox2 puts every record with a non-empty field 6 ahead of
          ' every record without one, and that order carries through to the combo boxes and tree
          ' leaves.
          Dim stBuff As String = ""

          For Each stBuff In ListBox1.Items
            ListBox3.Items.Add(stBuff)
          Next
          For Each stBuff In ListBox2.Items
            ListBox3.Items.Add(stBuff)
          Next
          ' Every tree is cleared and rebuilt with the same single root, so Nodes(0) in the loops
          ' below always refers to that root.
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

          ' The category children must exist before the record loop runs, because that loop
          ' addresses them by position. The position of each child matches the position of its
          ' entry in GenBunrui.
          Dim GenBA As String = ""
          For Each GenBA In GenBunrui
            TreeView1.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView2.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView3.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView4.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView5.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView6.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView7.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView8.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView9.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView10.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView11.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView12.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView13.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView14.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView15.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView16.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView17.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView18.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView19.Nodes(0).Nodes.Add(GenBA)
          Next
          For Each GenBA In GenBunrui
            TreeView20.Nodes(0).Nodes.Add(GenBA)
          Next
          ' An empty ListBox3 leaves the combo boxes with only their blank entry and the trees
          ' with only their root and categories.
          For Each stBuff In ListBox3.Items
            ' Splitting the staged string again gives GYY(1) and GYY(2) as the file's fields 0 and
            ' 1 and GYY(3) as field 17. The indexes stay fixed when field 6 is empty, because the
            ' leading empty part still takes slot 0.
            Dim GYY() As String = Split(stBuff, ",")
            ' For the example "g,a,b,r", each combo box gets the entry "a,b".
            ComboBox1.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox2.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox3.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox4.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox5.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox6.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox7.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox8.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox9.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox10.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox11.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox12.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox13.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox14.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox15.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox16.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox17.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox18.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox19.Items.Add(GYY(1) + "," + GYY(2))
            ComboBox20.Items.Add(GYY(1) + "," + GYY(2))

            Dim GBA As String
            ' CNT tracks the position of the current GenBunrui entry, so that
            ' TreeViewN.Nodes(0).Nodes(CNT) is the child created from that same entry.
            Dim CNT As Integer = 0


            ' The loop does not stop at the first match. If GenBunrui holds the same text twice,
            ' the record is added under both children; if no entry matches field 17, the record
            ' appears in the combo boxes but in no tree.
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView1.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            ' CNT must return to 0 before each tree's loop, or the next tree would be indexed past
            ' its last category child.
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView2.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView3.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView4.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView5.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView6.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView7.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView8.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView9.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView10.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView11.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView12.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView13.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView14.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView15.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView16.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView17.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView18.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView19.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next
            CNT = 0
            For Each GBA In GenBunrui
              If GYY(3) = GBA Then
                TreeView20.Nodes(0).Nodes(CNT).Nodes.Add(GYY(1) + "," + GYY(2))
              End If
              CNT = CNT + 1
            Next


          Next

          '閉じ込めた文字を戻す
          ComboBox1.Text = Set1A
          ' ComboBox2 through ComboBox20, like ComboBox1 above, get back the text saved before the
          ' items were cleared, and the saved value is restored even if it no longer matches any
          ' rebuilt entry.
          ComboBox2.Text = Set2A
          ComboBox3.Text = Set3A
          ComboBox4.Text = Set4A
          ComboBox5.Text = Set5A
          ComboBox6.Text = Set6A
          ComboBox7.Text = Set7A
          ComboBox8.Text = Set8A
          ComboBox9.Text = Set9A
          ComboBox10.Text = Set10A
          ComboBox11.Text = Set11A
          ComboBox12.Text = Set12A
          ComboBox13.Text = Set13A
          ComboBox14.Text = Set14A
          ComboBox15.Text = Set15A
          ComboBox16.Text = Set1Ar
          ComboBox17.Text = Set2Ar
          ComboBox18.Text = Set1As
          ComboBox19.Text = Set2As
          ComboBox20.Text = Set3As

          ' Only the items of ComboBox1 are measured. Because all twenty combo boxes hold the same
          ' items, that width fits each of them.
          Dim MaxWidth As Integer = 0

          For Each str As String In ComboBox1.Items

            ' TextRenderer.MeasureText returns the pixel size of the string in the given font, and
            ' Math.Max keeps the widest so far; the blank first item measures narrowest, so it
            ' does not affect the result.
            MaxWidth = Math.Max(MaxWidth, TextRenderer.MeasureText(str, ComboBox1.Font).Width)
          Next

          ' Twenty pixels are added to the widest text, so a widest entry of 180 pixels gives a
          ' MaxWidth of 200.
          MaxWidth += 20

          ' The width only grows. If ComboBox1 already has a drop-down width of at least MaxWidth,
          ' none of the combo boxes is changed, even when the entries have become shorter.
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
        Catch ex As Exception
          ' An error here leaves the controls partly rebuilt, and the saved combo box texts are
          ' not restored because Exit Sub skips them; the Finally block still runs first.
          MsgBox(ex.Message)
          Exit Sub
        Finally
          ' Both file numbers are closed on every path out of the inner Try, so a later call can
          ' open number 2 again.
          FileClose(1)
          FileClose(2)
        End Try
      Else
        ' This message is the only result when File6 is missing, and the controls keep their
        ' previous contents.
        MsgBox("自家製原材料がまだ登録されていません。(データファイルがありません)")
      End If
    Catch ex As Exception
      ' Only errors raised outside the inner Try reach this handler, which shows the exception
      ' message and then returns.
      MsgBox(ex.Message)
    End Try

  End Sub
End Class
