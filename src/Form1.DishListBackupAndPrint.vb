' Menu handlers on the main form for dish data: deleting the selected dish, opening the
' tax-display form, building an HTML list of dishes from File7 into File11 and showing it in
' WebBrowser1, switching the checked recipe view, saving the checked views on close, backing up or
' deleting the data folder, printing, and showing version and help. The list builder fills
' ComboBox1 and ComboBox6 from the file, merges them into ComboBox5, then pages through that
' merged list using the range chosen in ComboBox4. The four view items act as one radio group:
' each handler fixes the check marks first and then re-runs ListBox1's selection handler.
' Form1_Closing later reads those same check marks, plus two more groups, and writes them to
' WhichItemPageFile. The print handler can first re-run a list's selection handler so WebBrowser1
' holds that list's page before a dialog opens.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "単品料理削除"
    Private Sub 単品料理の削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 単品料理の削除ToolStripMenuItem.Click
        ' SelectedItem is an Object and the comparison is late-bound, so no selection (Nothing)
        ' compares equal to "" and also shows this notice.
        If ListBox7.SelectedItem = "" Then
            MsgBox(HalfItemName & "が選択されていません。", Microsoft.VisualBasic.MsgBoxStyle.Information + Microsoft.VisualBasic.MsgBoxStyle.OkOnly, "お知らせ")
            Exit Sub
        End If
        ' Only the first comma-separated field of the selected entry is passed on to TanpinSakujo.
        Dim i As String() = Split(ListBox7.SelectedItem, ",")
        Call TanpinSakujo(i(0))
    End Sub

#End Region


#Region "税抜き・税込み"
    Private Sub 税抜き税込みToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 税抜き税込みToolStripMenuItem.Click
        ' Show followed by Activate also brings the form to the front when it is already open.
        Form25.Show()
        Form25.Activate()
    End Sub

#End Region

#Region "単品料理一覧表の作成"
    Private Sub 単品料理一覧BToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 単品料理一覧BToolStripMenuItem.Click
        Try
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = True
            ' Four steps of 1 move the bar from 1 to its maximum of 5 before any reading starts,
            ' so the bar does not track the actual work.
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1
            ToolStripStatusLabel1.Text = "計算しています..."
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()

            Dim htmldata1 As String = ""
            Dim sml1 As String = ""

            Dim sml2 As String = ""
            Dim i99 As Integer = 0

            Try
                ' A missing File7 sets sml2 and an empty File7 sets sml1. Both cases end below
                ' with the same "not registered" notice.
                If My.Computer.FileSystem.FileExists(File7) Then
                    ' File number 12 is released in the inner Finally on every path out of this
                    ' block.
                    FileOpen(12, File7, OpenMode.Input)
                    If EOF(12) Then sml1 = "yes"

                    ' Both lists are cleared so a repeated run does not pile up entries.
                    ComboBox1.Items.Clear()
                    ComboBox6.Items.Clear()
                    Do Until EOF(12)
                        StrBuff2 = LineInput(12)
                        ' Each line needs at least 43 fields, because index 42 is read. A shorter
                        ' line throws, and the inner Catch shows the message.
                        Dim a1 = Split(StrBuff2, ",")
                        ' Records with a non-empty third field go to ComboBox1 and the rest go to
                        ' ComboBox6. In the merged list, all the first group therefore come before
                        ' the second, each in file order.
                        If a1(2) <> "" Then
                            ' The entry is rebuilt in a new order: 0=a1(2), 1=a1(0), 2=a1(1),
                            ' 3=a1(10), 4=a1(11), 5..12=a1(15..22), 13=a1(13), and
                            ' 14..33=a1(23..42). For example, i(24) later reads a1(33) and i(25)
                            ' reads a1(34).
                            ComboBox1.Items.Add(a1(2) & "," & a1(0) & "," & a1(1) & "," & a1(10) & "," & a1(11) & "," & a1(15) & "," & a1(16) & "," & a1(17) & "," & a1(18) & "," & a1(19) & "," & a1(20) & "," & a1(21) & "," & a1(22) & "," & a1(13) & "," & a1(23) & "," & a1(24) & "," & a1(25) & "," & a1(26) & "," & a1(27) & "," & a1(28) & "," & a1(29) & "," & a1(30) & "," & a1(31) & "," & a1(32) & "," & a1(33) & "," & a1(34) & "," & a1(35) & "," & a1(36) & "," & a1(37) & "," & a1(38) & "," & a1(39) & "," & a1(40) & "," & a1(41) & "," & a1(42))
                        Else
                            ' Same field layout as the ComboBox1 entry, so both groups can be
                            ' parsed the same way.
                            ComboBox6.Items.Add(a1(2) & "," & a1(0) & "," & a1(1) & "," & a1(10) & "," & a1(11) & "," & a1(15) & "," & a1(16) & "," & a1(17) & "," & a1(18) & "," & a1(19) & "," & a1(20) & "," & a1(21) & "," & a1(22) & "," & a1(13) & "," & a1(23) & "," & a1(24) & "," & a1(25) & "," & a1(26) & "," & a1(27) & "," & a1(28) & "," & a1(29) & "," & a1(30) & "," & a1(31) & "," & a1(32) & "," & a1(33) & "," & a1(34) & "," & a1(35) & "," & a1(36) & "," & a1(37) & "," & a1(38) & "," & a1(39) & "," & a1(40) & "," & a1(41) & "," & a1(42))
                        End If
                    Loop

                Else
                    sml2 = "yes"
                End If

                ' Missing file: hide the bar and stop. The Finally still closes both file numbers.
                If sml2 = "yes" Then
                    MsgBox(HalfItemName & "が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    Exit Sub
                End If

                ' sml1 is only a flag up to here. It is reused below as the row colour.
                If sml1 = "yes" Then
                    MsgBox(HalfItemName & "が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    Exit Sub
                End If
                ComboBox5.Items.Clear()
                Dim n99 As String = ""

                ' ComboBox1 entries are added before ComboBox6 entries, which fixes the serial
                ' numbering order.
                For Each n99 In ComboBox1.Items
                    ComboBox5.Items.Add(n99)
                Next
                For Each n99 In ComboBox6.Items
                    ComboBox5.Items.Add(n99)
                Next


                ' If ComboBox4 matches none of the labels, both bounds stay 0. lc3 starts at 1, so
                ' no row passes and the "no data in range" row is written.
                Dim b6 As Integer = 0
                Dim b7 As Integer = 0

                If ComboBox4.Text = "1-100" Then
                    b6 = 1
                    b7 = 100
                End If

                If ComboBox4.Text = "101-200" Then
                    b6 = 101
                    b7 = 200
                End If
                If ComboBox4.Text = "201-300" Then
                    b6 = 201
                    b7 = 300
                End If
                If ComboBox4.Text = "301-400" Then
                    b6 = 301
                    b7 = 400
                End If
                If ComboBox4.Text = "401-500" Then
                    b6 = 401
                    b7 = 500
                End If
                If ComboBox4.Text = "501-600" Then
                    b6 = 501
                    b7 = 600
                End If
                If ComboBox4.Text = "601-700" Then
                    b6 = 601
                    b7 = 700
                End If
                If ComboBox4.Text = "701-800" Then
                    b6 = 701
                    b7 = 800
                End If
                If ComboBox4.Text = "801-900" Then
                    b6 = 801
                    b7 = 900
                End If
                If ComboBox4.Text = "901-1000" Then
                    b6 = 901
                    b7 = 1000
                End If
                ' The open-ended choice is capped at 10000 entries.
                If ComboBox4.Text = "1001-" Then
                    b6 = 1001
                    b7 = 10000
                End If
                Dim str1 As String = ""
                Dim lc2 As Integer = 0
                Dim lc3 As Integer = 0
                For Each str1 In ComboBox5.Items

                    ' lc2 and lc3 always move together. lc2 is the printed serial, so under
                    ' "101-200" the first printed row shows 101.
                    lc2 = lc2 + 1
                    lc3 = lc3 + 1

                    If lc3 >= b6 And lc3 <= b7 Then
                        Dim i As String() = Split(CStr(str1), ",")
                        ' In each slash-separated pair, the first value is parsed and rounded. An
                        ' empty value becomes a small "計算不可" placeholder instead.
                        If i(3) = "" Then
                            i(3) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(3))
                            ' Rounds the Decimal half away from zero to two places and shows it as
                            ' a Double, e.g. 0.125 shows as 0.13. A non-numeric field makes CDec
                            ' throw.
                            i(3) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        ' The second value of each pair is never parsed. It is shown as stored, or
                        ' as the placeholder when empty.
                        If i(4) = "" Then i(4) = "<SMALL>計算不可</SMALL>"
                        If i(5) = "" Then
                            i(5) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(5))
                            i(5) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        If i(6) = "" Then i(6) = "<SMALL>計算不可</SMALL>"
                        If i(7) = "" Then
                            i(7) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(7))
                            i(7) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        If i(8) = "" Then i(8) = "<SMALL>計算不可</SMALL>"
                        If i(9) = "" Then
                            i(9) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(9))
                            i(9) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        If i(10) = "" Then i(10) = "<SMALL>計算不可</SMALL>"
                        If i(11) = "" Then
                            i(11) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(11))
                            i(11) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        If i(12) = "" Then i(12) = "<SMALL>計算不可</SMALL>"
                        If i(14) = "" Then
                            i(14) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(14))
                            i(14) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        If i(15) = "" Then i(15) = "<SMALL>計算不可</SMALL>"
                        If i(16) = "" Then
                            i(16) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(16))
                            i(16) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        If i(17) = "" Then i(17) = "<SMALL>計算不可</SMALL>"
                        If i(18) = "" Then
                            i(18) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(18))
                            i(18) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        If i(19) = "" Then i(19) = "<SMALL>計算不可</SMALL>"
                        If i(20) = "" Then
                            i(20) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(20))
                            i(20) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        If i(21) = "" Then i(21) = "<SMALL>計算不可</SMALL>"
                        If i(22) = "" Then
                            i(22) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(22))
                            i(22) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        If i(23) = "" Then i(23) = "<SMALL>計算不可</SMALL>"
                        ' The finished-weight ratio gets a percent sign, e.g. "85" shows as "85%".
                        ' An empty ratio shows as "100%".
                        If i(24) <> "" Then
                            i(24) = i(24) & "%"
                        Else
                            i(24) = "100%"
                        End If
                        ' i(25) is rounded like i(3) and shares the price cell with it, shown over
                        ' the same i(4).
                        If i(25) = "" Then
                            i(25) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim q1 As Decimal = CDec(i(25))
                            i(25) = CDbl(Math.Round(q1, 2, MidpointRounding.AwayFromZero))
                        End If
                        Dim 税抜き1b As String = ""
                        Dim 税込み1b As String = ""
                        ' Config1 "税抜き" or empty labels i(3) as tax-excluded and i(25) as
                        ' tax-included, and "税込み" swaps the two labels. Any other value leaves
                        ' both labels blank.
                        If Config1 = "税抜き" Or Config1 = "" Then
                            税抜き1b = " (税抜き)"
                            税込み1b = " (税込み)"
                        ElseIf Config1 = "税込み" Then
                            税抜き1b = " (税込み)"
                            税込み1b = " (税抜き)"
                        End If


                        ' i99 counts only printed rows, so each page starts white: 1st row
                        ' #ffffff, 2nd row #cccccc, and so on.
                        i99 = i99 + 1
                        If i99 Mod 2 = 0 Then
                            sml1 = "#cccccc"
                        Else
                            sml1 = "#ffffff"
                        End If

                        ' The row has 15 cells, matching the header below. Price is the only cell
                        ' holding two lines.
                        htmldata1 = htmldata1 & "<TR bgcolor=" & sml1 & ">" & "<TD>" & lc2 & "</TD>" & "<TD>" & i(1) & "</TD>" & "<TD>" & i(2) & "</TD>" & "<TD>" & i(13) & "</TD>" & "<TD>" & i(24) & "</TD>" & "<TD>" & i(3) & "/" & i(4) & 税抜き1b & "<br>" & i(25) & "/" & i(4) & 税込み1b & "</TD>" & "<TD>" & i(5) & "/" & i(6) & "</TD>" & "<TD>" & i(7) & "/" & i(8) & "</TD>" & "<TD>" & i(9) & "/" & i(10) & "</TD>" & "<TD>" & i(11) & "/" & i(12) & "</TD>" & "<TD>" & i(14) & "/" & i(15) & "</TD>" & "<TD>" & i(16) & "/" & i(17) & "</TD>" & "<TD>" & i(18) & "/" & i(19) & "</TD>" & "<TD>" & i(20) & "/" & i(21) & "</TD>" & "<TD>" & i(22) & "/" & i(23) & "</TD></TR>"
                    End If
                Next
                ' colspan=15 spans the whole header width.
                If htmldata1 = "" Then htmldata1 = "<TR><TD colspan=15>指定した範囲内にデータがありませんでした。</TD></TR>"
                ' File11 is overwritten on every run. File number 2 is closed in the inner
                ' Finally.
                FileOpen(2, File11, OpenMode.Output)
                PrintLine(2, "<HTML>")
                PrintLine(2, "<HEAD>")
                PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
                PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                PrintLine(2, "<TITLE>" & HalfItemName & "一覧</TITLE>")
                PrintLine(2, "</HEAD>")
                PrintLine(2, "<BODY>")
                PrintLine(2, "<CENTER style='margin-bottom:5px;'><FONT size=+3>" & HalfItemName & "一覧</FONT></CENTER>")
                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")

                PrintLine(2, "<TR bgcolor=#6b8e23 style='font-weight:bold;'><TD><FONT color=#ffffff>通し番号</FONT></TD><TD><FONT color=#ffffff>ID</FONT></TD><TD><FONT color=#ffffff>" & HalfItemName & "名</FONT></TD><TD nowrap><FONT color=#ffffff>分類</FONT></TD><TD><FONT color=#ffffff>仕上り重量比</FONT></TD><TD><FONT color=#ffffff>価格(円/g)</FONT></TD><TD><FONT color=#ffffff>熱量(kcal/g)</FONT></TD><TD><FONT color=#ffffff>脂質(g/g)</FONT></TD><TD><FONT color=#ffffff>食物繊維総量(g/g)</FONT></TD><TD><FONT color=#ffffff>食塩相当量(g/g)</FONT></TD><TD><FONT color=#ffffff>蛋白質(g/g)</FONT></TD><TD><FONT color=#ffffff>炭水化物(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目1(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目2(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目3(g/g)</FONT></TD></TR>")

                ' Print adds no line break, so all data rows go out as one line between the header
                ' row and the table end.
                Print(2, htmldata1)
                PrintLine(2, "</TBODY></TABLE>")
                PrintLine(2, "<HR>")
                PrintLine(2, "</BODY></HTML>")
                ' WebBrowser1 loads the page just written, and the print menu items below act on
                ' this control.
                WebBrowser1.Navigate(File11)

            Catch ex As Exception
                ' This exit skips the status update below. The inner Finally still runs first.
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(12)
                FileClose(2)
            End Try
            ' Reached only when the inner block finished without an error.
            ToolStripStatusLabel1.Text = HalfItemName & "一覧が表示されました"
            ToolStripProgressBar1.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

    End Sub
#End Region
    ''' <summary>
    ''' Checks this item and clears the other three, then re-runs ListBox1's selection handler so
    ''' the display is redrawn after the marks change.
    ''' </summary>
    Private Sub レシピ原価栄養ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles レシピ原価栄養ToolStripMenuItem.Click
        Try
            レシピ原価栄養ToolStripMenuItem.Checked = True
            レシピ原価栄養ToolStripMenuItem1.Checked = False
            栄養の内訳ToolStripMenuItem.Checked = False
            食品表示ラベルToolStripMenuItem.Checked = False
            ListBox1_SelectedIndexChanged(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same radio-group pattern as the handler above, with the second recipe view checked.
    ''' </summary>
    Private Sub レシピ原価栄養ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles レシピ原価栄養ToolStripMenuItem1.Click
        Try
            レシピ原価栄養ToolStripMenuItem.Checked = False
            レシピ原価栄養ToolStripMenuItem1.Checked = True
            栄養の内訳ToolStripMenuItem.Checked = False
            食品表示ラベルToolStripMenuItem.Checked = False
            ListBox1_SelectedIndexChanged(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, with the food-label view checked.
    ''' </summary>
    Private Sub 食品表示ラベルToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 食品表示ラベルToolStripMenuItem.Click
        Try
            レシピ原価栄養ToolStripMenuItem.Checked = False
            レシピ原価栄養ToolStripMenuItem1.Checked = False
            栄養の内訳ToolStripMenuItem.Checked = False
            食品表示ラベルToolStripMenuItem.Checked = True
            ListBox1_SelectedIndexChanged(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, with the nutrition-breakdown view checked.
    ''' </summary>
    Private Sub 栄養の内訳ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 栄養の内訳ToolStripMenuItem.Click
        Try
            レシピ原価栄養ToolStripMenuItem.Checked = False
            レシピ原価栄養ToolStripMenuItem1.Checked = False
            栄養の内訳ToolStripMenuItem.Checked = True
            食品表示ラベルToolStripMenuItem.Checked = False
            ListBox1_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause. It clears all four view checks before re-running the ListBox1
    ''' handler.
    ''' </summary>
    Private Sub メニューデータ旧ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Try
            レシピ原価栄養ToolStripMenuItem.Checked = False
            レシピ原価栄養ToolStripMenuItem1.Checked = False
            栄養の内訳ToolStripMenuItem.Checked = False
            食品表示ラベルToolStripMenuItem.Checked = False
            ListBox1_SelectedIndexChanged(sender, e)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each group is stored as the token of its first checked item in If/ElseIf order, or as an
    ''' empty token when none is checked. For example, the second recipe view, 原価の内訳 and nothing in
    ''' the third group give "page2,page2,,".
    ''' </summary>
    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            Dim pagedata1 As String = ""
            If レシピ原価栄養ToolStripMenuItem.Checked Then
                pagedata1 = "page1"
            ElseIf レシピ原価栄養ToolStripMenuItem1.Checked Then
                pagedata1 = "page2"
            ElseIf 食品表示ラベルToolStripMenuItem.Checked Then
                pagedata1 = "page3"
            ElseIf 栄養の内訳ToolStripMenuItem.Checked Then
                pagedata1 = "page4"
            End If
            Dim pagedata2 As String = ""
            If 自家製原材料データToolStripMenuItem.Checked = True Then
                pagedata2 = "page1"
            ElseIf 原価の内訳ToolStripMenuItem.Checked = True Then
                pagedata2 = "page2"
            ElseIf 栄養の内訳ToolStripMenuItem1.Checked = True Then
                pagedata2 = "page3"
            End If
            Dim pagedata3 As String = ""
            If 単品料理データToolStripMenuItem.Checked = True Then
                pagedata3 = "page1"
            ElseIf 原価の内訳ToolStripMenuItem1.Checked = True Then
                pagedata3 = "page2"
            ElseIf 栄養の内訳ToolStripMenuItem2.Checked = True Then
                pagedata3 = "page3"
            End If

            Dim prnstr As String = pagedata1 & "," & pagedata2 & "," & pagedata3 & ","
            ' The settings file is written only when the data folder exists, so closing after a
            ' full delete saves nothing.
            If My.Computer.FileSystem.DirectoryExists(Dir) Then
                ' File number 1 is closed in Finally whether or not it was opened here.
                FileOpen(1, CStr(WhichItemPageFile), OpenMode.Output)
                Print(1, prnstr)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Leaving on an error does not set e.Cancel, so the form still closes.
            Exit Sub
        Finally
            FileClose(1)

        End Try
    End Sub

#Region "データ・印刷・ヘルプ"
    Private Sub 登録データをバックアップToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 登録データをバックアップToolStripMenuItem.Click
        Try
            ' Proceeds only on Yes. The prompt warns that the earlier backup will be replaced.
            If MsgBox("現在の登録データをバックアップしますか？" + vbNewLine + vbNewLine + "このコマンドを実行すると、前回のバックアップデータは現在のデータで置き換えられます。", vbYesNo, "登録データのバックアップ") = vbYes Then
                ' Without this check the old backup would be removed before the copy fails.
                If Not My.Computer.FileSystem.DirectoryExists(Dir) Then
                    MsgBox("登録データがまだありません", vbOKOnly, "お知らせ")
                    Return
                End If
                ' The old backup goes to the Recycle Bin first. OnlyErrorDialogs shows a dialog
                ' only on errors, and DoNothing makes a user cancel return without throwing.
                If My.Computer.FileSystem.DirectoryExists(BackUpDir) Then
                    My.Computer.FileSystem.DeleteDirectory(BackUpDir, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                End If
                ' The third argument, True, overwrites files already present in BackUpDir.
                My.Computer.FileSystem.CopyDirectory(Dir, BackUpDir, True)
                MsgBox("登録データのバックアップを完了しました", vbInformation, "お知らせ")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub すべての登録データを削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles すべての登録データを削除ToolStripMenuItem.Click
        Try
            If MsgBox("すべての登録データを削除しますか？" + vbNewLine + vbNewLine + "このコマンドを実行すると、登録したすべてのデータが削除され、元に戻すことはできません。", vbYesNo, "すべての登録データの削除") = vbYes Then
                ' The folder is sent to the Recycle Bin only if it exists. ShikiGamen runs either
                ' way.
                If My.Computer.FileSystem.DirectoryExists(Dir) Then
                    My.Computer.FileSystem.DeleteDirectory(Dir, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                End If
                Call ShikiGamen()
                MsgBox("すべての登録データを削除しました", vbInformation, "お知らせ")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prints, previews or sets up the page shown in WebBrowser1. A list's context item first shows
    ''' the page of that list's selection.
    ''' </summary>
    Private Sub 印刷ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles 印刷ToolStripMenuItem3.Click, 印刷ToolStripMenuItem.Click, 印刷ToolStripMenuItem1.Click, 印刷ToolStripMenuItem4.Click, プレヴューToolStripMenuItem.Click, ページ設定ToolStripMenuItem.Click
        Try
            ' The three list print items first redraw that list's page by calling its selection
            ' handler. 印刷ToolStripMenuItem3 prints whatever WebBrowser1 already shows.
            If sender Is 印刷ToolStripMenuItem Then ListBox2_SelectedIndexChanged(sender, e)
            If sender Is 印刷ToolStripMenuItem1 Then ListBox1_SelectedIndexChanged(sender, e)
            If sender Is 印刷ToolStripMenuItem4 Then ListBox7_SelectedIndexChanged(sender, e)
            ' Preview and page setup open their own dialogs. Every other sender, including the
            ' three list items, falls through to the print dialog.
            If sender Is プレヴューToolStripMenuItem Then
                WebBrowser1.ShowPrintPreviewDialog()
            ElseIf sender Is ページ設定ToolStripMenuItem Then
                WebBrowser1.ShowPageSetupDialog()
            Else
                WebBrowser1.ShowPrintDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' The program name and version appear on two lines of one box.
        MsgBox(ProName + vbNewLine + "バージョン " + NewProVersion, vbInformation, "バージョン情報")
    End Sub

    Private Sub オンラインヘルプToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles オンラインヘルプToolStripMenuItem.Click
        ToolStripStatusLabel1.Text = ""
        ' Process.Start hands Site_Url to the system's default handler for that address.
        Process.Start(Site_Url)
    End Sub
#End Region

End Class
