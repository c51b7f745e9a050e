' Builds and shows an HTML table of the registered raw materials, opens two help pages, and opens
' the forms for editing, searching and categorising raw materials. The list handler reads the
' comma-separated file named by File. It splits the rows into ComboBox1 and ComboBox6 by whether
' field 6 is filled, then merges them into ComboBox5 with the filled rows first. It keeps the
' numbered range chosen in ComboBox4, formats each row, writes the page to File5 and has
' WebBrowser1 show it. The help handlers point WebBrowser1 at .htm files under a ヘルプ folder of the
' process's current directory. Each handler uses ToolStripProgressBar1 and ToolStripStatusLabel1
' as a progress display and reports exceptions in a message box.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    '原材料一覧
    Private Sub 原材料一覧ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 原材料一覧ToolStripMenuItem.Click

        ' The outer Try catches errors in the progress and status setup. File reading, formatting
        ' and writing are handled by the inner Try below.
        Try
            ToolStripStatusLabel1.Text = ""

            ' The bar runs from 1 to 5 in steps of 1. The four PerformStep calls below take it
            ' from 1 to 5, so it already shows full before any file work starts.
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1
            ToolStripStatusLabel1.Text = "計算しています..."
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()


            ' DATA1 collects the HTML table rows. DATA2 and DATA3 are "yes" flags for an empty
            ' file and a missing file.
            Dim DATA1 As String = ""
            Dim DATA2 As String = ""
            Dim DATA3 As String = ""

            ' Loop1 counts only the rows that are actually written, and it drives the alternating
            ' row colours.
            Dim Loop1 As Integer = 0

            Try

                ' If the file is missing, ComboBox1 and ComboBox6 are not cleared and keep their
                ' old items, and only the missing-file flag is set.
                If My.Computer.FileSystem.FileExists(File) Then

                    FileOpen(1, File, OpenMode.Input)

                    ' This check runs before reading, so a file with no lines is reported as
                    ' having no registered raw materials.
                    If EOF(1) Then
                        DATA2 = "yes"
                    End If

                    ' The two combo boxes serve as row buffers here. Clearing them stops repeated
                    ' clicks from adding the rows again.
                    ComboBox1.Items.Clear()
                    ComboBox6.Items.Clear()

                    Do Until EOF(1)

                        ' Each line is split at every comma, with no handling of quotes, so a
                        ' field that contains a comma shifts all the fields after it.
                        StrBuff = LineInput(1)
                        Dim sData() As String = Split(StrBuff, ",")

                        ' Each line needs at least 38 fields (indices 0 to 37). A shorter line
                        ' throws IndexOutOfRangeException, and the inner Catch shows the message
                        ' and stops the whole list. Rows with a non-empty field 6 go to ComboBox1,
                        ' the others to ComboBox6.
                        If sData(6) <> "" Then
                            ' The rebuilt row puts field 6 first, then fields 0 to 5, then fields
                            ' 11 to 37, and drops fields 7 to 10. After the later re-split, TTT(1)
                            ' to TTT(6) hold original fields 0 to 5, and TTT(k) for k of 7 or more
                            ' holds original field k+4. For example, TTT(13) is field 17 and
                            ' TTT(24) is field 28.
                            ComboBox1.Items.Add(sData(6) & "," &
                                                sData(0) & "," &
                                                sData(1) & "," &
                                                sData(2) & "," &
                                                sData(3) & "," &
                                                sData(4) & "," &
                                                sData(5) & "," &
                                                sData(11) & "," &
                                                sData(12) & "," &
                                                sData(13) & "," &
                                                sData(14) & "," &
                                                sData(15) & "," &
                                                sData(16) & "," &
                                                sData(17) & "," &
                                                sData(18) & "," &
                                                sData(19) & "," &
                                                sData(20) & "," &
                                                sData(21) & "," &
                                                sData(22) & "," &
                                                sData(23) & "," &
                                                sData(24) & "," &
                                                sData(25) & "," &
                                                sData(26) & "," &
                                                sData(27) & "," &
                                                sData(28) & "," &
                                                sData(29) & "," &
                                                sData(30) & "," &
                                                sData(31) & "," &
                                                sData(32) & "," &
                                                sData(33) & "," &
                                                sData(34) & "," &
                                                sData(35) & "," &
                                                sData(36) & "," &
                                                sData(37))
                        Else
                            ' This uses the same layout as the ComboBox1 rows, so one loop below
                            ' can format rows from both lists.
                            ComboBox6.Items.Add(sData(6) & "," &
                                                sData(0) & "," &
                                                sData(1) & "," &
                                                sData(2) & "," &
                                                sData(3) & "," &
                                                sData(4) & "," &
                                                sData(5) & "," &
                                                sData(11) & "," &
                                                sData(12) & "," &
                                                sData(13) & "," &
                                                sData(14) & "," &
                                                sData(15) & "," &
                                                sData(16) & "," &
                                                sData(17) & "," &
                                                sData(18) & "," &
                                                sData(19) & "," &
                                                sData(20) & "," &
                                                sData(21) & "," &
                                                sData(22) & "," &
                                                sData(23) & "," &
                                                sData(24) & "," &
                                                sData(25) & "," &
                                                sData(26) & "," &
                                                sData(27) & "," &
                                                sData(28) & "," &
                                                sData(29) & "," &
                                                sData(30) & "," &
                                                sData(31) & "," &
                                                sData(32) & "," &
                                                sData(33) & "," &
                                                sData(34) & "," &
                                                sData(35) & "," &
                                                sData(36) & "," &
                                                sData(37))
                        End If


                    Loop
                Else

                    DATA3 = "yes"

                End If

                ' The missing-file and empty-file cases show the same message. The status label
                ' keeps "計算しています...", and the Finally block still runs after Exit Sub.
                If DATA3 = "yes" Then
                    MsgBox("原材料が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    Exit Sub
                End If


                ' For an empty file the Do Until loop exits at once, so both buffers are left
                ' cleared.
                If DATA2 = "yes" Then
                    MsgBox("原材料が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    Exit Sub
                End If

                ' ComboBox5 gets all ComboBox1 rows first, then all ComboBox6 rows, so the
                ' numbering does not follow file order. For example, file rows A (field 6 empty)
                ' then B (filled) become B = 1 and A = 2.
                ComboBox5.Items.Clear()

                Dim data0 As String = ""

                For Each data0 In ComboBox1.Items
                    ComboBox5.Items.Add(data0)
                Next

                For Each data0 In ComboBox6.Items
                    ComboBox5.Items.Add(data0)
                Next

                '--------------

                Dim ck As Integer = 0
                Dim ck1 As Integer = 0

                ' The ComboBox4 text is matched exactly to an inclusive, 1-based range of
                ' positions in ComboBox5, for example "1-100" gives 1 to 100. Any other text
                ' leaves ck and ck1 at 0, so no row qualifies and the "no data" row is written.
                If ComboBox4.Text = "1-100" Then
                    ck = 1
                    ck1 = 100
                End If

                If ComboBox4.Text = "101-200" Then
                    ck = 101
                    ck1 = 200
                End If


                If ComboBox4.Text = "201-300" Then
                    ck = 201
                    ck1 = 300
                End If


                If ComboBox4.Text = "301-400" Then
                    ck = 301
                    ck1 = 400
                End If


                If ComboBox4.Text = "401-500" Then
                    ck = 401
                    ck1 = 500
                End If


                If ComboBox4.Text = "501-600" Then
                    ck = 501
                    ck1 = 600
                End If


                If ComboBox4.Text = "601-700" Then
                    ck = 601
                    ck1 = 700
                End If


                If ComboBox4.Text = "701-800" Then
                    ck = 701
                    ck1 = 800
                End If


                If ComboBox4.Text = "801-900" Then
                    ck = 801
                    ck1 = 900
                End If


                If ComboBox4.Text = "901-1000" Then
                    ck = 901
                    ck1 = 1000
                End If


                ' The open-ended choice is capped at 10000, so rows past position 10000 are never
                ' listed.
                If ComboBox4.Text = "1001-" Then
                    ck = 1001
                    ck1 = 10000
                End If
                '------------------------


                Dim data9 As String = ""

                ' Both counters go up for every item in ComboBox5, including skipped ones, so each
                ' holds the row's overall position. Loop2 is printed as 通し番号; for example, with
                ' "101-200" the first printed row shows 101.
                Dim Loop2 As Integer = 0
                Dim Loop3 As Integer = 0


                For Each data9 In ComboBox5.Items
                    Loop2 += 1
                    Loop3 += 1

                    If Loop3 >= ck And Loop3 <= ck1 Then

                        ' The fields are re-split using the column layout built for ComboBox1 and
                        ' ComboBox6.
                        Dim TTT As String() = Split(data9, ",")

                        ' Each numeric field is parsed into Decimal using the current culture,
                        ' rounded to two places with halves away from zero, and stored back as
                        ' text through Double. So "0.125" becomes 0.13 rather than 0.12, and
                        ' "3.10" shows as 3.1. A non-numeric value throws and aborts the list
                        ' through the inner Catch. An empty field shows 未入力 in small text.
                        If TTT(3) <> "" Then
                            Dim aaa As Decimal = TTT(3)
                            TTT(3) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(3) = "<small>未入力</small>"
                        End If

                        If TTT(4) <> "" Then
                            Dim aaa As Decimal = TTT(4)
                            TTT(4) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(4) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(5) <> "" Then
                            Dim aaa As Decimal = TTT(5)
                            TTT(5) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(5) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(6) <> "" Then
                            Dim aaa As Decimal = TTT(6)
                            TTT(6) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(6) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(7) <> "" Then
                            Dim aaa As Decimal = TTT(7)
                            TTT(7) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(7) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(8) <> "" Then
                            Dim aaa As Decimal = TTT(8)
                            TTT(8) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(8) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(9) <> "" Then
                            Dim aaa As Decimal = TTT(9)
                            TTT(9) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(9) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(10) <> "" Then
                            Dim aaa As Decimal = TTT(10)
                            TTT(10) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(10) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(11) <> "" Then
                            Dim aaa As Decimal = TTT(11)
                            TTT(11) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(11) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(12) <> "" Then
                            Dim aaa As Decimal = TTT(12)
                            TTT(12) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(12) = "<SMALL>未入力</SMALL>"
                        End If

                        ' Index 13 is not rounded because it is printed unchanged in the 分類
                        ' column.
                        If TTT(14) <> "" Then
                            Dim aaa As Decimal = TTT(14)
                            TTT(14) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(14) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(15) <> "" Then
                            Dim aaa As Decimal = TTT(15)
                            TTT(15) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(15) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(16) <> "" Then
                            Dim aaa As Decimal = TTT(16)
                            TTT(16) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(16) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(17) <> "" Then
                            Dim aaa As Decimal = TTT(17)
                            TTT(17) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(17) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(18) <> "" Then
                            Dim aaa As Decimal = TTT(18)
                            TTT(18) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(18) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(19) <> "" Then
                            Dim aaa As Decimal = TTT(19)
                            TTT(19) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(19) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(20) <> "" Then
                            Dim aaa As Decimal = TTT(20)
                            TTT(20) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(20) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(21) <> "" Then
                            Dim aaa As Decimal = TTT(21)
                            TTT(21) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(21) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(22) <> "" Then
                            Dim aaa As Decimal = TTT(22)
                            TTT(22) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(22) = "<SMALL>未入力</SMALL>"
                        End If

                        If TTT(23) <> "" Then
                            Dim aaa As Decimal = TTT(23)
                            TTT(23) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(23) = "<SMALL>未入力</SMALL>"
                        End If

                        ' The 歩留まり column appends a percent sign to the stored text as it is, and
                        ' an empty value shows as 100%.
                        If TTT(24) <> "" Then
                            TTT(24) = TTT(24) & "%"
                        Else
                            TTT(24) = "100%"
                        End If

                        ' TTT(25), TTT(27) and TTT(28) are the second-line and edible-part price
                        ' values. When empty they show 計算不可 instead of 未入力.
                        If TTT(25) <> "" Then
                            Dim aaa As Decimal = TTT(25)
                            TTT(25) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(25) = "<small>計算不可</small>"
                        End If


                        Dim lo1 As String = ""

                        ' The 税率 value is stored as a fraction and multiplied by 100 for display,
                        ' so "0.08" prints as 8%. It is not rounded, and an empty value shows
                        ' plain 未入力 without the small tags.
                        If TTT(26) <> "" Then
                            lo1 = CDbl(TTT(26)) * 100 & "%"
                        Else
                            lo1 = "未入力"
                        End If

                        If TTT(27) <> "" Then
                            Dim aaa As Decimal = TTT(27)
                            TTT(27) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(27) = "<small>計算不可</small>"
                        End If

                        If TTT(28) <> "" Then
                            Dim aaa As Decimal = TTT(28)
                            TTT(28) = CDbl(Math.Round(aaa, 2, MidpointRounding.AwayFromZero))
                        Else
                            TTT(28) = "<small>計算不可</small>"
                        End If


                        ' LLL1 and LLL2 label the first and second price lines. If Config1 is
                        ' "税抜き" or empty, the first line is 税抜き and the second 税込み; "税込み" swaps
                        ' them, and any other value leaves both labels empty.
                        Dim LLL1 As String = ""
                        Dim LLL2 As String = ""

                        If Config1 = "税抜き" Or Config1 = "" Then
                            LLL1 = "<small> (税抜き)</small>"
                            LLL2 = "<small> (税込み)</small>"
                        ElseIf Config1 = "税込み" Then
                            LLL1 = "<small> (税込み)</small>"
                            LLL2 = "<small> (税抜き)</small>"
                        End If

                        Loop1 += 1


                        Dim zzzz As String = ""

                        ' The first row written has Loop1 = 1 and is white, the second is grey,
                        ' and so on, whatever its Loop2 position.
                        If (Loop1 Mod 2 = 0) Then
                            '2の倍数
                            zzzz = "#cccccc"
                        Else
                            '2の倍数ではない
                            zzzz = "#ffffff"
                        End If

                        ' Each row has 17 cells, in the header's order and matching colspan=17.
                        ' The price cells pair TTT(3) and TTT(25), and the edible-part cells pair
                        ' TTT(27) and TTT(28), each over TTT(4). The nutrient cells pair
                        ' TTT(5)/TTT(6) through TTT(22)/TTT(23), skipping index 13.
                        DATA1 = DATA1 & "<TR bgcolor=" & zzzz & ">" &
                                "<TD>" & Loop2 & "</TD>" & "<TD>" &
                                TTT(1) & "</TD>" & "<TD>" &
                                TTT(2) & "</TD>" & "<TD>" &
                                TTT(13) & "</TD>" & "<TD>" &
                                TTT(24) & "</TD>" & "<TD>" &
                                TTT(3) & "/" & TTT(4) & LLL1 & "<br>" & TTT(25) & "/" & TTT(4) & LLL2 & "</TD>" & "<TD>" &
                                TTT(27) & "/" & TTT(4) & LLL1 & "<br>" & TTT(28) & "/" & TTT(4) & LLL2 & "</TD>" & "<TD>" &
                                lo1 & "</TD>" & "<TD>" &
                                TTT(5) & "/" & TTT(6) & "</TD>" & "<TD>" &
                                TTT(7) & "/" & TTT(8) & "</TD>" & "<TD>" &
                                TTT(9) & "/" & TTT(10) & "</TD>" & "<TD>" &
                                TTT(11) & "/" & TTT(12) & "</TD>" & "<TD>" &
                                TTT(14) & "/" & TTT(15) & "</TD>" & "<TD>" &
                                TTT(16) & "/" & TTT(17) & "</TD>" & "<TD>" &
                                TTT(18) & "/" & TTT(19) & "</TD>" & "<TD>" &
                                TTT(20) & "/" & TTT(21) & "</TD>" & "<TD>" &
                                TTT(22) & "/" & TTT(23) & "</TD></TR>"

                    '----------------
                    End If
                Next

                ' DATA1 is still empty when no position fell in the range, including when the
                ' ComboBox4 text matched no choice.
                If DATA1 = "" Then
                    DATA1 = "<TR><TD colspan=17>指定した範囲内にデータがありませんでした。</TD></TR>"
                End If


                ' OpenMode.Output replaces any page left at File5 by an earlier run.
                FileOpen(2, File5, OpenMode.Output)

                PrintLine(2, "<HTML>")
                PrintLine(2, "<HEAD>")
                PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
                PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                PrintLine(2, "<TITLE>原材料一覧</TITLE>")
                PrintLine(2, "</HEAD>")
                PrintLine(2, "<BODY>")
                PrintLine(2, "<CENTER style='margin-bottom:5px;'><FONT size=+3>原材料一覧</FONT></CENTER>")

                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                ' The header columns must stay in the same order as the cells built for each row.
                ' A column added here also needs a cell in the row and a change to the colspan of
                ' the no-data row.
                PrintLine(2, "<TR bgcolor=#0080ff style='font-weight:bold;'><TD><FONT color=#ffffff>通し番号</FONT></TD><TD><FONT color=#ffffff>ID</FONT></TD><TD><FONT color=#ffffff>原材料名</FONT></TD><TD nowrap><FONT color=#ffffff>分類</FONT></TD><TD><FONT color=#ffffff>歩留まり</FONT></TD><TD><FONT color=#ffffff>価格(円/g)</FONT></TD><TD><FONT color=#ffffff>可食部価格(円/g)</FONT></TD><TD><FONT color=#ffffff>税率(%)</FONT></TD>" & "<TD><FONT color=#ffffff>熱量(kcal/g)</FONT></TD>" & "<TD><FONT color=#ffffff>脂質(g/g)</FONT></TD>" & "<TD><FONT color=#ffffff>食物繊維総量(g/g)</FONT></TD>" & "<TD><FONT color=#ffffff>食塩相当量(g/g)</FONT></TD>" & "<TD><FONT color=#ffffff>蛋白質(g/g)</FONT></TD>" & "<TD><FONT color=#ffffff>炭水化物(g/g)</FONT></TD>" & "<TD><FONT color=#ffffff>予備項目1(g/g)</FONT></TD>" & "<TD><FONT color=#ffffff>予備項目2(g/g)</FONT></TD>" & "<TD><FONT color=#ffffff>予備項目3(g/g)</FONT></TD></TR>")
                ' Print writes the rows without a trailing line break, so the next PrintLine
                ' continues on the same line.
                Print(2, DATA1)

                PrintLine(2, "</TBODY></TABLE>")
                PrintLine(2, "<HR>")

                PrintLine(2, "</BODY></HTML>")

                WebBrowser1.Navigate(File5)

            Catch ex As Exception
                ' Exiting here skips the success status text and the hiding of the progress bar,
                ' so the bar stays visible.
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, vbNullString)
                Exit Sub
            Finally
                ' This Finally block runs on every exit from the inner Try, including the three
                ' Exit Sub paths, so both file numbers are closed each time.
                FileClose(1)
                FileClose(2)
            End Try



            ' This is reached only when the inner Try finishes without an exception or early exit.
            ToolStripStatusLabel1.Text = "原材料一覧が表示されました"

            ToolStripProgressBar1.Visible = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, vbNullString)
        End Try

    End Sub


    'インストール方法
    Private Sub インストール方法ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            ToolStripStatusLabel1.Text = ""

            ToolStripStatusLabel1.Text = ""

            ' The bar goes from 1 to 2 here, to 3 after the status text, and to 5 after the next
            ' two steps. The step after Navigate is held at Maximum.
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1
            ToolStripProgressBar1.PerformStep()

            ToolStripStatusLabel1.Text = "計算しています..."
            ToolStripProgressBar1.PerformStep()

            ' The path depends on the process's current directory, not the program's folder, so
            ' the help file is looked for wherever the current directory points at the time of the
            ' click.
            Dim KKDATA As String = System.IO.Directory.GetCurrentDirectory()

            KKDATA = KKDATA & "\ヘルプ\インストール方法.htm"
            ' If the current directory is a drive root such as C:\, the joined path contains a
            ' double backslash. This Replace turns it back into a single one. The first two
            ' characters are left out of it, so a network share path keeps its leading "\\".
            KKDATA = Strings.Left(KKDATA, 2) & Replace(Mid(KKDATA, 3), "\\", "\")

            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()


            ' No check is made that the file exists before it is passed to WebBrowser1.
            WebBrowser1.Navigate(KKDATA)

            ToolStripProgressBar1.PerformStep()

            ToolStripStatusLabel1.Text = "インストール方法が表示されました"

            ToolStripProgressBar1.Visible = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, vbNullString)
        End Try
    End Sub

    '使用マニュアル
    Private Sub 使用マニュアルToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try

            ToolStripStatusLabel1.Text = ""

            ToolStripProgressBar1.Visible = True

            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1
            ' Here the bar reaches 3 before the path is built and 5 after the next two steps. The
            ' last step stays at Maximum, and the status label is not set to 計算しています....
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()


            Dim KKDATA As String = System.IO.Directory.GetCurrentDirectory()

            KKDATA = KKDATA & "\ヘルプ\使用マニュアル.htm"
            ' As for the installation page, this collapses the double backslash produced when the
            ' current directory is a drive root, and leaves a network share's leading "\\".
            KKDATA = Strings.Left(KKDATA, 2) & Replace(Mid(KKDATA, 3), "\\", "\")

            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()


            WebBrowser1.Navigate(KKDATA)

            ToolStripProgressBar1.PerformStep()

            ToolStripStatusLabel1.Text = "使用マニュアルが表示されました"

            ToolStripProgressBar1.Visible = False


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, vbNullString)
        End Try

    End Sub



    '原材料の登録・修正・削除
    Private Sub 原材料の登録ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Button2.Click, 原材料の登録ToolStripMenuItem.Click, メニューの登録ToolStripMenuItem.Click, 訂正削除ToolStripMenuItem1.Click, 削除ToolStripMenuItem1.Click
        Try
            ' ID stays empty for Button2 and the registration menu item, so Form2 opens with no ID
            ' for a new entry.
            Dim ID As String = ""
            ' 修正と削除は、一覧で選んだ原材料 (自家製原材料でないもの) が対象です。
            If Not (sender Is Button2 Or sender Is 原材料の登録ToolStripMenuItem) Then
                ' With no selection, SelectedItem is Nothing, which VB's = treats as equal to an
                ' empty string, so the empty-selection message shows in that case too. メニューの登録,
                ' 訂正削除 and 削除 all pass through this check.
                If ListBox2.SelectedItem = "" Then
                    MsgBox("原材料が選択されていません。", MsgBoxStyle.Information, "お知らせ")
                    Exit Sub
                End If
                ' The ID is the text before the first comma of the selected ListBox2 line, and the
                ' whole line when it has no comma.
                ID = Split(ListBox2.SelectedItem, ",")(0)
                ' This is a substring test, so any ID containing JikaGenNameIni anywhere is
                ' treated as a homemade raw material and is turned away here.
                If ID.Contains(JikaGenNameIni) Then
                    If sender Is 削除ToolStripMenuItem1 Then
                        MsgBox("自家製原材料は「自家製原材料の削除」から削除してください。", MsgBoxStyle.Information, "お知らせ")
                    Else
                        MsgBox("自家製原材料は「自家製原材料の修正・削除」から修正してください。", MsgBoxStyle.Information, "お知らせ")
                    End If
                    Exit Sub
                End If
                If sender Is 削除ToolStripMenuItem1 Then
                    ' Deletion hands the ID to GenzairyoSakujo and returns without opening Form2.
                    Call GenzairyoSakujo(ID)
                    Exit Sub
                End If
            End If
            ' 閉じてから開くと、新しいフォームに ID の原材料が読み込まれます (空なら登録)。
            Form2.Close()
            Form2.ID = ID
            Form2.Show()
            Form2.Activate()
        Catch ex As Exception
            ' Any error from the selection, the delete call or opening Form2 is shown with its
            ' message only.
            MsgBox(ex.Message)
        End Try
    End Sub

    '原材料・自家製原材料の検索 (Form8 は開くときに一覧を写すので、閉じてから開きます)
    Private Sub 原材料検索RToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 原材料検索RToolStripMenuItem.Click, 検索ToolStripMenuItem1.Click
        Form8.Close()
        ' After Close, Show works on a fresh default instance, and Activate brings it to the front
        ' even if it opens behind this form.
        Form8.Show()
        Form8.Activate()
    End Sub

    '原材料・自家製原材料の分野 (Form11 は開くときに分野の木を作るので、閉じてから開きます)
    Private Sub 原材料の分野FToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 原材料の分野FToolStripMenuItem.Click, 原材料の分野MToolStripMenuItem.Click
        Form11.Close()
        ' As with Form8, Activate brings the newly shown form to the front.
        Form11.Show()
        Form11.Activate()
    End Sub
End Class
