' Registers the licence key typed into TextBox1 with RemoteDatabase and records it in licenceFile.
' The click handler reads the last line of licenceFile as comma-separated fields, fetches the
' server's XML record for the typed key, and then takes one of three paths: first registration
' when no file exists, re-registration when the stored key equals the typed one, or adding the new
' key's term onto a different stored key. Each path posts the resulting expiry to RemoteDatabase,
' overwrites licenceFile with one line, picks the next screen and calls Fooddb_Download. The Shown
' and Closed handlers keep Form1 disabled while this form is open, and TextBox2 set to "done"
' tells the Closed handler not to close Form1.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Text
Imports System.Xml

Public Class LicenceSend

    ''' <summary>
    ''' Every rejection ends with Exit Sub before anything is posted or written. Any exception from
    ''' the network, XML parsing or a date conversion falls to the Catch at the end, which shows its
    ''' message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If TextBox1.Text = "" Then
                MsgBox("ライセンスキーを入力してください。", , "お知らせ")
                Exit Sub
            End If
            ' Ensures AppDataDir exists before licenceFile is read or written below.
            If Not My.Computer.FileSystem.DirectoryExists(AppDataDir) Then
                My.Computer.FileSystem.CreateDirectory(AppDataDir)
            End If
            '無料体験版を再び登録(シンプル)
            If IO.File.Exists(licenceFile) AndAlso (Regex.IsMatch(TextBox1.Text, "^(\d+)m-") Or Regex.IsMatch(TextBox1.Text, "^(\d+)y-")) Then
                ' A trial key starts with digits followed by m- or y-, for example 3m- or 1y-.
                ' Such a key is refused whenever licenceFile already exists, whatever the file
                ' contains.
                MsgBox("無料体験ライセンスは、初めてのライセンス認証にしか使えません。", , "お知らせ")
                Exit Sub
            End If

            ' Each LineInput overwrites fileReader, so only the last line of the file survives.
            ' The writers below produce a single line.
            Dim fileReader As String
            fileReader = ""
            If IO.File.Exists(licenceFile) Then
                FileOpen(1, licenceFile, OpenMode.Input)
                Do Until EOF(1)
                    fileReader = LineInput(1)
                Loop
                FileClose(1)
            Else
                ' With no file, eight commas split into nine empty fields, so result(0) to
                ' result(8) all exist and compare equal to "".
                fileReader = ",,,,,,,,"

            End If
            Dim result() As String
            ' Field positions, as written below: 0 is the key, 1 is the random BrNumber, 2 is the
            ' expiry text, 3 is the version, and the rest are empty.
            result = Split(fileReader, ",")

            ' The typed key is URL-encoded into a GET query with mode=xml. The reply is read for
            ' licence_key, pc_code, kigen, finished and status elements.
            Dim newurl As String = RemoteDatabase & "?mode=xml&licence_key=" + WebUtility.UrlEncode(TextBox1.Text)
            Dim downloadedInfo As String
            Dim licence_keyStr As String = ""
            Dim pc_codeStr As String = ""
            Dim kigenStr As String = ""
            Dim finishedStr As String = ""
            Dim statusStr As String = ""
            Dim HttpClient As System.Net.WebClient
            HttpClient = New System.Net.WebClient()
            HttpClient.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
            HttpClient.Encoding = System.Text.Encoding.Default
            ' This is a blocking call on the UI thread. An HTTP or connection failure throws and
            ' ends in the Catch below.
            downloadedInfo = HttpClient.DownloadString(newurl)
            HttpClient.Dispose()

            Dim CreditData As XmlDocument = New System.Xml.XmlDocument
            ' With no resolver, loading the server's reply cannot fetch external DTDs or entities.
            CreditData.XmlResolver = Nothing

            CreditData.LoadXml(downloadedInfo)

            Dim root As System.Xml.XmlElement = CreditData.DocumentElement
            ' GetElementsByTagName searches all descendants and only the first match is read. A
            ' missing element leaves its string as "".
            Dim licence_keyNode As XmlNodeList = root.GetElementsByTagName("licence_key")
            If licence_keyNode.Count > 0 Then
                licence_keyStr = licence_keyNode.Item(0).InnerText
            End If
            Dim pc_codeNode As XmlNodeList = root.GetElementsByTagName("pc_code")
            If pc_codeNode.Count > 0 Then
                pc_codeStr = pc_codeNode.Item(0).InnerText
            End If
            Dim kigenNode As XmlNodeList = root.GetElementsByTagName("kigen")
            If kigenNode.Count > 0 Then
                kigenStr = kigenNode.Item(0).InnerText
                Dim datekigen As Date
                ' An empty kigen means the server holds no expiry for the key. A non-empty value
                ' that does not parse stops here with message (1), before the CDate calls below
                ' could throw on it.
                If kigenStr <> "" And Date.TryParse(kigenStr, datekigen) = False Then
                    MsgBox("期限の情報が日付データに変換できません。(1)")
                    Exit Sub
                End If
            End If
            Dim finishedNode As XmlNodeList = root.GetElementsByTagName("finished")
            If finishedNode.Count > 0 Then
                finishedStr = finishedNode.Item(0).InnerText
            End If
            Dim statusNode As XmlNodeList = root.GetElementsByTagName("status")
            If statusNode.Count > 0 Then
                statusStr = statusNode.Item(0).InnerText
            End If

            Dim moyoriMD As String
            ' An empty licence_key means the server returned no matching record. A finished value
            ' of "finished" marks a key that is no longer valid.
            If licence_keyStr = "" Then
                MsgBox("一致するライセンスキーがありません。無効なライセンスキーです。", , "お知らせ")
                Exit Sub
            ElseIf finishedStr = "finished" Then
                MsgBox("このライセンスキーはすでに失効しています。", , "お知らせ")
                Exit Sub
            End If
            Dim BrNumber As Integer
            Dim rnd As System.Random = New System.Random
            ' Random.Next excludes its upper bound, so BrNumber is a nine-digit number from
            ' 100000000 to 999999998. It is posted as licence_num and stored as field 1, which is
            ' later compared with the server's pc_code.
            BrNumber = rnd.Next(100000000, 999999999)
            Dim todayDate As Date
            Dim kigen As Date
            ' The default expiry is one year from today. The key prefix may replace it just below.
            todayDate = Date.Parse(CStr(Today))
            kigen = todayDate.AddYears(1)
            ' The prefix sets the term: a key "6m-..." gives today plus 6 months and "2y-..."
            ' gives today plus 2 years. Both patterns are anchored at the start, so at most one
            ' matches, and a non-matching group's Value is "".
            Dim mReg As Regex = New Regex("^(\d+)m-", RegexOptions.IgnoreCase)
            Dim mGroup As Match = mReg.Match(licence_keyStr)
            Dim mMonth As String = mGroup.Groups(1).Value
            Dim yReg As Regex = New Regex("^(\d+)y-", RegexOptions.IgnoreCase)
            Dim yGroup As Match = yReg.Match(licence_keyStr)
            Dim yYear As String = yGroup.Groups(1).Value
            If mMonth <> "" Then
                kigen = todayDate.AddMonths(CInt(mMonth))
            End If
            If yYear <> "" Then
                kigen = todayDate.AddYears(CInt(yYear))
            End If
            ' Round-tripping through yyyy/MM/dd drops any time of day, so the date comparisons
            ' below work by whole days.
            todayDate = CDate(todayDate.ToString("yyyy/MM/dd"))
            kigen = CDate(kigen.ToString("yyyy/MM/dd"))
            If kigenStr <> "" Then
                ' A server expiry earlier than today rejects the key. An expiry equal to today
                ' still passes this check.
                If CDate(kigenStr) < todayDate Then
                    MsgBox("入力したライセンスキーはすでに期限が切れていて、期限は、" & kigenStr & "です。", , "お知らせ")
                    Exit Sub
                End If
            End If

            ' Path 1, first registration on this PC. If the server already holds a live expiry,
            ' the key was registered elsewhere, and after the user confirms, that expiry replaces
            ' the computed kigen, so a moved licence keeps its remaining term.
            If Not IO.File.Exists(licenceFile) Then
                If kigenStr <> "" Then
                    If CDate(kigenStr) >= todayDate Then
                        If MsgBox("入力したライセンスキーはすでに別のパソコンに登録されていて、期限は、" & kigenStr & "です。この期限が適応されます。別のパソコンからライセンスを移動した場合は、別のパソコンでは使用できなくなります。" & vbCrLf & vbCrLf & "このライセンスキーを登録しますか？", MsgBoxStyle.YesNo, "お知らせ") = vbNo Then
                            Exit Sub
                        End If
                        kigen = CDate(kigenStr)
                    End If
                End If
                Dim Encoder As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
                Dim PostDataStr As String
                ' edition_num is sent empty. version_num carries NewProVersion, and kigen is
                ' formatted by CStr in the current culture.
                PostDataStr = "mode=licence_write_from_user&licence_key=" + WebUtility.UrlEncode(TextBox1.Text) + "&licence_num=" + CStr(BrNumber) + "&kigen=" + CStr(kigen) + "&edition_num=" + "" + "&version_num=" & NewProVersion

                Dim HttpClient7 As System.Net.WebClient = New System.Net.WebClient()
                HttpClient7.Encoding = Encoder
                HttpClient7.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
                HttpClient7.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
                ' The body is encoded as Shift_JIS and the reply is ignored. The post comes before
                ' the local write, so a failed post leaves licenceFile absent.
                HttpClient7.UploadString(RemoteDatabase, PostDataStr)
                HttpClient7.Dispose()
                ' The stored version and NewProVersion are compared as strings, and the larger one
                ' is kept. An empty stored version or a smaller one becomes NewProVersion, while
                ' an equal or greater one stays as result(3).
                Dim neoproversion As String = result(3)
                If result(3) <> "" Then
                    If result(3) < NewProVersion Then
                        neoproversion = NewProVersion
                    ElseIf result(3) = NewProVersion Then
                        neoproversion = result(3)
                    End If
                Else
                    neoproversion = NewProVersion
                End If
                ' The line has nine fields, key, BrNumber, kigen, version and five empty ones,
                ' matching the shape of the eight-comma default.
                moyoriMD = TextBox1.Text + "," + CStr(BrNumber) & "," & CStr(kigen) & "," & neoproversion & ",,,,,"
                ' OpenMode.Output truncates the file, so this line replaces all previous content.
                FileOpen(2, licenceFile, OpenMode.Output)
                Print(2, moyoriMD)
                FileClose(2)

                ' The next screen depends on two things. A missing KyodakuDoneFile shows
                ' SplashScreen1. Otherwise a Config1 other than 税抜き or 税込み shows Form26, and else
                ' Form1 is activated. TextBox2 is set to "done" before Me.Close so that the Closed
                ' handler keeps Form1 open.
                If MessageBox.Show("ライセンスキーを登録しました。", "お知らせ", MessageBoxButtons.OK, MessageBoxIcon.Asterisk) = System.Windows.Forms.DialogResult.OK Then
                    Form1.Enabled = True
                    TextBox2.Text = "done"
                    If Not My.Computer.FileSystem.FileExists(KyodakuDoneFile) Then
                        SplashScreen1.Show()
                        SplashScreen1.Activate()
                    Else
                        If Config1 <> "税抜き" And Config1 <> "税込み" Then
                            Form26.Show()
                            Form26.Activate()
                        Else
                            Form1.Activate()
                        End If
                    End If
                    Fooddb_Download()
                    Me.Close()
                End If

            ElseIf result(0) = TextBox1.Text Then
                '初回入力時以外の本登録時
                If kigenStr <> "" Then
                    ' Path 2, the typed key equals the stored key. With a live server expiry, a
                    ' pc_code that differs from stored field 1 means the key sits on another PC,
                    ' and the user must confirm taking it over. A matching pc_code means it is
                    ' already registered here, so the handler stops with TextBox2 marked "done".
                    If CDate(kigenStr) >= todayDate And result(1) <> pc_codeStr Then
                        If MsgBox("入力したライセンスキーはすでに別のパソコンに登録されていて、期限は、" & kigenStr & "です。この期限が適応されます。別のパソコンからライセンスを移動した場合は、別のパソコンでは使用できなくなります。" & vbCrLf & vbCrLf & "このライセンスキーを登録しますか？", MsgBoxStyle.YesNo, "お知らせ") = vbNo Then
                            Exit Sub
                        End If
                    ElseIf CDate(kigenStr) >= todayDate And result(1) = pc_codeStr Then
                        MsgBox("入力したライセンスキーはすでにこのパソコンに登録されています。", , "お知らせ")
                        TextBox2.Text = "done"
                        Exit Sub
                    End If
                Else
                    ' With no server expiry yet, the computed term is used, and it is then posted
                    ' and written as text.
                    kigenStr = CStr(kigen)
                End If

                Dim Encoder As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
                Dim PostDataStr As String
                ' Here the expiry comes from kigenStr, either the server's own text or the
                ' computed date, and it is URL-encoded before posting.
                PostDataStr = "mode=licence_write_from_user&licence_key=" + WebUtility.UrlEncode(TextBox1.Text) + "&licence_num=" + CStr(BrNumber) + "&kigen=" + WebUtility.UrlEncode(CStr(kigenStr)) + "&edition_num=" + "" + "&version_num=" & NewProVersion

                Dim HttpClient7 As System.Net.WebClient = New System.Net.WebClient()
                HttpClient7.Encoding = Encoder
                HttpClient7.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
                HttpClient7.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
                HttpClient7.UploadString(RemoteDatabase, PostDataStr)
                HttpClient7.Dispose()
                Dim neoproversion As String = result(3)
                If result(3) <> "" Then
                    If result(3) < NewProVersion Then
                        neoproversion = NewProVersion
                    ElseIf result(3) = NewProVersion Then
                        neoproversion = result(3)
                    End If
                Else
                    neoproversion = NewProVersion
                End If
                moyoriMD = TextBox1.Text + "," + CStr(BrNumber) & "," & kigenStr & "," & neoproversion & ",,,,,"
                FileOpen(2, licenceFile, OpenMode.Output)
                Print(2, moyoriMD)
                FileClose(2)

                If MessageBox.Show("ライセンスキーを登録しました。", "お知らせ", MessageBoxButtons.OK, MessageBoxIcon.Asterisk) = System.Windows.Forms.DialogResult.OK Then
                    Form1.Enabled = True
                    TextBox2.Text = "done"
                    If Not My.Computer.FileSystem.FileExists(KyodakuDoneFile) Then
                        SplashScreen1.Show()
                        SplashScreen1.Activate()
                    Else
                        If Config1 <> "税抜き" And Config1 <> "税込み" Then
                            Form26.Show()
                            Form26.Activate()
                        Else
                            Form1.Activate()
                        End If
                    End If
                    Fooddb_Download()
                    Me.Close()
                End If
            ElseIf result(0) <> TextBox1.Text Then
                ' Path 3, a different key is stored. The server is queried again for the stored
                ' key, result(0), to learn its expiry and state, so the new key's term can be
                ' added onto it.
                Dim newurl2 As String = RemoteDatabase & "?mode=xml&licence_key=" & WebUtility.UrlEncode(result(0))
                Dim licence_keyStr2 As String = ""
                Dim pc_codeStr2 As String = ""
                Dim kigenStr2 As String = ""
                Dim finishedStr2 As String = ""
                Dim HttpClient2 As System.Net.WebClient
                HttpClient2 = New System.Net.WebClient()
                HttpClient2.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
                HttpClient2.Encoding = System.Text.Encoding.Default
                Dim downloadedInfo2 As String = HttpClient2.DownloadString(newurl2)
                HttpClient2.Dispose()
                Dim CreditData2 As XmlDocument = New System.Xml.XmlDocument
                CreditData2.XmlResolver = Nothing
                CreditData2.LoadXml(downloadedInfo2)
                Dim root2 As System.Xml.XmlElement = CreditData2.DocumentElement
                Dim licence_keyNode2 As XmlNodeList = root2.GetElementsByTagName("licence_key")
                If licence_keyNode2.Count > 0 Then
                    licence_keyStr2 = licence_keyNode2.Item(0).InnerText
                End If
                Dim pc_codeNode2 As XmlNodeList = root2.GetElementsByTagName("pc_code")
                If pc_codeNode2.Count > 0 Then
                    pc_codeStr2 = pc_codeNode2.Item(0).InnerText
                End If
                Dim kigenNode2 As XmlNodeList = root2.GetElementsByTagName("kigen")
                If kigenNode2.Count > 0 Then
                    kigenStr2 = kigenNode2.Item(0).InnerText
                    Dim d2 As Date
                    ' The same parse guard as message (1), but for the stored key's expiry.
                    If kigenStr2 <> "" And Date.TryParse(kigenStr2, d2) = False Then
                        MsgBox("期限の情報が日付データに変換できません。(2)")
                        Exit Sub
                    End If
                End If
                Dim finishedNode2 As XmlNodeList = root2.GetElementsByTagName("finished")
                If finishedNode2.Count > 0 Then
                    finishedStr2 = finishedNode2.Item(0).InnerText
                End If
                Dim statusNode2 As XmlNodeList = root2.GetElementsByTagName("status")
                If statusNode2.Count > 0 Then
                    ' The stored key's status overwrites statusStr. Neither status value is read
                    ' after this point.
                    statusStr = statusNode2.Item(0).InnerText
                End If
                ' mMonth2 and yYear2 come from the stored key's prefix. They are used only when
                ' the server has no expiry for that key.
                Dim mReg2 As Regex = New Regex("^(\d+)m-", RegexOptions.IgnoreCase)
                Dim mGroup2 As Match = mReg2.Match(licence_keyStr2)
                Dim mMonth2 As String = mGroup2.Groups(1).Value
                Dim yReg2 As Regex = New Regex("^(\d+)y-", RegexOptions.IgnoreCase)
                Dim yGroup2 As Match = yReg2.Match(licence_keyStr2)
                Dim yYear2 As String = yGroup2.Groups(1).Value
                Dim toukoukanoumadedaysuu As Long
                Dim toukoukanoumadeday As String
                Dim mainkigen As Date
                Dim mainkigenDotted As String
                toukoukanoumadeday = ""
                mainkigenDotted = ""
                ' Case A, the typed key already has a server expiry. Its remaining days are added
                ' onto the stored key's expiry. For example, 30 days left on the new key and 100
                ' days on the stored key give kigen at today plus 130 days. If the stored key is
                ' finished, expired or unparsable, kigen is simply the new key's own expiry.
                If kigenStr <> "" Then
                    toukoukanoumadeday = kigenStr
                    If CDate(kigenStr) > todayDate Then
                        Dim olddate As Date = CDate(kigenStr)
                        ' The day count is positive here, because olddate is later than todayDate.
                        toukoukanoumadedaysuu = DateDiff(DateInterval.Day, todayDate, olddate)
                        If finishedStr2 = "finished" Then
                            mainkigenDotted = "失効"
                            kigen = CDate(kigenStr)
                            kigen = CDate(kigen.ToString("yyyy/MM/dd"))
                        ElseIf kigenStr2 <> "" Then
                            Dim d As Date
                            If Date.TryParse(kigenStr2, d) = False Then
                                mainkigenDotted = "日付変換不可"
                                kigen = CDate(kigenStr)
                            ElseIf CDate(kigenStr2) > todayDate Then
                                mainkigen = CDate(kigenStr2)
                                mainkigenDotted = kigenStr2
                                kigen = mainkigen.AddDays(toukoukanoumadedaysuu)
                                kigen = CDate(kigen.ToString("yyyy/MM/dd"))
                            Else
                                mainkigenDotted = "期限切れ"
                                kigen = CDate(kigenStr)
                            End If
                        ElseIf kigenStr2 = "" Then
                            ' The stored key has no server expiry, so its expiry is taken as its
                            ' prefix term counted from today. For example, a stored "1y-..." key
                            ' and a new key with 30 days left give today plus one year and 30
                            ' days.
                            mainkigen = todayDate.AddYears(1)
                            If mMonth2 <> "" Then
                                mainkigen = todayDate.AddMonths(CInt(mMonth2))
                            End If
                            If yYear2 <> "" Then
                                mainkigen = todayDate.AddYears(CInt(yYear2))
                            End If
                            mainkigenDotted = CStr(todayDate.AddYears(1))
                            If mMonth2 <> "" Then
                                mainkigenDotted = CStr(todayDate.AddMonths(CInt(mMonth2)))
                            End If
                            If yYear2 <> "" Then
                                mainkigenDotted = CStr(todayDate.AddYears(CInt(yYear2)))
                            End If
                            kigen = mainkigen.AddDays(toukoukanoumadedaysuu)
                            kigen = CDate(kigen.ToString("yyyy/MM/dd"))
                        Else
                            MsgBox("例外が発生しました。")
                            Exit Sub
                        End If
                    Else
                        ' A new key whose expiry is today passed the earlier check, but it is
                        ' refused here, because only a later date leaves days to add.
                        MsgBox("入力したライセンスキーは、すでに期限が切れているか、本日が期限です。期限が切れているライセンス、または本日が期限のライセンスを加算登録することはできません。", , "お知らせ")
                        Exit Sub
                    End If
                Else
                    ' Case B, the typed key has no server expiry. Its prefix term, from mMonth and
                    ' yYear, is added to the stored key's expiry when that expiry is still live,
                    ' and otherwise it counts from today.
                    If kigenStr2 <> "" Then
                        mainkigen = CDate(kigenStr2)
                    Else
                        mainkigen = todayDate.AddYears(1)
                        If mMonth2 <> "" Then
                            mainkigen = todayDate.AddMonths(CInt(mMonth2))
                        End If
                        If yYear2 <> "" Then
                            mainkigen = todayDate.AddYears(CInt(yYear2))
                        End If
                    End If
                    ' toukoukanoumadeday is only text for the confirmation dialog. In case A it is
                    ' the server date, and here it is today plus the new key's term.
                    toukoukanoumadeday = CStr(todayDate.AddYears(1))
                    If mMonth <> "" Then
                        toukoukanoumadeday = CStr(todayDate.AddMonths(CInt(mMonth)))
                    End If
                    If yYear <> "" Then
                        toukoukanoumadeday = CStr(todayDate.AddYears(CInt(yYear)))
                    End If
                    If finishedStr2 = "finished" Then
                        mainkigenDotted = "失効"
                        ' The stored key is finished, so nothing carries over and the new term
                        ' starts today.
                        kigen = todayDate.AddYears(1)
                        If mMonth <> "" Then
                            kigen = todayDate.AddMonths(CInt(mMonth))
                        End If
                        If yYear <> "" Then
                            kigen = todayDate.AddYears(CInt(yYear))
                        End If
                        kigen = CDate(kigen.ToString("yyyy/MM/dd"))
                    ElseIf kigenStr2 <> "" Then
                        Dim d As Date
                        If Date.TryParse(kigenStr2, d) = False Then
                            mainkigenDotted = "日付変換不可"
                            kigen = CDate(kigenStr)
                        ElseIf CDate(kigenStr2) >= todayDate Then
                            mainkigenDotted = kigenStr2
                            kigen = mainkigen.AddYears(1)
                            If mMonth <> "" Then
                                kigen = mainkigen.AddMonths(CInt(mMonth))
                            End If
                            If yYear <> "" Then
                                kigen = mainkigen.AddYears(CInt(yYear))
                            End If
                            kigen = CDate(kigen.ToString("yyyy/MM/dd"))
                        Else
                            mainkigenDotted = "期限切れ"
                            kigen = todayDate.AddYears(1)
                            If mMonth <> "" Then
                                kigen = todayDate.AddMonths(CInt(mMonth))
                            End If
                            If yYear <> "" Then
                                kigen = todayDate.AddYears(CInt(yYear))
                            End If
                            kigen = CDate(kigen.ToString("yyyy/MM/dd"))
                        End If
                    ElseIf kigenStr2 = "" Then
                        ' The stored key has no server expiry, so its expiry is first taken from
                        ' its own prefix and then the new term is added. For example, a stored
                        ' "1y-..." key and a new "6m-..." key give today plus one year and six
                        ' months.
                        mainkigenDotted = CStr(todayDate.AddYears(1))
                        If mMonth2 <> "" Then
                            mainkigenDotted = CStr(todayDate.AddMonths(CInt(mMonth2)))
                        End If
                        If yYear2 <> "" Then
                            mainkigenDotted = CStr(todayDate.AddYears(CInt(yYear2)))
                        End If
                        mainkigen = todayDate.AddYears(1)
                        If mMonth2 <> "" Then
                            mainkigen = todayDate.AddMonths(CInt(mMonth2))
                        End If
                        If yYear2 <> "" Then
                            mainkigen = todayDate.AddYears(CInt(yYear2))
                        End If
                        kigen = mainkigen.AddYears(1)
                        If mMonth <> "" Then
                            kigen = mainkigen.AddMonths(CInt(mMonth))
                        End If
                        If yYear <> "" Then
                            kigen = mainkigen.AddYears(CInt(yYear))
                        End If
                        kigen = CDate(kigen.ToString("yyyy/MM/dd"))
                    Else
                        MsgBox("例外が発生しました。")
                        Exit Sub
                    End If
                End If

                ' mainkigen2 recomputes the stored key's expiry only to choose which confirmation
                ' text to show. It does not change kigen.
                Dim mainkigen2 As Date
                If kigenStr2 <> "" Then
                    mainkigen2 = CDate(kigenStr2)
                Else
                    mainkigen2 = todayDate.AddYears(1)
                    If mMonth2 <> "" Then
                        mainkigen2 = todayDate.AddMonths(CInt(mMonth2))
                    End If
                    If yYear2 <> "" Then
                        mainkigen2 = todayDate.AddYears(CInt(yYear2))
                    End If
                End If
                If mainkigen2 >= todayDate Then
                    ' mainkigenDotted holds either the stored expiry text or a marker: 失効 for
                    ' finished, 期限切れ for expired, or 日付変換不可 for an unparsable date.
                    If MsgBox("このパソコンにはすでに別のライセンスが登録されていて、その期限は" & mainkigenDotted & "です。その期限に、今登録しようとしている新しいライセンスの期限の" & toukoukanoumadeday & "を加算したものを新たな期限として登録します。" & vbCrLf & vbCrLf & "このライセンスキーを登録しますか？", MsgBoxStyle.YesNo, "お知らせ") = vbNo Then
                        Exit Sub
                    End If
                Else
                    If MsgBox("このパソコンには期限切れのライセンスが登録されていますので、今登録しようとしている新しいライセンスの期限の" & toukoukanoumadeday & "で再登録します。" & vbCrLf & vbCrLf & "このライセンスキーを登録しますか？", MsgBoxStyle.YesNo, "お知らせ") = vbNo Then
                        Exit Sub
                    End If
                End If
                Dim Encoder2 As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
                Dim PostDataStr2 As String
                PostDataStr2 = ""
                ' Besides the new key and kigen, the stored key is sent as licence_key2.
                PostDataStr2 = "mode=licence_write_from_user&licence_key=" + WebUtility.UrlEncode(TextBox1.Text) + "&licence_num=" + CStr(BrNumber) + "&kigen=" + CStr(kigen) + "&licence_key2=" + WebUtility.UrlEncode(result(0)) + "&edition_num=" + "" + "&version_num=" & NewProVersion
                Dim HttpClient72 As System.Net.WebClient = New System.Net.WebClient()
                HttpClient72.Encoding = Encoder2
                HttpClient72.Headers.Add("Content-Type", "application/x-www-form-urlencoded")
                HttpClient72.Credentials = New System.Net.NetworkCredential(HtId, HtPass)
                HttpClient72.UploadString(RemoteDatabase, PostDataStr2)
                HttpClient72.Dispose()
                Dim neoproversion As String = result(3)
                If result(3) <> "" Then
                    If result(3) < NewProVersion Then
                        neoproversion = NewProVersion
                    ElseIf result(3) = NewProVersion Then
                        neoproversion = result(3)
                    End If
                Else
                    neoproversion = NewProVersion
                End If
                ' The stored line is replaced, so only the new key and the combined expiry remain
                ' in licenceFile.
                moyoriMD = TextBox1.Text + "," + CStr(BrNumber) & "," & CStr(kigen) & "," & neoproversion & ",,,,,"
                FileOpen(2, licenceFile, OpenMode.Output)
                Print(2, moyoriMD)
                FileClose(2)

                If MessageBox.Show("ライセンスキーを登録しました。", "お知らせ", MessageBoxButtons.OK, MessageBoxIcon.Asterisk) = System.Windows.Forms.DialogResult.OK Then
                    Form1.Enabled = True
                    TextBox2.Text = "done"
                    If Not My.Computer.FileSystem.FileExists(KyodakuDoneFile) Then
                        SplashScreen1.Show()
                        SplashScreen1.Activate()
                    Else
                        If Config1 <> "税抜き" And Config1 <> "税込み" Then
                            Form26.Show()
                            Form26.Activate()
                        Else
                            Form1.Activate()
                        End If
                    End If
                    Fooddb_Download()
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            ' An exception raised before the output FileOpen leaves licenceFile unchanged. One
            ' raised after a successful post but before the write leaves the server updated while
            ' the file is not.
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Form1 is re-enabled in every case. Unless a registration path set TextBox2 to "done", Form1
    ''' is closed as well.
    ''' </summary>
    Private Sub LicenceSend_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Form1.Enabled = True
        If TextBox2.Text <> "done" Then
            Form1.Close()
        End If
    End Sub

    Private Sub LicenceSend_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Form1 is blocked while this form is open. The Closed handler undoes this.
        Form1.Enabled = False
    End Sub

End Class
