' Implements a search dialog that looks up ingredient names entered by the user among the items of
' combo boxes on Form3 and hands the chosen name back to Form3, and on selection also to Form1.
' Both the query and each candidate are passed through fKanaHan2Zen and the same set of
' kanji-variant replacements, and are then compared with culture-aware IndexOf, which ignores
' case, width, kana type, diacritics and symbols. Button1 steps through Form3.ComboBox1 one match
' at a time with a Yes/No/Cancel prompt. Button2 lists every match from Form3.ComboBox3 in
' TreeView1. TextBox2 holds a code from 38 to 57 that decides which Form3 combo box receives the
' chosen name.
Imports System.Globalization

Public Class Form9
    ''' <summary>
    ''' Converts half-width katakana to full-width and leaves every other character as it is, so
    ''' "ｱｲA" becomes "アイA" with the "A" still half-width.
    ''' </summary>
    Private Function fKanaHan2Zen(ByVal myString As String) As String
        Dim myFunction As String
        Dim myZenkaku As String = ""
        Dim myChar As String = ""
        Dim myKana As String = ""

        ' The Like range covers the half-width katakana block; a string with none of it, including
        ' an empty string, is returned unchanged without the loop.
        If myString Like "*[｡-ﾟ]*" Then
            For i = 0 To myString.Length - 1
                '１文字だけ取り出す
                myChar = myString(i)
                'その文字がカタカナならば
                If Asc(myChar) >= 161 AndAlso Asc(myChar) <= 223 Then
                    ' Asc gives the code in the system ANSI code page, where Shift-JIS puts
                    ' half-width katakana at the single bytes 161 to 223; consecutive ones are
                    ' collected into a run instead of being converted one by one.
                    myKana = myKana & myChar
                Else 'カタカナでない場合
                    'myKanaがあればまず全角にする
                    If myKana.Length > 0 Then
                        ' A non-katakana character ends the current run, so the run is widened and
                        ' appended before that character to keep the original order.
                        myZenkaku &= StrConv(myKana, vbWide)
                        myKana = ""
                    End If
                    'myCharを追加(全角・半角混在)
                    myZenkaku &= myChar
                End If
            Next

            'myKanaがあればまず全角にする
            If myKana.Length > 0 Then
                ' A run that reaches the end of the string has no following character to flush it,
                ' so it is widened here; for "Aｱ" this is what produces "Aア".
                myZenkaku &= StrConv(myKana, vbWide)
            End If

            myFunction = myZenkaku
        Else
            myFunction = myString
        End If

        Return myFunction
    End Function
    ''' <summary>
    ''' Walks Form3.ComboBox1 looking for items that contain the query and asks about each match in
    ''' turn. The accepted item is then put into the Form3 combo box chosen by TextBox2.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim myCompareInfo As CompareInfo = CultureInfo.CurrentCulture.CompareInfo
        Dim myVarA As String = ""
        Dim myVarB As String = ""
        ' The query is widened and the variant kanji 斎/齋/齊, 樂 and 邊/邉 are folded to 斉, 楽 and 辺, so
        ' that variant spellings match; each candidate below gets the identical treatment.
        myVarB = fKanaHan2Zen(TextBox1.Text)
        myVarB = myVarB.Replace("斎", "斉")
        myVarB = myVarB.Replace("齋", "斉")
        myVarB = myVarB.Replace("齊", "斉")
        myVarB = myVarB.Replace("樂", "楽")
        myVarB = myVarB.Replace("邊", "辺")
        myVarB = myVarB.Replace("邉", "辺")
        Dim myList As String = ""
        Dim searchResult As String = ""
        '検索用の文字列か入力されていない場合

        If TextBox1.Text = "" Then
            ' Only the raw text is tested, so a blank box stops here before any search or
            ' selection takes place.
            MsgBox("検索用の文字列を入力して下さい。", vbInformation + vbOKOnly, "お知らせ")
            Exit Sub
        End If
        ' The item count lets the No branch recognise the last item and report that nothing
        ' further was found.
        Dim secnt As Integer = 0
        For Each myList In Form3.ComboBox1.Items
            secnt = secnt + 1
        Next myList
        Dim secnt2 As Integer = 0

        For Each myList In Form3.ComboBox1.Items
            myVarA = fKanaHan2Zen(myList)
            myVarA = myVarA.Replace("斎", "斉")
            myVarA = myVarA.Replace("齋", "斉")
            myVarA = myVarA.Replace("齊", "斉")
            myVarA = myVarA.Replace("樂", "楽")
            myVarA = myVarA.Replace("邊", "辺")
            myVarA = myVarA.Replace("邉", "辺")
            secnt2 = secnt2 + 1
            ' The flag is reset for every item, so after the loop it reads "yes" only when the
            ' user accepted a match with Yes; a declined match does not carry over to later items.
            searchResult = ""

            ' -1 means no match. With these options, a query typed as half-width "ｻﾄｳ" becomes
            ' "サトウ" and still matches an item written "さとう", because kana type is ignored.
            If myCompareInfo.IndexOf(myVarA, myVarB,
            CompareOptions.IgnoreCase Or
             CompareOptions.IgnoreNonSpace Or
             CompareOptions.IgnoreSymbols Or
             CompareOptions.IgnoreWidth Or
             CompareOptions.IgnoreKanaType) <> -1 Then
                searchResult = "yes"
                ' Shows the original item text, not the normalized copy, and lets the user accept
                ' it, skip to the next match, or abandon the search.
                Select Case MsgBox("[" & myList & "]が見つかりました。この原材料を入力しますか？" & vbNewLine &
                                                                   vbNewLine &
                                                                   "[" & myList & "]を入力する場合は[はい]をクリックしてください。" & vbNewLine &
                                                                   "次の原材料を検索する場合は[いいえ]をクリックしてください。" & vbNewLine &
                                                                   "検索を中止する場合は[キャンセルをクリックしてください。", vbYesNoCancel, "検索結果")

                    Case = vbYes
                        ' Leaving the loop here keeps myList on the accepted item, which the
                        ' TextBox2 checks below then use.
                        Exit For
                    Case = vbNo
                        ' Declining the final item would otherwise fall out of the loop with an
                        ' empty flag. This reports not found directly and returns.
                        If secnt = secnt2 Then
                            MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                            Exit Sub
                        Else
                            Continue For
                        End If
                    Case = vbCancel
                        ' Cancel returns without touching any Form3 control.
                        Exit Sub
                End Select

            End If
        Next myList

        ' Each code from 38 to 52 selects the accepted item in ComboBox1 to ComboBox15 on Form3.
        ' Any other TextBox2 value skips every block, so nothing is selected and no message
        ' appears.
        If TextBox2.Text = "38" Then
            If searchResult = "yes" Then
                Form3.ComboBox1.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub
            End If
        End If
        If TextBox2.Text = "39" Then
            If searchResult = "yes" Then
                Form3.ComboBox2.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "40" Then
            If searchResult = "yes" Then
                Form3.ComboBox3.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "41" Then
            If searchResult = "yes" Then
                Form3.ComboBox4.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "42" Then
            If searchResult = "yes" Then
                Form3.ComboBox5.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "43" Then
            If searchResult = "yes" Then
                Form3.ComboBox6.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "44" Then
            If searchResult = "yes" Then
                Form3.ComboBox7.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "45" Then
            If searchResult = "yes" Then
                Form3.ComboBox8.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "46" Then
            If searchResult = "yes" Then
                Form3.ComboBox9.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "47" Then
            If searchResult = "yes" Then
                Form3.ComboBox10.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "48" Then
            If searchResult = "yes" Then
                Form3.ComboBox11.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "49" Then
            If searchResult = "yes" Then
                Form3.ComboBox12.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "50" Then
            If searchResult = "yes" Then
                Form3.ComboBox13.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "51" Then
            If searchResult = "yes" Then
                Form3.ComboBox14.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "52" Then
            If searchResult = "yes" Then
                Form3.ComboBox15.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        ' Codes 53 to 57 go to ComboBox15_1 to ComboBox15_5.
        If TextBox2.Text = "53" Then
            If searchResult = "yes" Then
                Form3.ComboBox15_1.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "54" Then
            If searchResult = "yes" Then
                Form3.ComboBox15_2.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "55" Then
            If searchResult = "yes" Then
                Form3.ComboBox15_3.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "56" Then
            If searchResult = "yes" Then
                Form3.ComboBox15_4.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
                Exit Sub

            End If
        End If
        If TextBox2.Text = "57" Then
            If searchResult = "yes" Then
                Form3.ComboBox15_5.SelectedItem = myList
            Else
                MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")

            End If
        End If

    End Sub

    ''' <summary>
    ''' Lists in TreeView1 every item of Form3.ComboBox3 that contains the query, using the same
    ''' normalization and comparison as Button1, but without prompting.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim myCompareInfo As CompareInfo = CultureInfo.CurrentCulture.CompareInfo
        Dim myVarA As String = ""
        Dim myVarB As String = ""
        Dim myVar As String = ""
        Dim searchResult As String = ""

        ' Clearing first means an empty query also leaves the tree empty rather than showing the
        ' previous results.
        TreeView1.Nodes.Clear()

        '検索用の文字列か入力されていない場合
        If TextBox3.Text = "" Then
            MsgBox("検索用の文字列を入力して下さい。", vbInformation + vbOKOnly, "お知らせ")
            Exit Sub
        End If

        ' The replacements run in a different order than in Button1. No replacement creates a
        ' character that another one replaces, so the folded text is the same.
        myVarB = fKanaHan2Zen(TextBox3.Text)
        myVarB = myVarB.Replace("樂", "楽")
        myVarB = myVarB.Replace("齊", "斉")
        myVarB = myVarB.Replace("斎", "斉")
        myVarB = myVarB.Replace("齋", "斉")
        myVarB = myVarB.Replace("邊", "辺")
        myVarB = myVarB.Replace("邉", "辺")

        ' The candidates always come from ComboBox3, whatever code TextBox2 holds.
        For Each searchResult In Form3.ComboBox3.Items
            myVarA = fKanaHan2Zen(searchResult)
            myVarA = myVarA.Replace("樂", "楽")
            myVarA = myVarA.Replace("齊", "斉")
            myVarA = myVarA.Replace("斎", "斉")
            myVarA = myVarA.Replace("齋", "斉")
            myVarA = myVarA.Replace("邊", "辺")
            myVarA = myVarA.Replace("邉", "辺")
            If myCompareInfo.IndexOf(myVarA, myVarB,
            CompareOptions.IgnoreCase Or
             CompareOptions.IgnoreNonSpace Or
             CompareOptions.IgnoreSymbols Or
             CompareOptions.IgnoreWidth Or
             CompareOptions.IgnoreKanaType) <> -1 Then
                ' Each match becomes a root node holding the original item text, so later handlers
                ' can select it by exact text.
                TreeView1.Nodes.Add(searchResult)
                myVar = "yes"

            End If
        Next searchResult
        ' The "no data" message is added as an ordinary node. Selecting or double-clicking it
        ' passes its text on just like a real result.
        If myVar = "" Then
            TreeView1.Nodes.Add("該当するデータがありません。")
        End If

    End Sub

    ''' <summary>
    ''' Copies the selected node's text into the Form3 combo box that TextBox2's code picks, using
    ''' the same 38 to 57 mapping as Button1.
    ''' </summary>
    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Try

            If TextBox2.Text = "38" Then
                ' SelectedNode is read rather than the node in the event arguments. If it is
                ' Nothing, reading Text throws, and the handler below reports the exception.
                Form3.ComboBox1.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "39" Then
                Form3.ComboBox2.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "40" Then
                Form3.ComboBox3.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "41" Then
                Form3.ComboBox4.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "42" Then
                Form3.ComboBox5.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "43" Then
                Form3.ComboBox6.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "44" Then
                Form3.ComboBox7.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "45" Then
                Form3.ComboBox8.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "46" Then
                Form3.ComboBox9.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "47" Then
                Form3.ComboBox10.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "48" Then
                Form3.ComboBox11.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "49" Then
                Form3.ComboBox12.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "50" Then
                Form3.ComboBox13.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "51" Then
                Form3.ComboBox14.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "52" Then
                Form3.ComboBox15.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "53" Then
                Form3.ComboBox15_1.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "54" Then
                Form3.ComboBox15_2.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "55" Then
                Form3.ComboBox15_3.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "56" Then
                Form3.ComboBox15_4.SelectedItem = TreeView1.SelectedNode.Text
            End If
            If TextBox2.Text = "57" Then
                Form3.ComboBox15_5.SelectedItem = TreeView1.SelectedNode.Text
            End If

        Catch ex As Exception
            ' Any exception from a selection is shown as a message, and the handler returns
            ' without further changes.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the newly selected node into a list on Form1, choosing the list by what the node
    ''' text contains.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            ' Text containing HalfItemNameIni goes to ListBox7; all other text, whether or not it
            ' contains JikaGenNameIni, ends up in ListBox2, since both remaining branches are
            ' identical.
            If TreeView1.SelectedNode.Text.Contains(HalfItemNameIni) Then
                ' Setting SelectedIndex to -1 drops the list's previous selection before the node
                ' text is assigned as the selected item.
                Form1.ListBox7.SelectedIndex = -1
                Form1.ListBox7.SelectedItem = TreeView1.SelectedNode.Text
            ElseIf TreeView1.SelectedNode.Text.Contains(JikaGenNameIni) Then
                Form1.ListBox2.SelectedIndex = -1
                Form1.ListBox2.SelectedItem = TreeView1.SelectedNode.Text
            Else
                Form1.ListBox2.SelectedIndex = -1
                Form1.ListBox2.SelectedItem = TreeView1.SelectedNode.Text
            End If
        Catch ex As Exception
            ' Errors from Form1's lists or the Contains checks are shown to the user instead of
            ' propagating out of the event.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
