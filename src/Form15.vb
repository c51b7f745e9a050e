' Searches the ingredient names in a target ComboBox on another form and puts the name the user
' picks into that ComboBox. Mokuhyo maps the number in TextBox2 to a ComboBox on Form12 by name,
' and Form14 overrides only that mapping. Both search buttons compare names after Seiki widens
' half-width katakana and folds variant kanji. Icchi then does a culture-aware substring test that
' ignores case, width, kana type, symbols and diacritics. Button1 asks about each hit in turn,
' while Button2 lists every hit in TreeView1, where a double-click fills the target and a
' selection shows the page on Form1.
Imports System.Globalization

''' <summary>
''' 自家製原材料の登録 (Form12) の原材料欄を探す検索画面。Form9 (メニューの登録用) と同じ検索で、
''' 呼び出し元の S ボタンの番号 (TextBox2) が入力先の欄を決めます。38～57 が ComboBox1～ComboBox20
''' に当たります。Form10・Form14・Form21 は入力先 (Mokuhyo) だけを差し替えます。
''' </summary>
Public Class Form15

    ''' <summary>
    ''' TextBox2 の番号に当たる入力先の欄。番号が範囲外なら Nothing で、何も入力しません。
    ''' </summary>
    Protected Overridable Function Mokuhyo() As ComboBox
        ' Example: TextBox2 "38" gives ComboBox1 and "57" gives ComboBox20. A non-numeric value
        ' makes Val return 0, which gives "ComboBox-37", and Ran returns Nothing when no control
        ' has the name.
        Return Ran(Form12, "ComboBox" & (Val(TextBox2.Text) - 37))
    End Function

    Protected Function Ran(ByVal f As Form, ByVal name As String) As ComboBox
        ' Passing True also searches nested containers, so the ComboBox may sit inside a panel.
        ' The first match is cast, and the cast throws if that control is not a ComboBox.
        Dim c As Control() = f.Controls.Find(name, True)
        If c.Length = 0 Then Return Nothing
        Return CType(c(0), ComboBox)
    End Function

    ''' <summary>
    ''' 半角カタカナを全角にし、異体字をそろえます (Form9 と同じ)。
    ''' </summary>
    Private Function Seiki(ByVal myString As String) As String
        Dim myZenkaku As String = ""
        Dim myKana As String = ""
        For Each myChar As Char In myString
            ' This range is the half-width katakana block. Runs are collected and converted
            ' together, so a kana and its following half-width voiced mark become one full-width
            ' character, for example ｶﾞ becomes ガ.
            If myChar >= "｡"c And myChar <= "ﾟ"c Then
                myKana &= myChar
            Else
                If myKana.Length > 0 Then myZenkaku &= StrConv(myKana, vbWide)
                myKana = ""
                myZenkaku &= myChar
            End If
        Next
        If myKana.Length > 0 Then myZenkaku &= StrConv(myKana, vbWide)
        ' Folding variant kanji lets 齋藤 and 斉藤 match each other.
        Return myZenkaku.Replace("斎", "斉").Replace("齋", "斉").Replace("齊", "斉").Replace("樂", "楽").Replace("邊", "辺").Replace("邉", "辺")
    End Function

    Private Function Icchi(ByVal myList As String, ByVal Keyword As String) As Boolean
        ' Both strings are normalized the same way. Any position other than -1 counts as a match.
        Return CultureInfo.CurrentCulture.CompareInfo.IndexOf(Seiki(myList), Seiki(Keyword),
            CompareOptions.IgnoreCase Or CompareOptions.IgnoreNonSpace Or CompareOptions.IgnoreSymbols Or
            CompareOptions.IgnoreWidth Or CompareOptions.IgnoreKanaType) <> -1
    End Function

    ''' <summary>
    ''' 見つかった名前を1つずつ聞き、[はい]の名前を入力先の欄に入れます。
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("検索用の文字列を入力して下さい。", vbInformation + vbOKOnly, "お知らせ")
            Exit Sub
        End If
        Dim Ran1 As ComboBox = Mokuhyo()
        If Ran1 Is Nothing Then Exit Sub
        For Each myList As String In Ran1.Items
            If myList <> "" AndAlso Icchi(myList, TextBox1.Text) Then
                ' [はい] fills the target and stops, [いいえ] moves on, and [キャンセル] stops silently.
                ' Only running past the last item reaches the not-found message.
                Select Case MsgBox("[" & myList & "]が見つかりました。この原材料を入力しますか？" & vbNewLine &
                                   vbNewLine &
                                   "[" & myList & "]を入力する場合は[はい]をクリックしてください。" & vbNewLine &
                                   "次の原材料を検索する場合は[いいえ]をクリックしてください。" & vbNewLine &
                                   "検索を中止する場合は[キャンセルをクリックしてください。", vbYesNoCancel, "検索結果")
                    Case vbYes
                        Ran1.SelectedItem = myList
                        Exit Sub
                    Case vbCancel
                        Exit Sub
                End Select
            End If
        Next
        MsgBox("見つかりませんでした。", vbInformation + vbOKOnly, "お知らせ")
    End Sub

    ''' <summary>
    ''' 見つかった名前をすべてツリーに並べます。ダブルクリックで入力します。
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The tree is cleared before validation, so a list from the previous search never remains.
        TreeView1.Nodes.Clear()
        If TextBox3.Text = "" Then
            MsgBox("検索用の文字列を入力して下さい。", vbInformation + vbOKOnly, "お知らせ")
            Exit Sub
        End If
        Dim Ran1 As ComboBox = Mokuhyo()
        If Ran1 IsNot Nothing Then
            For Each myList As String In Ran1.Items
                If myList <> "" AndAlso Icchi(myList, TextBox3.Text) Then TreeView1.Nodes.Add(myList)
            Next
        End If
        If TreeView1.Nodes.Count = 0 Then
            TreeView1.Nodes.Add("該当するデータがありません。")
        End If
    End Sub

    Private Sub TreeView1_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseDoubleClick
        Try
            Dim Ran1 As ComboBox = Mokuhyo()
            ' The Try catches failures such as there being no selected node.
            If Ran1 IsNot Nothing Then Ran1.SelectedItem = TreeView1.SelectedNode.Text
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 選んだ名前のページを主画面に表示します。単品料理は ListBox7、それ以外は ListBox2 です。
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Try
            If TreeView1.SelectedNode.Text.Contains(HalfItemNameIni) Then
                ' Resetting to -1 first means that choosing the same name again still changes the
                ' selection.
                Form1.ListBox7.SelectedIndex = -1
                Form1.ListBox7.SelectedItem = TreeView1.SelectedNode.Text
            Else
                Form1.ListBox2.SelectedIndex = -1
                Form1.ListBox2.SelectedItem = TreeView1.SelectedNode.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
