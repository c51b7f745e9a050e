''' <summary>
''' Lets the user search the entries of a main-screen list box and selects each match in that list.
''' When the form is shown, it copies those entries into its own ListBox1. Button1 normalizes the
''' keyword and each entry the same way, then compares them with a culture-aware search. The code
''' assumes ListBox1 keeps the same order as the Mokuhyo() list, because a match's position is
''' reused as an index into it.
''' </summary>
Public Class Form8

    ''' <summary>
    ''' 検索する主画面の一覧。Form22 (単品料理) と Form4 (メニュー) はこれを差し替えます。
    ''' </summary>
    Protected Overridable Function Mokuhyo() As ListBox
        Return Form1.ListBox2
    End Function

    '【関数】
    '機能    : JIS半角カタカナから全角カタカナへの変換
    '入力    : myString     半角カタカナを含む文字列
    '出力    : sRtn         半角カタカナを全角に変換した文字列
    Private Function fKanaHan2Zen(ByVal myString As String) As String
        Dim sRtn As String = ""             '戻り値
        Dim intLen As Integer               '文字数カウント
        Dim strTmp As String = ""           '１文字ずつ取得用
        Dim strLast_han_conv As String = "" '全角に変換する前の半角カタカナを保持する
        ' Strings with no half-width katakana are returned unchanged.
        If myString Like "*[｡-ﾟ]*" Then
            For intLen = 0 To myString.Length - 1
                strTmp = myString(intLen)
                ' Characters whose Asc code is 161 to 223 are collected into one run, not
                ' converted one by one. StrConv can then join a voiced mark with the kana before
                ' it. For example, "ｶﾞ" becomes the single character "ガ".
                Select Case Asc(strTmp)
                    Case 161 To 223
                        strLast_han_conv &= strTmp
                    Case Else
                        If strLast_han_conv.Length > 0 Then
                            sRtn &= (StrConv(strLast_han_conv, vbWide))
                            strLast_han_conv = ""
                        End If
                        sRtn &= (strTmp)
                End Select
            Next
            ' Converts a run that reaches the end of the string, which the loop never flushes.
            If strLast_han_conv.Length > 0 Then
                sRtn &= (StrConv(strLast_han_conv, vbWide))
            End If
        Else
            Return myString
        End If
        Return sRtn
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim comp As System.Globalization.CompareInfo = System.Globalization.CultureInfo.CurrentCulture.CompareInfo
            Dim ListBoxItem4 As String = ""
            Dim Keyword As String = ""
            Dim ListBoxItem As String
            Dim TF As String
            Keyword = fKanaHan2Zen(TextBox1.Text)
            ' Maps kanji variants to a single form, so "齋藤" matches "斉藤". Entries get the same
            ' replacements in the loop below, so both lists must be changed together.
            Keyword = Keyword.Replace("斎", "斉")
            Keyword = Keyword.Replace("齋", "斉")
            Keyword = Keyword.Replace("齊", "斉")
            Keyword = Keyword.Replace("樂", "楽")
            Keyword = Keyword.Replace("邊", "辺")
            Keyword = Keyword.Replace("邉", "辺")
            ListBoxItem = ""
            TF = ""
            If TextBox1.Text = "" Then
                MsgBox("検索用の文字列を入力して下さい。", vbInformation, "お知らせ")
                Exit Sub
            End If
            ' The total count lets the loop tell when the match it just showed was the last entry.
            Dim MaxCount As Integer = 0
            For Each ListBoxItem In ListBox1.Items
                MaxCount += 1
            Next
            Dim Count As Integer = 0
            For Each ListBoxItem In ListBox1.Items
                ListBoxItem4 = fKanaHan2Zen(ListBoxItem)
                ListBoxItem4 = ListBoxItem4.Replace("斎", "斉")
                ListBoxItem4 = ListBoxItem4.Replace("齋", "斉")
                ListBoxItem4 = ListBoxItem4.Replace("齊", "斉")
                ListBoxItem4 = ListBoxItem4.Replace("樂", "楽")
                ListBoxItem4 = ListBoxItem4.Replace("邊", "辺")
                ListBoxItem4 = ListBoxItem4.Replace("邉", "辺")
                Count += 1
                TF = ""
                If comp.IndexOf(ListBoxItem4, Keyword, System.Globalization.CompareOptions.IgnoreCase Or
                                                       System.Globalization.CompareOptions.IgnoreKanaType Or
                                                       System.Globalization.CompareOptions.IgnoreNonSpace Or
                                                       System.Globalization.CompareOptions.IgnoreSymbols Or
                                                       System.Globalization.CompareOptions.IgnoreWidth) <> -1 Then
                    TF = "yes"
                    ' Uses Count - 1 as the row index in Mokuhyo(). SelectedItem then selects by
                    ' the entry's original, unnormalized text.
                    Mokuhyo().SetSelected(Count - 1, False)
                    Mokuhyo().SelectedItem = ListBoxItem
                    If MsgBox("[" & ListBoxItem & "]が見つかりました。次を検索しますか？", vbYesNo, "検索結果") = vbYes Then
                        ' The user asked for the next match, but nothing is left after the last
                        ' entry.
                        If MaxCount = Count Then
                            MsgBox("見つかりませんでした。", vbInformation, "お知らせ")
                            Exit Sub
                        End If
                    Else
                        ' Answering No stops the search and keeps the current selection in the
                        ' main list.
                        Exit For
                    End If
                End If
            Next
            If TF = "" Then
                MsgBox("見つかりませんでした。", vbInformation, "お知らせ")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form8_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            Dim ListBoxItem As String = ""
            ' Each entry is added as its text, in the main list's order, which the search relies
            ' on.
            For Each ListBoxItem In Mokuhyo().Items
                Me.ListBox1.Items.Add(ListBoxItem)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
