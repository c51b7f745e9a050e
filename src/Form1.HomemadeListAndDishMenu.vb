' Handlers for Form1's menu items and buttons that deal with home-made ingredients and single
' dishes. The main handler reads File6 as comma-separated records and sorts them into ComboBox1 or
' ComboBox6 by whether field 2 is blank. It then merges both into ComboBox5, takes the 100-row
' window chosen in ComboBox4, writes an HTML table to File10 and shows it in WebBrowser1. The
' other handlers open the edit, search and category forms, launch URLs, delete a dish through
' TanpinSakujo, or replace the data directory with BackUpDir and reload the lists. The combo boxes
' act as scratch buffers, and file numbers 12 and 2 must be closed before the next call can reuse
' them.
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Security.Policy
Imports System.Security.Cryptography
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the home-made ingredient list page from File6, using ComboBox1, ComboBox6 and
    ''' ComboBox5 as working lists and ComboBox4 to pick which block of rows is written.
    ''' </summary>
    Private Sub 自家製原材料一覧ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自家製原材料一覧ToolStripMenuItem.Click

        ' The outer Try catches anything thrown while setting up the status bar or after the inner
        ' Try has finished.
        Try
            ' Count numbers only the rows actually written, for row striping; House holds that
            ' row's background colour.
            Dim Count As Integer
            Dim House As String
            ' Value accumulates the HTML rows; Value2 marks an empty File6 and Value3 a missing
            ' one, each as the text "yes".
            Dim Value As String
            Dim Value2 As String
            Dim Value3 As String

            'ユーザーに時間がかかることをお知らせするプログレスバー表示
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = True
            ' The bar runs from 1 to 5 and the four PerformStep calls below take it from 1 to 5
            ' before any reading starts, so it shows full for the whole run rather than tracking
            ' progress.
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1
            ToolStripStatusLabel1.Text = "計算しています..."
            ToolStripProgressBar1.PerformStep()

            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            ToolStripProgressBar1.PerformStep()
            Value = ""
            Value2 = ""
            Value3 = ""
            Count = 0
            Try
                ' A missing File6 only sets Value3 here; the message and early return come after
                ' the If, and the Finally below still closes both file numbers.
                If My.Computer.FileSystem.FileExists(File6) = True Then
                    'ファイル6を読み込んで一覧を作る
                    FileOpen(12, File6, OpenMode.Input)

                    ' An empty file sets Value2 and skips the loop, but the two combo boxes are
                    ' still cleared first, so stale entries never survive a rerun.
                    If EOF(12) Then
                        Value2 = "yes"
                    End If
                    ComboBox1.Items.Clear()

                    ComboBox6.Items.Clear()
                    Do Until EOF(12)
                        'ファイルを一行読み込む
                        StrBuff2 = LineInput(12)

                        'カンマで区切って配列変数に格納
                        Dim YY() As String = Split(StrBuff2, ",")

                        ' Each line needs at least 43 comma-separated fields because indexes up to
                        ' 42 are read; a shorter line throws, the inner Catch shows the message
                        ' and returns, and Finally closes the files.
                        If YY(2) <> "" Then
                            ' Repacks the record into 34 fields in a new order: new 0 is old 2,
                            ' new 1 is old 0, new 2 is old 1, new 3–4 are old 10–11, new 5–12 are
                            ' old 15–22, and new 13 is old 13. From new 14 on, each field is old
                            ' index plus 9, so new 24 is old 33 and new 25 is old 34.
                            ComboBox1.Items.Add(YY(2) + "," + YY(0) + "," + YY(1) + "," + YY(10) + "," + YY(11) + "," + YY(15) + "," + YY(16) + "," + YY(17) + "," + YY(18) + "," + YY(19) + "," + YY(20) + "," + YY(21) + "," + YY(22) + "," + YY(13) + "," + YY(23) + "," + YY(24) + "," + YY(25) + "," + YY(26) + "," + YY(27) + "," + YY(28) + "," + YY(29) + "," + YY(30) + "," + YY(31) + "," + YY(32) + "," + YY(33) + "," + YY(34) + "," + YY(35) + "," + YY(36) + "," + YY(37) + "," + YY(38) + "," + YY(39) + "," + YY(40) + "," + YY(41) + "," + YY(42))

                        Else
                            ' Records with a blank field 2 get the same layout, so the table code
                            ' below can treat both groups alike.
                            ComboBox6.Items.Add(YY(2) + "," + YY(0) + "," + YY(1) + "," + YY(10) + "," + YY(11) + "," + YY(15) + "," + YY(16) + "," + YY(17) + "," + YY(18) + "," + YY(19) + "," + YY(20) + "," + YY(21) + "," + YY(22) + "," + YY(13) + "," + YY(23) + "," + YY(24) + "," + YY(25) + "," + YY(26) + "," + YY(27) + "," + YY(28) + "," + YY(29) + "," + YY(30) + "," + YY(31) + "," + YY(32) + "," + YY(33) + "," + YY(34) + "," + YY(35) + "," + YY(36) + "," + YY(37) + "," + YY(38) + "," + YY(39) + "," + YY(40) + "," + YY(41) + "," + YY(42))

                        End If

                    Loop     'EOFまで続ける
                Else
                    Value3 = "yes"
                End If
                ' A missing file and an empty file show the same notice and hide the bar before
                ' returning.
                If Value3 = "yes" Then
                    MsgBox("自家製原材料が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    Return
                End If
                If Value2 = "yes" Then
                    MsgBox("自家製原材料が登録されていません。", MsgBoxStyle.OkOnly, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    Return
                End If
                Dim List As String
                ComboBox5.Items.Clear()
                List = ""
                ' ComboBox5 receives the ComboBox1 records first and then the ComboBox6 ones.
                ' Records with a non-blank field 2 therefore take the lowest serial numbers, and
                ' file order is kept within each group.
                For Each List In ComboBox1.Items
                    ComboBox5.Items.Add(List)

                Next
                For Each List In ComboBox6.Items
                    ComboBox5.Items.Add(List)

                Next
                Dim val1 As Integer
                Dim val2 As Integer
                val1 = 0
                val2 = 0
                ' Each ComboBox4 choice maps to an inclusive serial range. Text matching no choice
                ' leaves both bounds at 0, no row qualifies, and only the "no data in range" row
                ' is written; "1001-" stops at 10000.
                If ComboBox4.Text = "1-100" Then
                    val1 = 1
                    val2 = 100
                End If
                If ComboBox4.Text = "101-200" Then
                    val1 = 101
                    val2 = 200
                End If
                If ComboBox4.Text = "201-300" Then
                    val1 = 201
                    val2 = 300

                End If
                If ComboBox4.Text = "301-400" Then
                    val1 = 301
                    val2 = 400
                End If
                If ComboBox4.Text = "401-500" Then
                    val1 = 401
                    val2 = 500
                End If
                If ComboBox4.Text = "501-600" Then
                    val1 = 501
                    val2 = 600

                End If
                If ComboBox4.Text = "601-700" Then
                    val1 = 601
                    val2 = 700

                End If
                If ComboBox4.Text = "701-800" Then
                    val1 = 701
                    val2 = 800

                End If
                If ComboBox4.Text = "801-900" Then
                    val1 = 801
                    val2 = 900

                End If
                If ComboBox4.Text = "901-1000" Then
                    val1 = 901
                    val2 = 1000

                End If
                If ComboBox4.Text = "1001-" Then
                    val1 = 1001
                    val2 = 10000

                End If
                Dim List1 As String
                List1 = ""
                Dim group As Integer
                Dim group1 As Integer
                group = 0
                group1 = 0
                ' group and group1 both rise once per item, so they stay equal; group becomes the
                ' printed serial number. For example, "101-200" with 150 records writes serials
                ' 101 to 150.
                For Each List1 In ComboBox5.Items
                    group = group + 1

                    group1 = group1 + 1
                    If group1 >= val1 And group1 <= val2 Then
                        Dim YY() As String = Split(List1, ",")
                        ' Blank cells become the small "calculation not possible" marker. Indexes
                        ' 3, 5, 7, 9, 11, 14, 16, 18, 20, 22 and 25 are read as Decimal and
                        ' rounded to two places away from zero, so "0.125" becomes 0.13; text that
                        ' is not a number throws into the inner Catch.
                        If YY(3) = "" Then
                            YY(3) = "<SMALL>計算不可</SMALL>"

                        Else
                            Dim dec As Decimal = YY(3)
                            ' Passing through CDbl and back into the string drops trailing zeros,
                            ' so a rounded 0.10 is shown as "0.1".
                            YY(3) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If
                        ' Indexes 4, 6, 8, 10, 12, 15, 17, 19, 21 and 23 are only checked for
                        ' blank, never rounded; each is printed after a "/" next to the rounded
                        ' value before it.
                        If YY(4) = "" Then
                            YY(4) = "<SMALL>計算不可</SMALL>"
                        End If
                        If YY(5) = "" Then
                            YY(5) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(5)
                            YY(5) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If
                        If YY(6) = "" Then
                            YY(6) = "<SMALL>計算不可</SMALL>"
                        End If
                        If YY(7) = "" Then
                            YY(7) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(7)
                            YY(7) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If
                        If YY(8) = "" Then
                            YY(8) = "<SMALL>計算不可</SMALL>"
                        End If
                        If YY(9) = "" Then
                            YY(9) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(9)
                            YY(9) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If

                        If YY(10) = "" Then
                            YY(10) = "<SMALL>計算不可</SMALL>"
                        End If
                        If YY(11) = "" Then
                            YY(11) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(11)
                            YY(11) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If
                        If YY(12) = "" Then
                            YY(12) = "<SMALL>計算不可</SMALL>"
                        End If
                        If YY(14) = "" Then
                            YY(14) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(14)
                            YY(14) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If
                        If YY(15) = "" Then
                            YY(15) = "<SMALL>計算不可</SMALL>"
                        End If
                        If YY(16) = "" Then
                            YY(16) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(16)
                            YY(16) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If
                        If YY(17) = "" Then
                            YY(17) = "<SMALL>計算不可</SMALL>"
                        End If
                        If YY(18) = "" Then
                            YY(18) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(18)
                            YY(18) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If
                        If YY(19) = "" Then
                            YY(19) = "<SMALL>計算不可</SMALL>"
                        End If
                        If YY(20) = "" Then
                            YY(20) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(20)
                            YY(20) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If
                        If YY(21) = "" Then
                            YY(21) = "<SMALL>計算不可</SMALL>"
                        End If
                        If YY(22) = "" Then
                            YY(22) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(22)
                            YY(22) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))
                        End If
                        If YY(23) = "" Then
                            YY(23) = "<SMALL>計算不可</SMALL>"
                        End If
                        ' Field 24 is shown as a percentage, and a blank value is shown as "100%".
                        If YY(24) <> "" Then
                            YY(24) = YY(24) + "%"

                        Else
                            YY(24) = "100%"
                        End If
                        If YY(25) = "" Then
                            YY(25) = "<SMALL>計算不可</SMALL>"
                        Else
                            Dim dec As Decimal = YY(25)
                            YY(25) = CDbl(Math.Round(dec, 2, MidpointRounding.AwayFromZero))

                        End If
                        Dim HTML1 As String
                        Dim HTML2 As String
                        HTML1 = ""
                        HTML2 = ""
                        ' Labels the two price lines: with Config1 set to "税抜き" or blank, the
                        ' first line (field 3) is tax-excluded and the second (field 25)
                        ' tax-included. "税込み" swaps the labels, and any other value leaves both
                        ' labels empty.
                        If Config1 = "税抜き" Or Config1 = "" Then
                            HTML1 = " (税抜き)"
                            HTML2 = " (税込み)"
                        ElseIf Config1 = "税込み" Then
                            HTML1 = " (税込み)"
                            HTML2 = " (税抜き)"
                        End If
                        Count = Count + 1
                        ' Count starts at 1 for the first written row, so the window always begins
                        ' with a white row and then alternates with grey.
                        If Count Mod 2 = 0 Then
                            House = "#cccccc"
                        Else
                            House = "#ffffff"
                        End If
                        ' Writes 15 cells, matching the 15 header columns. The price cell holds
                        ' two lines that share field 4 as the part after the slash: field 3 over
                        ' field 4, then field 25 over field 4.
                        Value = Value + "<TR bgcolor= " + House + "><TD> " + CStr(group) + "</TD><TD>" + YY(1) + "</TD><TD>" + YY(2) + "</TD><TD>" + YY(13) + "</TD><TD>" + YY(24) + "</TD><TD>" + YY(3) + "/" + YY(4) + HTML1 + "<br>" + YY(25) + "/" + YY(4) + HTML2 + "</TD><TD>" + YY(5) + "/" + YY(6) + "</TD><TD>" + YY(7) + "/" + YY(8) + "</TD><TD>" + YY(9) + "/" + YY(10) + "</TD><TD>" + YY(11) + "/" + YY(12) + "</TD><TD>" + YY(14) + "/" + YY(15) + "</TD><TD>" + YY(16) + "/" + YY(17) + "</TD><TD>" + YY(18) + "/" + YY(19) + "</TD><TD>" + YY(20) + "/" + YY(21) + "</TD><TD>" + YY(22) + "/" + YY(23) + "</TD></TR>"

                    End If
                Next
                ' colspan=15 spans all header columns when the chosen window is empty.
                If Value = "" Then
                    Value = "<TR><TD colspan=15>指定した範囲内にデータがありませんでした。</TD></TR>"

                End If
                ' Output mode creates File10 or empties it, so each run rewrites the whole page.
                FileOpen(2, File10, OpenMode.Output)

                PrintLine(2, "<HTML>")

                PrintLine(2, "<HEAD>")
                PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
                PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                PrintLine(2, "<TITLE>自家製原材料一覧</TITLE>")

                PrintLine(2, "</HEAD>")

                PrintLine(2, "<BODY>")
                PrintLine(2, "<CENTER style='margin-bottom:5px;'><FONT size=+3>自家製原材料一覧</FONT></CENTER>")

                'テーブル作成
                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")

                'タイトル
                PrintLine(2, "<TR bgcolor=#dc143c style='font-weight:bold;'><TD><FONT color=#ffffff>通し番号</FONT></TD><TD><FONT color=#ffffff>ID</FONT></TD><TD><FONT color=#ffffff>自家製原材料名</FONT></TD><TD nowrap><FONT color=#ffffff>分類</FONT></TD><TD><FONT color=#ffffff>仕上り重量比</FONT></TD><TD><FONT color=#ffffff>価格(円/g)</FONT></TD><TD><FONT color=#ffffff>熱量(kcal/g)</FONT></TD><TD><FONT color=#ffffff>脂質(g/g)</FONT></TD><TD><FONT color=#ffffff>食物繊維総量(g/g)</FONT></TD><TD><FONT color=#ffffff>食塩相当量(g/g)</FONT></TD><TD><FONT color=#ffffff>蛋白質(g/g)</FONT></TD><TD><FONT color=#ffffff>炭水化物(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目1(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目2(g/g)</FONT></TD><TD><FONT color=#ffffff>予備項目3(g/g)</FONT></TD></TR>")
                ' Print adds no line break, so all data rows end up on one line, followed by the
                ' table close tag.
                Print(2, Value)
                PrintLine(2, "</TBODY></TABLE>")
                PrintLine(2, "<HR>")
                PrintLine(2, "</BODY></HTML>")
                ' WebBrowser1 loads the page from File10 on disk, not from the Value string.
                WebBrowser1.Navigate(File10)
            Catch ex As Exception
                MsgBox(ex.Message)
                Return
            Finally
                ' Runs on every path through the inner Try, including the early returns, so file
                ' numbers 12 and 2 are released for the next run.
                FileClose(12)
                FileClose(2)
            End Try
            ' Reached only when the inner Try did not return, which means the page was written.
            ToolStripStatusLabel1.Text = "自家製原材料一覧が表示されました"
            ToolStripProgressBar1.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 使用マニュアルMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 使用マニュアルMToolStripMenuItem.Click
        ToolStripStatusLabel1.Text = ""
        ' Process.Start passes the URL to the system, which opens it with its default handler.
        Process.Start(Manual_Url)
    End Sub
    Private Sub ライセンス購入ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ライセンス購入ToolStripMenuItem.Click
        ToolStripStatusLabel1.Text = ""
        Process.Start(Bl_Url)
    End Sub
    Private Sub 単品料理の登録ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 単品料理の登録ToolStripMenuItem.Click
        ' Show on the default instance followed by Activate brings an already open Form18 to the
        ' front instead of opening a second copy.
        Form18.Show()
        Form18.Activate()
    End Sub
    Private Sub 単品料理の修正削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 単品料理の修正削除ToolStripMenuItem.Click, 単品料理の修正削除ToolStripMenuItem1.Click
        ' With nothing selected, SelectedItem is Nothing, and VB's string comparison treats
        ' Nothing as equal to "", so this test also catches no selection.
        If ListBox7.SelectedItem = "" Then
            MsgBox(HalfItemName + "が選択されていません", vbInformation, "お知らせ")
            Return
        End If
        ' Closing the default instance disposes it, so the next Show builds a new Form19 that
        ' starts from the current ListBox7 selection.
        Form19.Close()
        Form19.Show()
        Form19.Activate()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Form18.Show()
        Form18.Activate()
    End Sub
    Private Sub 単品料理の削除ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If ListBox7.SelectedItem = "" Then
                MsgBox(HalfItemName + "が選択されていません。", vbInformation, "お知らせ")
                Return

            End If
            ' The dish key passed to TanpinSakujo is the first comma-separated field of the
            ' selected ListBox7 entry.
            Dim WW() As String = Split(ListBox7.SelectedItem, ",")
            Call TanpinSakujo(WW(0))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub 単品料理の検索EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 単品料理の検索ToolStripMenuItem.Click, 単品料理の検索EToolStripMenuItem.Click
        ' Close followed by Show gives a newly built Form22 each time.
        Form22.Close()
        Form22.Show()
        Form22.Activate()
    End Sub
    Private Sub バックアップデータに復元ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バックアップデータに復元ToolStripMenuItem.Click
        Try
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 1
            ToolStripProgressBar1.Maximum = 5
            ToolStripProgressBar1.Value = 1
            ToolStripProgressBar1.Step = 1
            ToolStripProgressBar1.PerformStep()
            ToolStripStatusLabel1.Text = "バックアップデータに復元する準備が完了しました..."
            ' Restoring needs two Yes answers, this one and a second one once BackUpDir is found;
            ' any No leaves Dir untouched.
            If MsgBox("最後にバックアップしたデータの状態に戻しますか？" + vbNewLine + vbNewLine + "このコマンドを実行すると、最後にデータのバックアップを行った時点の状態に戻すことができます。しかし、現在のデータは上書きされ、元に戻すことはできません。", vbYesNo, "バックアップデータへの復元") = vbYes Then
                ToolStripStatusLabel1.Text = "バックアップデータに復元しています..."
                ToolStripProgressBar1.PerformStep()

                If My.Computer.FileSystem.DirectoryExists(BackUpDir) Then
                    If MsgBox("現在のデータを破棄して、バックアップデータを復元します。よろしいですか？", vbYesNo, "バックアップデータへの復元") = vbYes Then
                        'ディレクトリがを削除
                        If My.Computer.FileSystem.DirectoryExists(Dir) Then
                            ' The old data directory goes to the Recycle Bin. With
                            ' UICancelOption.DoNothing, cancelling the shell dialog raises no
                            ' exception and the copy still runs.
                            My.Computer.FileSystem.DeleteDirectory(Dir, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ' The True argument lets CopyDirectory overwrite files of the same name in
                        ' Dir with the backed-up copies.
                        My.Computer.FileSystem.CopyDirectory(BackUpDir, Dir, True)
                    Else
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                        MsgBox("バックアップデータへの復元は行われませんでした。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "お知らせ")
                        Return
                    End If
                    ToolStripProgressBar1.PerformStep()

                    ToolStripProgressBar1.PerformStep()
                    ToolStripStatusLabel1.Text = "バックアップデータへの復元を完了しました。"
                    ToolStripProgressBar1.Visible = False
                    MsgBox("バックアップデータへの復元を完了しました", vbInformation, "お知らせ")
                    ' Re-read the settings and reload the item, dish and ingredient lists so the
                    ' screen shows the restored files.
                    ConfigData_Read()
                    Item_Load()
                    Tanpin_Load()
                    Genzairyo_Load()
                Else
                    ' The Return inside this Try still runs both this Finally and the outer one,
                    ' so the bar is hidden either way.
                    Try
                        MsgBox("バックアップデータがまだ作成されていません", vbOKOnly, "お知らせ")
                        Return
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    Finally
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End Try
                End If
            Else
                ToolStripStatusLabel1.Text = ""
                ToolStripProgressBar1.Visible = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after every path, including success, so the status label always ends up empty;
            ' the result of the restore is reported only through the message boxes.
            ToolStripStatusLabel1.Text = ""
            ToolStripProgressBar1.Visible = False
        End Try
    End Sub

    Private Sub 単品料理の分野PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 単品料理の分野ToolStripMenuItem.Click, 単品料理の分野PToolStripMenuItem.Click
        ' Close followed by Show gives a newly built Form23 each time.
        Form23.Close()
        Form23.Show()
        Form23.Activate()

    End Sub
    Private Sub 削除原材料自家製原材料使用単品料理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除原材料自家製原材料使用単品料理ToolStripMenuItem.Click
        ' Reloads the dish list through Tanpin_Load_Include_Deled_Check.
        Tanpin_Load_Include_Deled_Check()
    End Sub
    ''' <summary>
    ''' The button and the menu item share this handler, and both open the registration form Form12.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, 自家製原材料の登録ToolStripMenuItem.Click
        Form12.Show()
        Form12.Activate()
    End Sub
    Private Sub 自家製原材料の修正削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自家製原材料の修正削除ToolStripMenuItem.Click, 自家製原材料の修正削除ToolStripMenuItem1.Click
        ' Nothing as SelectedItem compares equal to "", so an empty ListBox2 selection is rejected
        ' here.
        If ListBox2.SelectedItem = "" Then
            MsgBox(JikaGenName + "が選択されていません", vbInformation, "お知らせ")
            Return
        End If
        ' ListBox2 holds both kinds of ingredient; only entries whose first comma field contains
        ' JikaGenNameIni may go on to Form13, and all others are sent to the ordinary ingredient
        ' menu.
        If Split(ListBox2.SelectedItem, ",")(0).Contains(JikaGenNameIni) = False Then
            MsgBox("原材料は「原材料の修正・削除」から修正してください。", vbInformation, "お知らせ")
            Return
        End If
        ' Form13_Shown reads the selection once per instance, so a fresh form is built.
        Form13.Close()
        Form13.Show()
        Form13.Activate()
    End Sub
End Class
