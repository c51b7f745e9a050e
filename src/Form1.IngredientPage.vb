' Builds an HTML page for the entry selected in ListBox2, or in ListBox7 when that list is the
' sender, and shows it in WebBrowser1. The entry's first comma field is compared with the first
' field of each line in a comma-separated data file read through VB file numbers. A matching row
' is formatted and written to a page file, and the browser then navigates to it. Raw rows go to
' File3 in one layout. Homemade and single-dish rows go to File8 or File9 as one of three views,
' after JikaGenKeisan or TanpinKeisan runs and the form-level HaigoShow, IngCheck and List3 are
' rebuilt.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.Compression
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds an HTML page for the selected list entry and shows it in WebBrowser1. Raw ingredients
    ''' always get one fixed layout. Homemade ingredients get a data view, a cost breakdown or a
    ''' nutrition breakdown, depending on which menu item is checked. Failures end in a message box;
    ''' nothing is rethrown to the caller.
    ''' </summary>
    Private Sub ListBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox2.SelectedIndexChanged

        Try 'エラー処理

            ' zei1 labels the stored price and zei2 the other tax basis. If Config1 is neither
            ' value, both stay empty and prices are shown without a tax label.
            Dim zei1 As String = ""
            Dim zei2 As String = ""
            If Config1 = "税抜き" Then
                zei1 = "<small>(税抜き)</small>"
                zei2 = "<small>(税込み)</small>"
            ElseIf Config1 = "税込み" Then
                zei1 = "<small>(税込み)</small>"
                zei2 = "<small>(税抜き)</small>"
            End If

            ' The homemade branch appends to these form-level values. Clearing them here keeps
            ' rows and deleted-item counts from the previous selection off this page.
            HaigoShow = ""
            ' IngCheck decides whether a yellow warning banner appears at the top of each homemade
            ' view. A count left over from the previous selection would show the banner on a page
            ' whose recipe has no missing items, and the number it prints would be too large.
            IngCheck = 0
            ' The recipe loop paints an item yellow whenever its ID is already in List3. Clearing
            ' List3 first means only IDs found missing for this record can colour rows; otherwise
            ' IDs from an earlier record would recolour unrelated items here.
            List3.Clear()

            ' Arg stays empty until a matching row has been written and shown. It is checked once,
            ' after the whole data file has been read, to decide whether the not-found message
            ' appears.
            Dim Arg As String = ""
            Dim syuturyoku As String()

            ' 単品料理のページも下の自家製原材料の分岐で作ります (ListBox7_SelectedIndexChanged、
            ' Form1.DishPage.vb が sender に ListBox7 を渡します)。File7 の 0～34 列は File6 と同じ並びです。
            Dim Tanpin As Boolean = sender Is ListBox7
            ' Ichiran is the list whose selection is shown. The homemade branch reads its
            ' SelectedItem for the empty check. The raw branch checks ListBox2 directly, which is
            ' the same list there, because that branch runs only when Tanpin is False.
            Dim Ichiran As ListBox = If(Tanpin, ListBox7, ListBox2)

            ' Field 0 of the list entry is the record ID. It is used both to choose the branch and
            ' to find the row in the data file.
            syuturyoku = Split(Ichiran.SelectedItem, ",")

            ' An ID that contains JikaGenNameIni anywhere, ignoring case, is a homemade ingredient
            ' read from File6. Any other ID is a raw ingredient read from File. The two files use
            ' different column layouts.
            If Not Tanpin And syuturyoku(0).IndexOf(JikaGenNameIni, StringComparison.OrdinalIgnoreCase) < 0 Then

                ' Cleared before the empty-selection exit, so a status message from the previous
                ' page does not stay on screen when the list has no selection.
                ToolStripStatusLabel1.Text = ""

                ' An empty or cleared selection leaves here, before the progress bar is shown. A
                ' cleared SelectedItem is Nothing, which VB's late-bound comparison treats as
                ' equal to an empty string.
                If ListBox2.SelectedItem = "" Then Exit Sub

                ' The bar runs from 1 to 5 in steps of 1. The two steps here reach 3, the step
                ' before writing reaches 4, and the step after writing reaches 5.
                ToolStripProgressBar1.Visible = True
                ' Minimum, Maximum and Step are set again on every call, so the bar does not
                ' depend on values left by another part of the form.
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = 5
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1
                ToolStripStatusLabel1.Text = "計算しています..."
                ToolStripProgressBar1.PerformStep()
                ToolStripProgressBar1.PerformStep()

                If My.Computer.FileSystem.FileExists(File) Then
                    'OK
                Else
                    ' Finally runs even though the Try leaves with Exit Sub. This resets the
                    ' status text and hides the bar on this path too.
                    Try
                        ' MsgBox blocks until the user closes it, so the progress bar stays
                        ' visible behind the message. The Finally hides it only after the message
                        ' is dismissed.
                        MsgBox("原材料がありません", MsgBoxStyle.OkOnly, "お知らせ")
                        Exit Sub
                    Catch ex As Exception
                        ' Reached only if showing the message itself raises. Exit Sub still runs
                        ' the Finally, so the bar is hidden on this path as well.
                        MsgBox(ex.Message)
                        Exit Sub
                    Finally
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End Try
                End If

                ' This Try covers opening, scanning, formatting and writing. Its Catch and Finally
                ' are separate from the outer handler, so a failure in a single record is reported
                ' here and the outer MsgBox is not reached.
                Try
                    ' File number 1 stays open for the whole scan. The Finally below closes it on
                    ' every exit, including the Exit Sub calls inside.
                    FileOpen(1, File, OpenMode.Input)

                    ' An empty data file ends here. The inner Finally hides the bar, and the outer
                    ' Finally then closes the files.
                    If EOF(1) Then
                        Try
                            ' Information style marks an empty file, as opposed to the
                            ' missing-file notice above, which uses OkOnly. Exit Sub leaves at
                            ' once, after both Finally blocks have run.
                            MsgBox("原材料がひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                            Exit Sub
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        Finally
                            ToolStripProgressBar1.Visible = False
                            ToolStripStatusLabel1.Text = ""
                        End Try
                    End If

                    ' The loop does not stop at a match; every remaining line is read and
                    ' compared.
                    Do Until EOF(1)
                        ' StrBuff is not declared in this method, so each line read overwrites
                        ' shared state outside it. After the scan it holds the last line of the
                        ' file, not the matching row.
                        StrBuff = LineInput(1)

                        Dim syuturyoku2 As String()

                        ' Columns are split on plain commas, so stored values must not contain
                        ' commas. A matching row is indexed up to field 32, so it needs at least
                        ' 33 columns. A shorter row raises, and the Catch below reports it.
                        syuturyoku2 = Split(StrBuff, ",")

                        ' Only field 0 is compared, and the test is plain text equality, unlike
                        ' the case-insensitive routing test above. The name in field 1 plays no
                        ' part in finding the row.
                        If syuturyoku2(0) = syuturyoku(0) Then

                            ' kaku1 and kaku2 are the width and height scale factors. KitiKaku is
                            ' the smaller of them, and the two WaritigaiMax values are the pixel
                            ' sizes written into the IMG tag. All start at 0, which is what the
                            ' tag gets when the size fields are incomplete.
                            Dim kaku1 As Double = 0
                            Dim kaku2 As Double = 0
                            Dim KitiKaku As Double = 0
                            Dim WaritigaiMax1 As Integer = 0
                            Dim WaritigaiMax2 As Integer = 0

                            ' A size is computed only when width, height and field 9 are all
                            ' filled; otherwise both stay 0. If field 9 alone is filled, the IMG
                            ' tag below is written with width=0 and height=0.
                            If syuturyoku2(7) <> "" And syuturyoku2(8) <> "" And syuturyoku2(9) <> "" Then
                                ' The scale is the smaller of 280/width and 280/height, so both
                                ' sides fit in a 280-pixel box and the aspect ratio holds.
                                ' Example: 560×420 gives 0.5 and 0.667, so the image is drawn at
                                ' 280×210. Int truncates: 300×199 scales by 0.9333, giving
                                ' 280×185.
                                If CDbl(syuturyoku2(7)) > 280 Or CDbl(syuturyoku2(8)) > 280 Then
                                    ' The division converts the text to Double. The side above 280
                                    ' cannot be 0, but the other side can. For example, height 0
                                    ' gives an infinite kaku2, the finite kaku1 is then chosen,
                                    ' and the drawn height stays Int(0 × kaku1) = 0.
                                    kaku1 = 280 / syuturyoku2(7)
                                    kaku2 = 280 / syuturyoku2(8)

                                    ' When the two factors are equal, the Else takes kaku2, which
                                    ' is the same value, so either branch gives the same drawn
                                    ' size.
                                    If kaku1 < kaku2 Then
                                        KitiKaku = kaku1
                                    Else
                                        KitiKaku = kaku2
                                    End If

                                    ' Int drops the fraction of a positive number, so neither
                                    ' drawn side can exceed 280. The larger side comes out at 280,
                                    ' or one pixel less when floating-point rounding lands just
                                    ' under 280.
                                    WaritigaiMax1 = Int(syuturyoku2(7) * KitiKaku)
                                    WaritigaiMax2 = Int(syuturyoku2(8) * KitiKaku)
                                Else
                                    ' Both sides already fit, so the stored size is used unscaled.
                                    ' The strings convert to Integer on assignment.
                                    WaritigaiMax1 = syuturyoku2(7)
                                    ' Converting text to Integer follows CInt rules, which round
                                    ' to the nearest even number at .5. For example, a stored
                                    ' 150.5 gives 150 and 151.5 gives 152. A non-numeric size
                                    ' raises here and ends in the Catch below.
                                    WaritigaiMax2 = syuturyoku2(8)
                                End If

                            End If

                            ' Value fields are rounded half away from zero to two places before a
                            ' unit is added; 12.125 shows as 12.13. Non-numeric text makes CDec
                            ' raise, and the Catch below shows the message without writing a page.
                            If syuturyoku2(2) <> "" Then
                                ' The chain CDec, Math.Round, CDbl and back to text removes
                                ' trailing zeros. A stored 12.50 is shown as 12.5, and 100.00 as
                                ' 100.
                                syuturyoku2(2) = CDbl(Math.Round(CDec(syuturyoku2(2)), 2, MidpointRounding.AwayFromZero))
                                ' Assigning the parsed Decimal back into the String array turns it
                                ' into text again. The value is the same number already rounded
                                ' above, so this step changes neither the digits nor the rounding.
                                syuturyoku2(2) = Decimal.Parse(syuturyoku2(2))
                                ' With both operands strings, += concatenates, so the unit follows
                                ' the rounded number, as in 120円.
                                syuturyoku2(2) += "円"
                            Else
                                ' Replacing an empty field with 未入力 keeps the page from showing a
                                ' bare unit or an empty cell where a value is expected.
                                syuturyoku2(2) = "未入力"
                            End If
                            ' Quantity fields are shown as stored, with only the unit added. Only
                            ' the value fields before them are rounded.
                            If syuturyoku2(3) <> "" Then
                                ' The unit is appended with no numeric check, so whatever text is
                                ' stored is shown followed by ｸﾞﾗﾑ.
                                syuturyoku2(3) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(3) = "未入力"
                            End If
                            ' Field 4 is the energy value. It is rounded like the price and shown
                            ' over field 5, its reference quantity, on the 熱量 line.
                            If syuturyoku2(4) <> "" Then
                                syuturyoku2(4) = CDbl(Math.Round(CDec(syuturyoku2(4)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(4) = Decimal.Parse(syuturyoku2(4))
                                syuturyoku2(4) += "kcal"
                            Else
                                syuturyoku2(4) = "未入力"
                            End If
                            If syuturyoku2(5) <> "" Then
                                syuturyoku2(5) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(5) = "未入力"
                            End If
                            ' The value fields 11, 13, 15, 18, 20, 22, 24 and 26 are rounded like
                            ' field 4. The field after each one (12, 14, 16, 19, 21, 23, 25, 27)
                            ' is its reference quantity. Field 17, between them, is the category
                            ' printed in the header.
                            If syuturyoku2(11) <> "" Then
                                syuturyoku2(11) = CDbl(Math.Round(CDec(syuturyoku2(11)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(11) = Decimal.Parse(syuturyoku2(11))
                                syuturyoku2(11) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(11) = "未入力"
                            End If
                            If syuturyoku2(12) <> "" Then
                                syuturyoku2(12) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(12) = "未入力"
                            End If
                            If syuturyoku2(13) <> "" Then
                                syuturyoku2(13) = CDbl(Math.Round(CDec(syuturyoku2(13)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(13) = Decimal.Parse(syuturyoku2(13))
                                syuturyoku2(13) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(13) = "未入力"
                            End If
                            If syuturyoku2(14) <> "" Then
                                syuturyoku2(14) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(14) = "未入力"
                            End If
                            If syuturyoku2(15) <> "" Then
                                syuturyoku2(15) = CDbl(Math.Round(CDec(syuturyoku2(15)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(15) = Decimal.Parse(syuturyoku2(15))
                                syuturyoku2(15) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(15) = "未入力"
                            End If
                            If syuturyoku2(16) <> "" Then
                                syuturyoku2(16) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(16) = "未入力"
                            End If
                            If syuturyoku2(18) <> "" Then
                                syuturyoku2(18) = CDbl(Math.Round(CDec(syuturyoku2(18)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(18) = Decimal.Parse(syuturyoku2(18))
                                syuturyoku2(18) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(18) = "未入力"
                            End If
                            If syuturyoku2(19) <> "" Then
                                syuturyoku2(19) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(19) = "未入力"
                            End If
                            If syuturyoku2(20) <> "" Then
                                syuturyoku2(20) = CDbl(Math.Round(CDec(syuturyoku2(20)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(20) = Decimal.Parse(syuturyoku2(20))
                                syuturyoku2(20) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(20) = "未入力"
                            End If
                            If syuturyoku2(21) <> "" Then
                                syuturyoku2(21) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(21) = "未入力"
                            End If
                            If syuturyoku2(22) <> "" Then
                                syuturyoku2(22) = CDbl(Math.Round(CDec(syuturyoku2(22)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(22) = Decimal.Parse(syuturyoku2(22))
                                syuturyoku2(22) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(22) = "未入力"
                            End If
                            If syuturyoku2(23) <> "" Then
                                syuturyoku2(23) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(23) = "未入力"
                            End If
                            If syuturyoku2(24) <> "" Then
                                syuturyoku2(24) = CDbl(Math.Round(CDec(syuturyoku2(24)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(24) = Decimal.Parse(syuturyoku2(24))
                                syuturyoku2(24) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(24) = "未入力"
                            End If
                            If syuturyoku2(25) <> "" Then
                                syuturyoku2(25) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(25) = "未入力"
                            End If
                            If syuturyoku2(26) <> "" Then
                                syuturyoku2(26) = CDbl(Math.Round(CDec(syuturyoku2(26)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(26) = Decimal.Parse(syuturyoku2(26))
                                syuturyoku2(26) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(26) = "未入力"
                            End If
                            If syuturyoku2(27) <> "" Then
                                syuturyoku2(27) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(27) = "未入力"
                            End If
                            ' An empty yield defaults to 100 percent and is shown in the header
                            ' row.
                            If syuturyoku2(28) = "" Then
                                ' The default is kept as text because the header prints field 28
                                ' directly, followed by a percent sign.
                                syuturyoku2(28) = "100"
                            End If
                            If syuturyoku2(29) <> "" Then
                                syuturyoku2(29) = CDbl(Math.Round(CDec(syuturyoku2(29)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(29) = Decimal.Parse(syuturyoku2(29))
                                ' Fields 29, 31 and 32 are derived prices. When empty, they read
                                ' as not computed rather than not entered.
                                syuturyoku2(29) += "円"
                            Else
                                syuturyoku2(29) = "未計算"
                            End If
                            ' An empty tax rate defaults to 0.08, stored as a fraction.
                            If syuturyoku2(30) = "" Then
                                ' The default text is used below when the Decimal rate is
                                ' computed. The product is worked out as Double from the text and
                                ' then stored as Decimal, which keeps at most 15 significant
                                ' digits, so 0.07 × 100 shows as 7 rather than a long binary
                                ' fraction.
                                syuturyoku2(30) = "0.08"
                            End If
                            ' Fields 31 and 32 are the edible-part price pair. They are printed in
                            ' the right-hand price cell with zei1 and zei2, each per the quantity
                            ' in field 3.
                            If syuturyoku2(31) <> "" Then
                                syuturyoku2(31) = CDbl(Math.Round(CDec(syuturyoku2(31)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(31) = Decimal.Parse(syuturyoku2(31))
                                syuturyoku2(31) += "円"
                            Else
                                syuturyoku2(31) = "未計算"
                            End If
                            ' Same rounding and unit as field 31. An empty value reads 未計算 here as
                            ' well.
                            If syuturyoku2(32) <> "" Then
                                syuturyoku2(32) = CDbl(Math.Round(CDec(syuturyoku2(32)), 2, MidpointRounding.AwayFromZero))
                                syuturyoku2(32) = Decimal.Parse(syuturyoku2(32))
                                syuturyoku2(32) += "円"
                            Else
                                syuturyoku2(32) = "未計算"
                            End If

                            ' 0.08 × 100 gives 8, printed as 8%. The string converts implicitly,
                            ' so a non-numeric rate raises here.
                            Dim zei_r As Decimal = (syuturyoku2(30)) * 100

                            ToolStripProgressBar1.PerformStep()

                            ' Output mode truncates File3, so each selection rewrites the page
                            ' from scratch.
                            FileOpen(2, File3, OpenMode.Output)

                            ' From here the page is written line by line to file number 2. Nothing
                            ' reaches the browser until Navigate below points it at File3.
                            PrintLine(2, "<HTML>")
                            PrintLine(2, "<HEAD>")
                            ' The page declares Shift_JIS, so PrintLine must write the Japanese
                            ' labels in that encoding for them to display correctly.
                            PrintLine(2, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                            ' Declares CSS as the style language for inline style attributes, such
                            ' as the border style on the image table.
                            PrintLine(2, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
                            ' The WebBrowser control renders in an older document mode unless told
                            ' otherwise. This tag asks for the newest mode the installed engine
                            ' supports.
                            PrintLine(2, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                            ' The browser title is the fixed word for raw ingredient. The record
                            ' name appears only in the page heading and the status bar.
                            PrintLine(2, "<TITLE>原材料</TITLE>")
                            PrintLine(2, "</HEAD>")
                            PrintLine(2, "<BODY>")
                            PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                            ' Field 1 is the record name. It is shown large at the top and reused
                            ' in the status text after navigation.
                            PrintLine(2, "<TR><TD align=center><font size=+3>" & syuturyoku2(1) & "</font></TD></TR>")
                            PrintLine(2, "</TBODY></TABLE>")
                            PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                            ' Field 10 is printed centred under the name, as stored and with no
                            ' unit added.
                            PrintLine(2, "<TR><TD align=center>" & syuturyoku2(10) & "</TD></TR>")
                            PrintLine(2, "</TBODY></TABLE>")

                            ' The image table has a one-pixel black border on all four sides, set
                            ' with an inline style, so the picture is framed apart from the text
                            ' tables.
                            If syuturyoku2(9) <> "" Then
                                PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0 style=""border-width : 1px 1px 1px 1px;border-style : solid solid solid solid;border-color : black black black black;""><TBODY>")
                                ' The image file name is the record ID followed by field 9, in the
                                ' IngImage folder under Dir. The width and height come from the
                                ' scaling above.
                                PrintLine(2, "<TR><TD align=center>" & "<IMG src=""file://" & Dir & "\" & "IngImage" & "\" & syuturyoku2(0) & syuturyoku2(9) & """ width=" & WaritigaiMax1 & " height=" & WaritigaiMax2 & " border=0></TD></TR>")
                                PrintLine(2, "</TBODY></TABLE><BR>")
                            End If

                            ' cellpadding=6 gives the grey header row more room than the value
                            ' table below, which uses 3.
                            PrintLine(2, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                            ' The header shows the tax rate from zei_r and the yield from field
                            ' 28, which defaults to 100 above.
                            PrintLine(2, "<TR bgcolor=""#cccccc""><TD><B>アイテム：</B>" & "原材料／" & "<B>ID：</B>" & syuturyoku2(0) & "／" & "<B>分類：</B>" & syuturyoku2(17) & "</TD><TD align=right><B>税率：</B>" & zei_r & "%／" & "<B>歩留まり：</B>" & syuturyoku2(28) & "%</TD></TR>")
                            PrintLine(2, "</TBODY></TABLE>")

                            ' The value table has two columns of 50% each, and every row pairs two
                            ' labelled items, a value and its reference quantity.
                            PrintLine(2, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                            ' Each price pair shows the stored basis with zei1 and the other basis
                            ' with zei2, both per the quantity in field 3. The right column does
                            ' the same for the edible-part prices.
                            PrintLine(2, "<TR><TD width=50%><B>価格：</B><BR>" & syuturyoku2(2) & zei1 & "/" & syuturyoku2(3) & "<br>" & syuturyoku2(29) & zei2 & "/" & syuturyoku2(3) & "</TD><TD><B>可食部価格：</B><BR>" & syuturyoku2(31) & zei1 & "/" & syuturyoku2(3) & "<br>" & syuturyoku2(32) & zei2 & "/" & syuturyoku2(3) & "</TD></TR>")
                            ' Each cell is value/quantity, such as 250kcal/100ｸﾞﾗﾑ, built from the
                            ' unit text added earlier. An empty side shows 未入力 in its place.
                            PrintLine(2, "<TR><TD width=50%><B>熱量：</B><BR>" & syuturyoku2(4) & "/" & syuturyoku2(5) & "</TD><TD><B>脂質：</B><BR>" & syuturyoku2(11) & "/" & syuturyoku2(12) & "</TD></TR>")
                            ' Dietary fibre uses fields 13 and 14, and salt equivalent uses fields
                            ' 15 and 16.
                            PrintLine(2, "<TR><TD width=50%><B>食物繊維総量：</B><BR>" & syuturyoku2(13) & "/" & syuturyoku2(14) & "</TD><TD><B>食塩相当量：</B><BR>" & syuturyoku2(15) & "/" & syuturyoku2(16) & "</TD></TR>")
                            ' Protein uses fields 18 and 19, and carbohydrate uses fields 20 and
                            ' 21. Field 17 sits between them and is shown as the category in the
                            ' header.
                            PrintLine(2, "<TR><TD width=50%><B>たんぱく質：</B><BR>" & syuturyoku2(18) & "/" & syuturyoku2(19) & "</TD><TD><B>炭水化物：</B><BR>" & syuturyoku2(20) & "/" & syuturyoku2(21) & "</TD></TR>")
                            ' The spare items use the same value and quantity pairing, fields 22
                            ' to 27, and are labelled only by number.
                            PrintLine(2, "<TR><TD width=50%><B>予備項目1：</B><BR>" & syuturyoku2(22) & "/" & syuturyoku2(23) & "</TD><TD><B>予備項目2：</B><BR>" & syuturyoku2(24) & "/" & syuturyoku2(25) & "</TD></TR>")
                            ' The third spare item leaves the right-hand cell empty, so the table
                            ' keeps two columns.
                            PrintLine(2, "<TR><TD width=50%><B>予備項目3：</B><BR>" & syuturyoku2(26) & "/" & syuturyoku2(27) & "</TD><TD></TD></TR>")
                            PrintLine(2, "</TBODY></TABLE><BR>")

                            ' A horizontal rule ends the content before the closing tags.
                            PrintLine(2, "<HR>")
                            PrintLine(2, "</BODY></HTML>")

                            ' This step follows the last PrintLine and comes before navigation.
                            ToolStripProgressBar1.PerformStep()

                            ' This shows the file just written. The status text below uses the
                            ' record name from field 1.
                            WebBrowser1.Navigate(File3)

                            ' Navigate returns before the browser has finished loading, so this
                            ' text can appear while the page is still being drawn.
                            ToolStripStatusLabel1.Text = syuturyoku2(1) & "のページが表示されました"
                            ToolStripProgressBar1.Visible = False

                            ' Marks that at least one row matched, so the not-found message below
                            ' is skipped.
                            Arg = "yes"

                        End If
                    Loop

                    ' This runs only after the whole file has been read, because a match does not
                    ' end the loop. Arg is still empty only if no line had the selected ID.
                    If Arg = "" Then
                        ' The selected entry came from the list, but its ID was not found in the
                        ' data file, so no page is written or shown.
                        MsgBox("原材料IDが一致するものがありません。", MsgBoxStyle.OkOnly, "お知らせ")
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End If

                Catch ex As Exception
                    ' Any failure while reading or formatting, such as a non-numeric field, is
                    ' reported here, and no later step runs. The Finally still closes files 1 and
                    ' 2.
                    MessageBox.Show(ex.Message)
                    ' Exit Sub inside the Catch still runs the Finally below, so both file numbers
                    ' are closed before the method returns.
                    Exit Sub
                Finally
                    ' Both numbers are closed whichever exit is taken, so the next call can open
                    ' them again.
                    FileClose(1)
                    FileClose(2)
                End Try


            Else ' 自家製原材料・単品料理の場合

                ' 自家製原材料と単品料理で違うもの
                Dim DataFile As String = If(Tanpin, File7, File6)
                ' PageFile is overwritten on each selection, so the browser shows only the latest
                ' page for whichever list is active.
                Dim PageFile As String = If(Tanpin, File9, File8)
                ' Namae is the kind of item named in messages, page titles and the header row.
                ' AddWord is placed after the record name in each page heading.
                Dim Namae As String = If(Tanpin, HalfItemName, JikaGenName)
                Dim AddWord As String = If(Tanpin, HalfItemAddWord, JikaAddWord)
                ' Uchiwake is the list the breakdown tables read their rows from: ListBox10 for
                ' single dishes and ListBox11 otherwise.
                Dim Uchiwake As ListBox = If(Tanpin, ListBox10, ListBox11)
                ' Each list has its own set of three view menu items, so checking a view for one
                ' list does not change which view the other list shows.
                Dim DataView As ToolStripMenuItem = If(Tanpin, 単品料理データToolStripMenuItem, 自家製原材料データToolStripMenuItem)
                Dim GenkaView As ToolStripMenuItem = If(Tanpin, 原価の内訳ToolStripMenuItem1, 原価の内訳ToolStripMenuItem)
                Dim EiyouView As ToolStripMenuItem = If(Tanpin, 栄養の内訳ToolStripMenuItem2, 栄養の内訳ToolStripMenuItem1)

                ' Same empty-selection guard as in the raw branch. It is repeated because the
                ' routing test above runs first.
                ToolStripStatusLabel1.Text = ""
                ' The empty check reads Ichiran, so it tests ListBox7 when a single dish is
                ' selected.
                If Ichiran.SelectedItem = "" Then Exit Sub

                ' The same 1-to-5 bar as in the raw branch. Two steps move it to 3 before the data
                ' file is read.
                ToolStripProgressBar1.Visible = True
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = 5
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1
                ToolStripStatusLabel1.Text = "計算しています..."
                ToolStripProgressBar1.PerformStep()
                ToolStripProgressBar1.PerformStep()

                ' Homemade records are in File6. Their recipe items are looked up in the raw file,
                ' File, further down.
                If My.Computer.FileSystem.FileExists(DataFile) Then
                    'OK
                Else
                    Try
                        ' Namae names the missing kind of data file, so one message serves both
                        ' homemade and single-dish lists.
                        MsgBox(Namae & "がありません", MsgBoxStyle.OkOnly, "お知らせ")
                        Exit Sub
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    Finally
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End Try
                End If

                Try
                    ' File6 is held on number 1 during the scan, so the nested raw-file lookup
                    ' below uses a different number.
                    FileOpen(1, DataFile, OpenMode.Input)

                    ' An empty data file ends here the same way as an empty raw file. The inner
                    ' Finally resets the bar, and the outer Finally closes the open numbers.
                    If EOF(1) Then
                        Try
                            MsgBox(Namae & "がひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                            Exit Sub
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        Finally
                            ToolStripProgressBar1.Visible = False
                            ToolStripStatusLabel1.Text = ""
                        End Try
                    End If

                    Do Until EOF(1)
                        ' StrBuff is the same shared variable the raw branch uses. Only one branch
                        ' runs per call, so the two cannot clash within a call.
                        StrBuff = LineInput(1)

                        Dim syuturyoku2 As String()

                        syuturyoku2 = Split(StrBuff, ",")

                        ' As in the raw branch, only the ID field is compared, and a match does
                        ' not end the loop.
                        If syuturyoku2(0) = syuturyoku(0) Then

                            ' These scaling variables are separate from the raw branch's copies,
                            ' because each is declared inside its own If block.
                            Dim kaku1 As Double = 0
                            Dim kaku2 As Double = 0
                            Dim KitiKaku As Double = 0
                            Dim WaritigaiMax1 As Integer = 0
                            Dim WaritigaiMax2 As Integer = 0

                            ' Same 280-pixel box as for raw ingredients. The result is used only
                            ' by the data view page.
                            If syuturyoku2(7) <> "" And syuturyoku2(8) <> "" And syuturyoku2(9) <> "" Then
                                If CDbl(syuturyoku2(7)) > 280 Or CDbl(syuturyoku2(8)) > 280 Then
                                    kaku1 = 280 / syuturyoku2(7)
                                    kaku2 = 280 / syuturyoku2(8)

                                    If kaku1 < kaku2 Then
                                        KitiKaku = kaku1
                                    Else
                                        KitiKaku = kaku2
                                    End If

                                    ' The same truncation as for raw images: both sides fit in 280
                                    ' pixels with the aspect ratio kept.
                                    WaritigaiMax1 = Int(syuturyoku2(7) * KitiKaku)
                                    WaritigaiMax2 = Int(syuturyoku2(8) * KitiKaku)
                                Else
                                    ' The same conversion to Integer as in the raw branch, with
                                    ' its round-half-to-even rule for decimal text.
                                    WaritigaiMax1 = syuturyoku2(7)
                                    WaritigaiMax2 = syuturyoku2(8)
                                End If

                            End If

                            ' Homemade rows have their own layout. The price is field 10 and the
                            ' other tax basis is field 34, both per field 11. An empty price reads
                            ' as not computable rather than not entered.
                            Dim kakaku As String = syuturyoku2(10)
                            ' kakaku is a separate string, so field 10 in syuturyoku2 stays as
                            ' stored. This matters because the whole array is later passed to
                            ' Ichishokubun for single dishes.
                            If kakaku <> "" Then
                                ' Rounded half away from zero to two places; 1234.565 shows as
                                ' 1234.57.
                                kakaku = CDbl(Math.Round(CDec(kakaku), 2, MidpointRounding.AwayFromZero))
                                kakaku = Decimal.Parse(kakaku)
                                kakaku += "円"
                            Else
                                ' An empty price reads 計算不可 instead of 未入力, unlike the raw page.
                                kakaku = "計算不可"
                            End If

                            Dim kakaku2 As String = syuturyoku2(34)
                            ' Same rounding and unit as kakaku. This other-basis price is printed
                            ' with zei2 on the second price line.
                            If kakaku2 <> "" Then
                                kakaku2 = CDbl(Math.Round(CDec(kakaku2), 2, MidpointRounding.AwayFromZero))
                                kakaku2 = Decimal.Parse(kakaku2)
                                kakaku2 += "円"
                            Else
                                kakaku2 = "計算不可"
                            End If

                            ' Unlike the value fields, the quantity fields are changed in place.
                            ' The array later passed to Ichishokubun therefore holds them with the
                            ' unit text added, or as 未入力.
                            If syuturyoku2(11) <> "" Then
                                syuturyoku2(11) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(11) = "未入力"
                            End If
                            ' Value fields 15 to 31 on odd indexes are rounded. The even field
                            ' after each one is its reference quantity and only gets a unit. In
                            ' this layout, fields 28 and 30 are quantities, not the yield and tax
                            ' rate they are in raw rows.
                            Dim netu As String = syuturyoku2(15)
                            ' Empty value fields read 計算不可, while empty quantity fields read 未入力,
                            ' so the reader can tell which side of a pair is missing.
                            If netu <> "" Then
                                netu = CDbl(Math.Round(CDec(netu), 2, MidpointRounding.AwayFromZero))
                                netu = Decimal.Parse(netu)
                                netu += "kcal"
                            Else
                                netu = "計算不可"
                            End If
                            ' Field 16 is the reference quantity printed after the energy value on
                            ' the 熱量 line.
                            If syuturyoku2(16) <> "" Then
                                syuturyoku2(16) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(16) = "未入力"
                            End If
                            ' Each local below is printed in the right-hand column with the
                            ' quantity field after it: sibousitu with 18, syokuimono with 20,
                            ' syokuen with 22, tanpakusitu with 24 and tansuikabutu with 26. The
                            ' order differs from the raw layout, where fibre follows fat.
                            Dim sibousitu As String = syuturyoku2(17)
                            If sibousitu <> "" Then
                                sibousitu = CDbl(Math.Round(CDec(sibousitu), 2, MidpointRounding.AwayFromZero))
                                sibousitu = Decimal.Parse(sibousitu)
                                sibousitu += "ｸﾞﾗﾑ"
                            Else
                                sibousitu = "計算不可"
                            End If
                            If syuturyoku2(18) <> "" Then
                                syuturyoku2(18) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(18) = "未入力"
                            End If
                            ' syokuimono is printed under 食物繊維総量, per the quantity in field 20.
                            Dim syokuimono As String = syuturyoku2(19)
                            If syokuimono <> "" Then
                                syokuimono = CDbl(Math.Round(CDec(syokuimono), 2, MidpointRounding.AwayFromZero))
                                syokuimono = Decimal.Parse(syokuimono)
                                syokuimono += "ｸﾞﾗﾑ"
                            Else
                                syokuimono = "計算不可"
                            End If
                            If syuturyoku2(20) <> "" Then
                                syuturyoku2(20) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(20) = "未入力"
                            End If
                            ' syokuen is printed under 食塩相当量, per the quantity in field 22.
                            Dim syokuen As String = syuturyoku2(21)
                            If syokuen <> "" Then
                                syokuen = CDbl(Math.Round(CDec(syokuen), 2, MidpointRounding.AwayFromZero))
                                syokuen = Decimal.Parse(syokuen)
                                syokuen += "ｸﾞﾗﾑ"
                            Else
                                syokuen = "計算不可"
                            End If
                            If syuturyoku2(22) <> "" Then
                                syuturyoku2(22) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(22) = "未入力"
                            End If
                            ' tanpakusitu is printed under たんぱく質, per the quantity in field 24.
                            Dim tanpakusitu As String = syuturyoku2(23)
                            If tanpakusitu <> "" Then
                                tanpakusitu = CDbl(Math.Round(CDec(tanpakusitu), 2, MidpointRounding.AwayFromZero))
                                tanpakusitu = Decimal.Parse(tanpakusitu)
                                tanpakusitu += "ｸﾞﾗﾑ"
                            Else
                                tanpakusitu = "計算不可"
                            End If
                            If syuturyoku2(24) <> "" Then
                                syuturyoku2(24) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(24) = "未入力"
                            End If
                            ' tansuikabutu is printed under 炭水化物, per the quantity in field 26.
                            Dim tansuikabutu As String = syuturyoku2(25)
                            If tansuikabutu <> "" Then
                                tansuikabutu = CDbl(Math.Round(CDec(tansuikabutu), 2, MidpointRounding.AwayFromZero))
                                tansuikabutu = Decimal.Parse(tansuikabutu)
                                tansuikabutu += "ｸﾞﾗﾑ"
                            Else
                                tansuikabutu = "計算不可"
                            End If
                            If syuturyoku2(26) <> "" Then
                                syuturyoku2(26) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(26) = "未入力"
                            End If
                            ' The three spare values come from fields 27, 29 and 31, each followed
                            ' by the next even field as its quantity.
                            Dim yobikoumoku1 As String = syuturyoku2(27)
                            If yobikoumoku1 <> "" Then
                                yobikoumoku1 = CDbl(Math.Round(CDec(yobikoumoku1), 2, MidpointRounding.AwayFromZero))
                                yobikoumoku1 = Decimal.Parse(yobikoumoku1)
                                yobikoumoku1 += "ｸﾞﾗﾑ"
                            Else
                                yobikoumoku1 = "計算不可"
                            End If
                            ' Field 28 is the quantity printed after the first spare value.
                            If syuturyoku2(28) <> "" Then
                                syuturyoku2(28) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(28) = "未入力"
                            End If
                            Dim yobikoumoku2 As String = syuturyoku2(29)
                            If yobikoumoku2 <> "" Then
                                yobikoumoku2 = CDbl(Math.Round(CDec(yobikoumoku2), 2, MidpointRounding.AwayFromZero))
                                yobikoumoku2 = Decimal.Parse(yobikoumoku2)
                                yobikoumoku2 += "ｸﾞﾗﾑ"
                            Else
                                yobikoumoku2 = "計算不可"
                            End If
                            ' Field 30 is the quantity printed after the second spare value.
                            If syuturyoku2(30) <> "" Then
                                syuturyoku2(30) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(30) = "未入力"
                            End If
                            Dim yobikoumoku3 As String = syuturyoku2(31)
                            If yobikoumoku3 <> "" Then
                                yobikoumoku3 = CDbl(Math.Round(CDec(yobikoumoku3), 2, MidpointRounding.AwayFromZero))
                                yobikoumoku3 = Decimal.Parse(yobikoumoku3)
                                yobikoumoku3 += "ｸﾞﾗﾑ"
                            Else
                                yobikoumoku3 = "計算不可"
                            End If
                            If syuturyoku2(32) <> "" Then
                                syuturyoku2(32) += "ｸﾞﾗﾑ"
                            Else
                                syuturyoku2(32) = "未入力"
                            End If

                            ' Field 5 holds the recipe. Items are separated by "<>", and each item
                            ' is "ID#name#amount#heading". All four parts must be present, because
                            ' part 3 is read even when it is empty. A missing part raises and the
                            ' Catch below reports it.
                            Dim genry000 As String() = Split(syuturyoku2(5), "<>")

                            Dim zei_r1 As Decimal
                            Dim x1 As Decimal

                            ' Both are set once, before the loop. x1 sums the amounts of all
                            ' items, and zei_r1 carries over from one item to the next.
                            zei_r1 = 0
                            x1 = 0

                            ' An empty recipe field still gives one empty item. That item has
                            ' fewer than four parts, so reading its parts raises and the page is
                            ' not written.
                            For Each genryouP In genry000
                                ' Counts the raw rows that match this item only. Zero means the
                                ' item is treated as a deleted raw ingredient.
                                PreIngCheck = 0

                                Dim genSyosai As String()
                                ' Parts are split on #, so a name containing # would shift the
                                ' amount and heading into the wrong parts. Moto, on the next line,
                                ' uses Contains, which is case-sensitive, whereas the routing test
                                ' at the top ignores case.
                                genSyosai = Split(genryouP, "#")
                                ' 単品料理の自家製原材料は File6 で探します (税率はありません)。
                                Dim Moto As String = If(genSyosai(0).Contains(JikaGenNameIni), File6, File)

                                ' If File is missing, no item can match, so every item counts as
                                ' deleted and gets a yellow row.
                                If My.Computer.FileSystem.FileExists(Moto) Then
                                    ' File number 32 is reopened and read from the first line for
                                    ' each recipe item. The work therefore grows with the number
                                    ' of items times the number of raw rows.
                                    FileOpen(32, Moto, OpenMode.Input)

                                    ' Each pass reads the lookup file from its first line to its
                                    ' end, even after a match, so PreIngCheck counts every
                                    ' matching row.
                                    Do Until EOF(32)
                                        ' IngStrBuff, like StrBuff, is declared outside this
                                        ' method, and each line read replaces it.
                                        IngStrBuff = LineInput(32)

                                        Dim syuturyoku33 As String()
                                        ' Both File and File6 rows are split on plain commas.
                                        ' Field 30 is read only when the ID and name match.
                                        syuturyoku33 = Split(IngStrBuff, ",")

                                        ' An item counts as found only when both the ID and the
                                        ' name match a raw row. And evaluates both sides, unlike
                                        ' AndAlso, so genSyosai(1) is read even when the IDs
                                        ' already differ. An item with fewer than two parts
                                        ' therefore raises, and the Catch below reports it.
                                        If syuturyoku33(0) = genSyosai(0) And syuturyoku33(1) = genSyosai(1) Then
                                            ' A count above 1 has no separate effect; only zero
                                            ' marks the item as missing.
                                            PreIngCheck = PreIngCheck + 1
                                            ' An empty tax rate defaults to 0.08, as on the
                                            ' raw-ingredient page.
                                            If syuturyoku33(30) = "" Then
                                                ' The default is applied even when Moto is File6. In
                                                ' the File6 layout field 30 is a quantity, and it is
                                                ' not used here, because the rate is taken only when
                                                ' Moto is File.
                                                syuturyoku33(30) = "0.08"
                                            End If
                                            ' zei_r1 is set only on a match and is reset only
                                            ' once, before the loop. An unmatched item is
                                            ' therefore labelled with the previous item's rate, or
                                            ' with 0 if no earlier item matched. Stored rates are
                                            ' fractions; for example, 0.1 is shown as 10.
                                            If Moto = File Then zei_r1 = CDbl(syuturyoku33(30)) * 100

                                        End If

                                    Loop

                                End If

                                ' IngCheck counts every unmatched item, repeats included, while
                                ' List3 holds each missing ID only once. The warning banner on the
                                ' page prints IngCheck.
                                If PreIngCheck = 0 Then
                                    ' A recipe that lists the same missing ingredient twice adds 2
                                    ' here. The banner therefore counts uses, while the yellow
                                    ' rows come from distinct IDs.
                                    IngCheck = IngCheck + 1
                                    ' Contains keeps List3 free of repeats, so the highlighting
                                    ' loop below finds each missing ID at most once.
                                    If List3.Contains(genSyosai(0)) = False Then List3.Add(genSyosai(0))
                                End If

                                ' Amounts are summed even for missing ingredients. Example: 200 +
                                ' 150.5 gives 350.5. A non-numeric amount raises here.
                                x1 = Convert.ToDouble(x1) + CDbl(genSyosai(2))
                                ' A non-empty part 3 adds a bold heading row before this item, so
                                ' a recipe can be grouped into sections.
                                If genSyosai(3) <> "" Then
                                    ' HaigoShow is form-level text. It grows across all items and
                                    ' the total row, and is printed whole inside the recipe table
                                    ' of the data view.
                                    HaigoShow = HaigoShow & "<TR><TD colspan=2><B>[" & genSyosai(3) & "]</B></TD></TR>"
                                End If

                                ' kuukaH records whether this item already got a yellow row, so
                                ' the plain row below is skipped for it. List3 holds each ID once,
                                ' so at most one yellow row is added per item.
                                Dim kuukaH As String = "no"

                                ' Highlighting keys on the ID alone, while the lookup above needs
                                ' ID and name. So an item is painted yellow whenever its ID is in
                                ' List3, even if its own name matched. One case is a later item
                                ' with the same ID as a missing one but a different, registered
                                ' name.
                                For Each result As String In List3
                                    ' The comparison is exact text, so IDs that differ only in
                                    ' letter case are treated as different.
                                    If result = genSyosai(0) Then
                                        ' The row shows the name, the rate from zei_r1 and the
                                        ' amount followed by field 12.
                                        HaigoShow = HaigoShow & "<TR bgcolor=yellow><TD width=50%>" & genSyosai(1) & If(Moto = File, " <small>(税率" & zei_r1 & "%)</small>", JikaAddWord) & "</TD><TD>" & genSyosai(2) & syuturyoku2(12) & "</TD></TR>"
                                        ' Setting the flag inside the loop lets the plain-row test
                                        ' after it see that this item is already written.
                                        kuukaH = "yes"
                                    End If
                                Next

                                ' The plain row has the same two cells as the yellow row. Only the
                                ' background and the name cell width, 70% here against 50%,
                                ' differ.
                                If kuukaH = "no" Then
                                    HaigoShow = HaigoShow & "<TR><TD width=70%>" & genSyosai(1) & If(Moto = File, " <small>(税率" & zei_r1 & "%)</small>", JikaAddWord) & "</TD><TD>" & genSyosai(2) & syuturyoku2(12) & "</TD></TR>"
                                End If


                                ' Closed here because the next item reopens number 32 and reads
                                ' from the first line again.
                                FileClose(32)
                            Next

                            ' The finished weight appears only when the ratio differs from 100.
                            Dim former As Decimal = 0
                            ' gokei_a_1 stays empty when the ratio is exactly 100, so the total
                            ' row then shows only the summed amount.
                            Dim gokei_a_1 As String = ""
                            ' Field 33 is the finished weight ratio in percent. It is compared
                            ' with 100 as a number, so it must hold numeric text; empty or other
                            ' text raises and ends in the Catch below. Example: items totalling
                            ' 1200 with a ratio of 80 give 1200 × 0.8 = 960.
                            If syuturyoku2(33) <> 100 Then
                                former = Convert.ToDouble(x1) * (CDbl(syuturyoku2(33)) / 100)
                                ' Rounded half away from zero to two places; 960.125 shows as
                                ' 960.13.
                                former = Math.Round(former, 2, MidpointRounding.AwayFromZero)
                                ' The round trip through Double.Parse and Decimal.Parse goes via
                                ' text and keeps the same two-decimal value.
                                former = Double.Parse(former)
                                former = Decimal.Parse(former)
                                ' &#8658; is the rightwards double arrow entity. Field 12 is
                                ' printed after every amount in the recipe table, so it serves as
                                ' the amount unit there.
                                gokei_a_1 = " &#8658; " & former & syuturyoku2(12) & "<br>仕上がり重量比:" & syuturyoku2(33) & "%"
                            End If


                            ' The total row shows the summed amounts. When the ratio is not 100,
                            ' it adds the arrow, the finished weight and the ratio.
                            HaigoShow = HaigoShow & "<TR><TH width=75%>合計</TH>" & "<TH valign=top>" & x1 & syuturyoku2(12) & gokei_a_1 & "</TH></TR>"

                            ' Must run before the breakdown tables below, which read their rows
                            ' from ListBox11. It receives the same recipe field and ratio that
                            ' produced the totals above.
                            If Tanpin Then TanpinKeisan(syuturyoku2(5), syuturyoku2(33), syuturyoku2(35)) Else JikaGenKeisan(syuturyoku2(5), syuturyoku2(33))

                            ' sho_1 and sho_2 are filled only when a breakdown view is checked.
                            ' For the data view they stay empty and are not written.
                            Dim sho_1 As String = ""
                            Dim sho_2 As String = ""
                            Dim sho_3 As String = ""

                            ' Built only when the cost-breakdown item is checked. Column headers
                            ' follow Config1, with the stored basis first and the other basis
                            ' second.
                            If GenkaView.Checked = True Then

                                ' en_s labels the stored basis and sho_3 the other one. Any
                                ' Config1 value other than 税抜き takes the Else, so the stored basis
                                ' is then labelled as tax included.
                                Dim en_s As String = ""
                                If Config1 = "税抜き" Then
                                    en_s = "税抜価格"
                                    sho_3 = "税込価格"
                                Else
                                    en_s = "税込価格"
                                    sho_3 = "税抜価格"
                                End If

                                ' Setting sho_1 to empty and then to the header row leaves the
                                ' header row first in the table string.
                                sho_1 = ""

                                ' There are seven columns: name, two per-gram prices, usage, two
                                ' costs per 1000 g and remarks. Each data row and the total row
                                ' must keep this count, or the cells shift under the headers.
                                sho_1 = "<tr><th>材料名</th>" _
                                   & "<th>" & en_s & "(円/1g)</th>" _
                                   & "<th>" & sho_3 & "(円/1g)</th>" _
                                   & "<th>使用量(g/1000g)</th>" _
                                   & "<th>" & en_s & "(円/1000g)</th>" _
                                   & "<th>" & sho_3 & "(円/1000g)</th>" _
                                   & "<th>説明文・備考</th></tr>"

                                ' These hold row cells and running sums for the cost table.
                                ' Counters ending in _k count non-numeric cells per column, and
                                ' the _519 variables accumulate the unrounded column sums.
                                Dim syokuen_1 As String = ""
                                Dim syokuen_2 As String = ""
                                Dim syokuen_x As Decimal = 0
                                Dim syokuen_y As Decimal = 0
                                Dim syokuen_z As Decimal = 0
                                Dim zikka_1 As String = ""
                                Dim zikka_k As Integer = 0
                                Dim zikka_1000 As Decimal = 0
                                Dim zikka_2 As String = ""
                                Dim zikka_k2 As Integer = 0
                                Dim zikka_1000_2 As Decimal = 0
                                Dim daisuu_3 As String = ""
                                Dim daisuu_k3 As Integer = 0
                                Dim daisuu_1000_3 As Decimal = 0
                                Dim syokuen_k5 As Integer = 0
                                Dim syokuen_k6 As Integer = 0
                                Dim syokuen_k7 As Integer = 0

                                Dim syokuen_519y As Decimal = 0
                                Dim syokuen_519z As Decimal = 0

                                ' zikka_519 and daisuu_519 become the two printed cost totals;
                                ' kyounotokibi_519_a and _b become the two usage totals.
                                Dim zikka_519 As String = ""
                                Dim zikka_519y As Decimal = 0
                                Dim zikka_519y2 As Decimal = 0
                                Dim daisuu_519 As String = ""
                                Dim daisuu_519y As Decimal = 0
                                Dim daisuu_519y2 As Decimal = 0

                                Dim kyounotokibi_519_a As String = ""
                                Dim kyounotokibi_519_b As String = ""

                                Dim hihyouji As String = ""

                                ' Each ListBox11 entry is split on commas. Field 2 is the name.
                                ' Field 3 is printed under the stored-basis yen-per-gram header
                                ' and field 4 under the other basis. Field 14 holds two amounts
                                ' joined by "<>". Field 15 holds the remarks.
                                For Each s1 In Uchiwake.Items

                                    ' Each Uchiwake entry is one comma-separated line. Fields 2,
                                    ' 3, 4, 5, 6, 8, 9, 10, 14 and 15 are read in the two
                                    ' breakdown tables.
                                    Dim genSyosai1 As String()
                                    ' Every value printed in a row is assigned on every path
                                    ' below. So nothing carries over from the previous row, even
                                    ' though the variables are declared outside the loop.
                                    genSyosai1 = Split(s1, ",")

                                    Dim genSyosai1_2 As String()
                                    ' A field 14 without <> gives only one part. Reading part 1
                                    ' then raises, the Catch below reports it, and no page is
                                    ' written.
                                    genSyosai1_2 = Split(genSyosai1(14), "<>")

                                    ' Each cost cell is the per-gram price × the amount. Example:
                                    ' 0.45 yen/g with 200 g gives 90. If a price or amount is not
                                    ' numeric, the cell prints "-" and that column's counter goes
                                    ' up; a counter above zero later turns the column total into
                                    ' "-".
                                    If IsNumeric(genSyosai1(3)) Then
                                        ' IsNumeric guards every CDbl in this block, so
                                        ' non-numeric amounts add to a counter instead of raising.
                                        If IsNumeric(genSyosai1_2(0)) Then
                                            ' The Double product is stored in a Decimal variable.
                                            ' Example: 0.45 × 200 = 90.
                                            syokuen_x = CDbl(genSyosai1(3)) * CDbl(genSyosai1_2(0))
                                            syokuen_519y = syokuen_519y + syokuen_x
                                            ' The sum takes the unrounded product, and only the
                                            ' shown value is rounded. Three rows of 0.3333 each
                                            ' show 0.33, but the total shows 1.
                                            syokuen_x = Math.Round(syokuen_x, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(syokuen_x)
                                            ' syokuen_1 is the stored-basis price per gram,
                                            ' rounded to two places and shown in the second
                                            ' column. It is set on both inner paths, so the price
                                            ' appears even when an amount is missing.
                                            syokuen_1 = Convert.ToDouble(Math.Round(CDec(genSyosai1(3)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            ' A missing first amount part counts against this
                                            ' column's total only; the per-gram cell still shows
                                            ' the price.
                                            syokuen_k6 = syokuen_k6 + 1
                                            syokuen_1 = Convert.ToDouble(Math.Round(CDec(genSyosai1(3)), 2, MidpointRounding.AwayFromZero))
                                        End If

                                        If IsNumeric(genSyosai1_2(1)) Then
                                            ' This is the stored-basis cost for the row, the price
                                            ' × the second amount part. Example: 0.45 × 180 gives
                                            ' 81, printed in the fifth column.
                                            syokuen_z = CDbl(genSyosai1(3)) * CDbl(genSyosai1_2(1))
                                            syokuen_519z = syokuen_519z + syokuen_z
                                            syokuen_z = Math.Round(syokuen_z, 2, MidpointRounding.AwayFromZero)
                                            zikka_1 = Convert.ToDouble(syokuen_z)
                                            syokuen_1 = Convert.ToDouble(Math.Round(CDec(genSyosai1(3)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            ' A missing second part prints "-" in this row's
                                            ' stored-basis cost cell and counts against that
                                            ' column's total.
                                            zikka_1 = "-"
                                            zikka_k = zikka_k + 1
                                            syokuen_1 = Convert.ToDouble(Math.Round(CDec(genSyosai1(3)), 2, MidpointRounding.AwayFromZero))
                                        End If
                                    Else
                                        ' A non-numeric stored-basis price blanks its per-gram
                                        ' cell and the cost cell, and counts against both related
                                        ' totals.
                                        syokuen_k6 = syokuen_k6 + 1
                                        zikka_1 = "-"
                                        zikka_k = zikka_k + 1
                                        syokuen_1 = "-"
                                    End If

                                    ' Field 4 goes through the same steps for the other basis.
                                    ' syokuen_2 is its per-gram cell and zikka_2 its cost cell,
                                    ' printed in the sixth column.
                                    If IsNumeric(genSyosai1(4)) Then
                                        If IsNumeric(genSyosai1_2(0)) Then
                                            syokuen_y = CDbl(genSyosai1(4)) * CDbl(genSyosai1_2(0))
                                            zikka_519y = zikka_519y + syokuen_y
                                            syokuen_y = Math.Round(syokuen_y, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(syokuen_y)
                                            syokuen_2 = Convert.ToDouble(Math.Round(CDec(genSyosai1(4)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            syokuen_k7 = syokuen_k7 + 1
                                            syokuen_2 = Convert.ToDouble(Math.Round(CDec(genSyosai1(4)), 2, MidpointRounding.AwayFromZero))
                                        End If

                                        If IsNumeric(genSyosai1_2(1)) Then
                                            ' Example: 0.486 yen per gram × 180 gives 87.48 in the
                                            ' other-basis cost cell.
                                            zikka_1000 = CDbl(genSyosai1(4)) * CDbl(genSyosai1_2(1))
                                            zikka_519y2 = zikka_519y2 + zikka_1000
                                            zikka_1000 = Math.Round(zikka_1000, 2, MidpointRounding.AwayFromZero)
                                            zikka_2 = Convert.ToDouble(zikka_1000)
                                            syokuen_2 = Convert.ToDouble(Math.Round(CDec(genSyosai1(4)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            ' As on the stored-basis side, a missing second part
                                            ' blanks only this cost cell and marks its total.
                                            zikka_2 = "-"
                                            zikka_k2 = zikka_k2 + 1
                                            syokuen_2 = Convert.ToDouble(Math.Round(CDec(genSyosai1(4)), 2, MidpointRounding.AwayFromZero))
                                        End If
                                    Else
                                        ' A non-numeric other-basis price blanks its per-gram and
                                        ' cost cells, leaving the stored-basis cells of the same
                                        ' row unchanged.
                                        syokuen_k7 = syokuen_k7 + 1
                                        zikka_2 = "-"
                                        zikka_k2 = zikka_k2 + 1
                                        syokuen_2 = "-"
                                    End If

                                    ' First-part usage total. One non-numeric entry in any row
                                    ' makes this total "-".
                                    If IsNumeric(genSyosai1_2(0)) Then
                                        ' Only the unrounded amount is added to the sum, so
                                        ' rounding the shown cell does not shift the total.
                                        daisuu_1000_3 = CDec(genSyosai1_2(0))
                                        daisuu_519y = daisuu_519y + daisuu_1000_3
                                        daisuu_1000_3 = Math.Round(daisuu_1000_3, 2, MidpointRounding.AwayFromZero)
                                        hihyouji = Convert.ToDouble(daisuu_1000_3)
                                    Else
                                        syokuen_k5 = syokuen_k5 + 1
                                    End If

                                    ' The second part is what each row prints in the usage column.
                                    If IsNumeric(genSyosai1_2(1)) Then
                                        ' The second part is summed into daisuu_519y2, which
                                        ' becomes the figure before the arrow in the usage total.
                                        zikka_1000_2 = CDec(genSyosai1_2(1))
                                        daisuu_519y2 = daisuu_519y2 + zikka_1000_2
                                        zikka_1000_2 = Math.Round(zikka_1000_2, 2, MidpointRounding.AwayFromZero)
                                        ' Example: 180.456 is shown as 180.46 in this row's usage
                                        ' cell.
                                        daisuu_3 = Convert.ToDouble(zikka_1000_2)
                                    Else
                                        ' A non-numeric second part prints "-" in the usage cell
                                        ' and in both cost cells of the row.
                                        daisuu_3 = "-"
                                        daisuu_k3 = daisuu_k3 + 1
                                    End If

                                    If syuturyoku2(33) <> 100 Then
                                        Dim butuki As String = daisuu_3 & " &#8658; "
                                    End If

                                    ' A row is yellow only when its name carries the deleted
                                    ' marker and neither per-gram price is numeric. A deleted
                                    ' ingredient that still has a price gets a plain row.
                                    If genSyosai1(2).Contains("(削除済)") And syokuen_1 = "-" And syokuen_2 = "-" Then

                                        ' The yellow and plain rows carry the same seven cells in
                                        ' the same order; only the bgcolor attribute differs.
                                        sho_1 = sho_1 + "<tr bgcolor=yellow><td>" & genSyosai1(2) & "</td>" _
                                        & "<td>" & syokuen_1 & "</td>" _
                                        & "<td>" & syokuen_2 & "</td>" _
                                        & "<td nowrap>" & daisuu_3 & "</td>" _
                                        & "<td>" & zikka_1 & "</td>" _
                                        & "<td>" & zikka_2 & "</td>" _
                                        & "<td>" & genSyosai1(15) & "</td></tr>"

                                    Else

                                        sho_1 = sho_1 + "<tr><td>" & genSyosai1(2) & "</td>" _
                                        & "<td>" & syokuen_1 & "</td>" _
                                        & "<td>" & syokuen_2 & "</td>" _
                                        & "<td nowrap>" & daisuu_3 & "</td>" _
                                        & "<td>" & zikka_1 & "</td>" _
                                        & "<td>" & zikka_2 & "</td>" _
                                        & "<td>" & genSyosai1(15) & "</td></tr>"

                                    End If

                                Next

                                ' A column total is shown only when every row in that column was
                                ' numeric. Otherwise it prints "-", so one missing price blanks
                                ' the whole total.
                                If syokuen_k6 = 0 Then
                                    ' This sum passes through rounding but is not placed in the
                                    ' total row, which prints "-" under the per-gram columns.
                                    syokuen_519y = Math.Round(syokuen_519y, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(syokuen_519y)
                                End If
                                ' zikka_519 is printed as the stored-basis cost total in the fifth
                                ' total cell.
                                If zikka_k = 0 Then
                                    syokuen_519z = Math.Round(syokuen_519z, 2, MidpointRounding.AwayFromZero)
                                    zikka_519 = Convert.ToDouble(syokuen_519z)
                                Else
                                    ' One non-numeric stored-basis price or second amount anywhere
                                    ' in the list is enough to reach here.
                                    zikka_519 = "-"
                                End If
                                If syokuen_k7 = 0 Then
                                    zikka_519y = Math.Round(zikka_519y, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(zikka_519y)
                                End If
                                ' daisuu_519 holds the other-basis cost total printed in the sixth
                                ' total cell.
                                If zikka_k2 = 0 Then
                                    zikka_519y2 = Math.Round(zikka_519y2, 2, MidpointRounding.AwayFromZero)
                                    daisuu_519 = Convert.ToDouble(zikka_519y2)
                                Else
                                    ' One non-numeric other-basis price or second amount anywhere
                                    ' in the list makes this total "-".
                                    daisuu_519 = "-"
                                End If
                                ' The rounded first-part sum is printed last in the usage total
                                ' cell.
                                If syokuen_k5 = 0 Then
                                    Dim kakou_a As Decimal = Convert.ToDouble(daisuu_519y) * (CDbl(syuturyoku2(33)) / 100)
                                    daisuu_519y = Math.Round(daisuu_519y, 2, MidpointRounding.AwayFromZero)
                                    kyounotokibi_519_a = Convert.ToDouble(daisuu_519y)
                                    hihyouji = Convert.ToDouble(Math.Round(kakou_a, 2, MidpointRounding.AwayFromZero))
                                Else
                                    kyounotokibi_519_a = "-"
                                End If
                                ' kyounotokibi_519_b is the second-part usage sum. Example: second
                                ' parts 180 and 90 with first parts 200 and 100, at a ratio of 90,
                                ' print 270 ⇒ 300.
                                If daisuu_k3 = 0 Then
                                    Dim kakou_b As Decimal = Convert.ToDouble(daisuu_519y2) * (CDbl(syuturyoku2(33)) / 100)
                                    daisuu_519y2 = Math.Round(daisuu_519y2, 2, MidpointRounding.AwayFromZero)
                                    kyounotokibi_519_b = Convert.ToDouble(daisuu_519y2)
                                    hihyouji = Convert.ToDouble(Math.Round(kakou_b, 2, MidpointRounding.AwayFromZero))
                                Else
                                    ' Any non-numeric second part makes the figure before the
                                    ' arrow "-"; the first-part sum after it can still be a
                                    ' number.
                                    kyounotokibi_519_b = "-"
                                End If

                                ' When the ratio is not 100, the usage total reads: second-part
                                ' sum, the arrow entity, first-part sum, then the ratio. At
                                ' exactly 100, only the first-part sum appears.
                                Dim before_after3 As String = ""
                                ' The same numeric comparison with 100 as in the recipe total, so
                                ' 100.0 also hides the arrow.
                                If syuturyoku2(33) <> 100 Then
                                    before_after3 = kyounotokibi_519_b & " &#8658; "
                                End If
                                ' The ratio note sits under the usage total in normal weight and a
                                ' smaller size, because the cell is a th and would otherwise be
                                ' bold. The total row that follows has seven cells, matching the
                                ' header.
                                Dim syoriaato_sho As String = ""
                                If syuturyoku2(33) <> 100 Then
                                    syoriaato_sho = "<br><br><font style='font-weight: normal;font-size: 10pt;'>仕上がり重量比" & syuturyoku2(33) & "%</font>"
                                End If

                                ' The per-gram and remarks columns have no total and print "-".
                                sho_1 = sho_1 + "<tr><th>合計</th><th>-</th><th>-</th><th nowrap>" & before_after3 & kyounotokibi_519_a & syoriaato_sho & "</th><th>" & zikka_519 & "</th><th>" & daisuu_519 & "</th><th>-</th></tr>"

                            End If

                            ' sho_1 holds the 1000 g table and sho_2 the 100 g table. Both are
                            ' rebuilt from scratch here.
                            If EiyouView.Checked = True Then
                                ' This clears whatever the cost block above may have left in
                                ' sho_1, so this table starts from its own header.
                                sho_1 = ""
                                sho_2 = ""
                                ' There are thirteen columns: name, five per-gram values, usage,
                                ' five per-1000 g values and remarks.
                                sho_1 = "<tr><th>材料名</th>" _
                                   & "<th>熱量(kcal/1g)</th>" _
                                    & "<th>たんぱく質(g/1g)</th>" _
                                    & "<th>脂質(g/1g)</th>" _
                                    & "<th>炭水化物(g/1g)</th>" _
                                    & "<th>食塩相当量(g/1g)</th>" _
                                   & "<th>使用量(g/1000g)</th>" _
                                    & "<th>熱量(kcal/1000g)</th>" _
                                    & "<th>たんぱく質(g/1000g)</th>" _
                                    & "<th>脂質(g/1000g)</th>" _
                                    & "<th>炭水化物(g/1000g)</th>" _
                                    & "<th>食塩相当量(g/1000g)</th>" _
                                    & "<th>説明文・備考</th></tr>"
                                ' sho_2 uses the same columns as sho_1 with the batch scaled to
                                ' 100 g, so every row written to one table has a matching row in
                                ' the other.
                                sho_2 = "<tr><th>材料名</th>" _
                                   & "<th>熱量(kcal/1g)</th>" _
                                    & "<th>たんぱく質(g/1g)</th>" _
                                    & "<th>脂質(g/1g)</th>" _
                                    & "<th>炭水化物(g/1g)</th>" _
                                    & "<th>食塩相当量(g/1g)</th>" _
                                   & "<th>使用量(g/100g)</th>" _
                                    & "<th>熱量(kcal/100g)</th>" _
                                    & "<th>たんぱく質(g/100g)</th>" _
                                    & "<th>脂質(g/100g)</th>" _
                                    & "<th>炭水化物(g/100g)</th>" _
                                    & "<th>食塩相当量(g/100g)</th>" _
                                    & "<th>説明文・備考</th></tr>"

                                ' Declared as strings because each holds either a rounded per-gram
                                ' value or "-".
                                Dim syokuen_g0 As String = 0
                                ' The initial 0 becomes the text "0", but each of these five is
                                ' assigned on every path before any row is written.
                                Dim syokuen_g1 As String = 0
                                Dim syokuen_g2 As String = 0
                                Dim syokuen_g3 As String = 0
                                Dim syokuen_g4 As String = 0

                                ' Each nutrient gN has four products. The a and c products use the
                                ' first amount part, for the 1000 g and 100 g tables; b and d use
                                ' the second part. Each has its own _err counter and running sum.
                                Dim g0_a As Decimal = 0
                                Dim g0_a_err As Integer = 0
                                Dim g0_b As Decimal = 0
                                Dim g0_b_str As String = ""
                                Dim g0_b_err As Integer = 0
                                Dim g0_c As Decimal = 0
                                Dim g0_c_err As Integer = 0
                                Dim g0_d As Decimal = 0
                                Dim g0_d_str As String = ""
                                Dim g0_d_err As Integer = 0

                                Dim g1_a As Decimal = 0
                                Dim g1_a_err As Integer = 0
                                Dim g1_b As Decimal = 0
                                Dim g1_b_str As String = ""
                                Dim g1_b_err As Integer = 0
                                Dim g1_c As Decimal = 0
                                Dim g1_c_err As Integer = 0
                                Dim g1_d As Decimal = 0
                                Dim g1_d_str As String = ""
                                Dim g1_d_err As Integer = 0

                                Dim g2_a As Decimal = 0
                                Dim g2_a_err As Integer = 0
                                Dim g2_b As Decimal = 0
                                Dim g2_b_str As String = ""
                                Dim g2_b_err As Integer = 0
                                Dim g2_c As Decimal = 0
                                Dim g2_c_err As Integer = 0
                                Dim g2_d As Decimal = 0
                                Dim g2_d_str As String = ""
                                Dim g2_d_err As Integer = 0

                                Dim g3_a As Decimal = 0
                                Dim g3_a_err As Integer = 0
                                Dim g3_b As Decimal = 0
                                Dim g3_b_str As String = ""
                                Dim g3_b_err As Integer = 0
                                Dim g3_c As Decimal = 0
                                Dim g3_c_err As Integer = 0
                                Dim g3_d As Decimal = 0
                                Dim g3_d_str As String = ""
                                Dim g3_d_err As Integer = 0

                                Dim g4_a As Decimal = 0
                                Dim g4_a_err As Integer = 0
                                Dim g4_b As Decimal = 0
                                Dim g4_b_str As String = ""
                                Dim g4_b_err As Integer = 0
                                Dim g4_c As Decimal = 0
                                Dim g4_c_err As Integer = 0
                                Dim g4_d As Decimal = 0
                                Dim g4_d_str As String = ""
                                Dim g4_d_err As Integer = 0

                                Dim siyou_a As Decimal = 0
                                Dim siyou_a_err As Integer = 0
                                Dim siyou_b As Decimal = 0
                                Dim siyou_b_str As String = ""
                                Dim siyou_b_err As Integer = 0
                                Dim siyou_c As Decimal = 0
                                Dim siyou_c_err As Integer = 0
                                Dim siyou_d As Decimal = 0
                                Dim siyou_d_str As String = ""
                                Dim siyou_d_err As Integer = 0

                                ' The sum_ variables accumulate unrounded products. The total_
                                ' variables hold the printed text, either the rounded sum or "-".
                                Dim sum_g0_a As Decimal = 0
                                Dim sum_g0_b As Decimal = 0
                                Dim total_g0_b As String = ""
                                Dim sum_g0_c As Decimal = 0
                                Dim sum_g0_d As Decimal = 0
                                Dim total_g0_d As String = ""

                                Dim sum_g1_a As Decimal = 0
                                Dim sum_g1_b As Decimal = 0
                                Dim total_g1_b As String = ""
                                Dim sum_g1_c As Decimal = 0
                                Dim sum_g1_d As Decimal = 0
                                Dim total_g1_d As String = ""

                                Dim sum_g2_a As Decimal = 0
                                Dim sum_g2_b As Decimal = 0
                                Dim total_g2_b As String = ""
                                Dim sum_g2_c As Decimal = 0
                                Dim sum_g2_d As Decimal = 0
                                Dim total_g2_d As String = ""

                                Dim sum_g3_a As Decimal = 0
                                Dim sum_g3_b As Decimal = 0
                                Dim total_g3_b As String = ""
                                Dim sum_g3_c As Decimal = 0
                                Dim sum_g3_d As Decimal = 0
                                Dim total_g3_d As String = ""

                                Dim sum_g4_a As Decimal = 0
                                Dim sum_g4_b As Decimal = 0
                                Dim total_g4_b As String = ""
                                Dim sum_g4_c As Decimal = 0
                                Dim sum_g4_d As Decimal = 0
                                Dim total_g4_d As String = ""

                                ' sum_siyou_a and b total the two amount parts for the 1000 g
                                ' table, and c and d total them for the 100 g table.
                                Dim sum_siyou_a As Decimal = 0
                                Dim total_siyou_a As String = ""
                                Dim sum_siyou_b As Decimal = 0
                                Dim total_siyou_b As String = ""
                                Dim sum_siyou_c As Decimal = 0
                                Dim total_siyou_c As String = ""
                                Dim sum_siyou_d As Decimal = 0
                                Dim total_siyou_d As String = ""

                                Dim hihyouji As String = ""

                                ' Fields per entry are 5 energy, 9 protein, 6 fat, 10 carbohydrate
                                ' and 8 salt, all per gram. g0 to g4 follow the header order, not
                                ' the field order.
                                For Each s1 In Uchiwake.Items

                                    ' Each entry is split once per table build. The cost block
                                    ' above splits the same list again on its own.
                                    Dim genSyosai1 As String()
                                    genSyosai1 = Split(s1, ",")

                                    Dim genSyosai1_2 As String()
                                    ' A field 14 without <> raises when part 1 is read, as in the
                                    ' cost table.
                                    genSyosai1_2 = Split(genSyosai1(14), "<>")

                                    ' The 1000 g cell is the per-gram value × the amount. The 100
                                    ' g cell is the same product divided by 10. Example: 3.5
                                    ' kcal/g with 200 g gives 700 and 70.
                                    If IsNumeric(genSyosai1(5)) Then
                                        ' IsNumeric is checked before each CDbl, so non-numeric
                                        ' text marks cells as "-" instead of raising.
                                        If IsNumeric(genSyosai1_2(0)) Then
                                            g0_a = CDbl(genSyosai1(5)) * CDbl(genSyosai1_2(0))
                                            sum_g0_a = sum_g0_a + g0_a
                                            g0_a = Math.Round(g0_a, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g0_a)

                                            ' Dividing by 10 scales the 1000 g figure to a 100 g
                                            ' batch.
                                            g0_c = ((CDbl(genSyosai1(5)) * CDbl(genSyosai1_2(0))) / 10)
                                            sum_g0_c = sum_g0_c + g0_c
                                            g0_c = Math.Round(g0_c, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g0_c)

                                            ' syokuen_g0 is the per-gram energy cell, rounded to
                                            ' two places. It is shown whether or not the amount
                                            ' parts are numeric.
                                            syokuen_g0 = Convert.ToDouble(Math.Round(CDec(genSyosai1(5)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            ' A missing first part marks only the a and c sums;
                                            ' the printed b and d cells depend on the second part.
                                            g0_a_err = g0_a_err + 1
                                            g0_c_err = g0_c_err + 1
                                            syokuen_g0 = Convert.ToDouble(Math.Round(CDec(genSyosai1(5)), 2, MidpointRounding.AwayFromZero))
                                        End If

                                        ' Rows print the products that use the second amount part.
                                        ' The first part only feeds the sums, which are never
                                        ' printed.
                                        If IsNumeric(genSyosai1_2(1)) Then
                                            ' Example: 3.5 kcal per gram with a second part of 180
                                            ' gives 630 in the 1000 g table and 63 in the 100 g
                                            ' table.
                                            g0_b = CDbl(genSyosai1(5)) * CDbl(genSyosai1_2(1))
                                            sum_g0_b = sum_g0_b + g0_b
                                            g0_b = Math.Round(g0_b, 2, MidpointRounding.AwayFromZero)
                                            g0_b_str = Convert.ToDouble(g0_b)

                                            ' The 100 g cell divides the unrounded product by 10
                                            ' and then rounds, rather than dividing the already
                                            ' rounded 1000 g cell.
                                            g0_d = ((CDbl(genSyosai1(5)) * CDbl(genSyosai1_2(1))) / 10)
                                            sum_g0_d = sum_g0_d + g0_d
                                            g0_d = Math.Round(g0_d, 2, MidpointRounding.AwayFromZero)
                                            g0_d_str = Convert.ToDouble(g0_d)

                                            syokuen_g0 = Convert.ToDouble(Math.Round(CDec(genSyosai1(5)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            ' A missing second part blanks this row's energy cells
                                            ' in both tables and marks both printed totals.
                                            g0_b_str = "-"
                                            g0_b_err = g0_b_err + 1
                                            g0_d_str = "-"
                                            g0_d_err = g0_d_err + 1
                                            syokuen_g0 = Convert.ToDouble(Math.Round(CDec(genSyosai1(5)), 2, MidpointRounding.AwayFromZero))
                                        End If
                                    Else
                                        ' A non-numeric energy value blanks the per-gram cell and
                                        ' all four energy cells, and marks every energy total.
                                        g0_a_err = g0_a_err + 1
                                        g0_c_err = g0_c_err + 1
                                        g0_b_str = "-"
                                        g0_b_err = g0_b_err + 1
                                        g0_d_str = "-"
                                        g0_d_err = g0_d_err + 1
                                        syokuen_g0 = "-"
                                    End If

                                    ' Protein, field 9, goes through the same steps as energy and
                                    ' fills the second nutrient column in both tables.
                                    If IsNumeric(genSyosai1(9)) Then
                                        If IsNumeric(genSyosai1_2(0)) Then
                                            g1_a = CDbl(genSyosai1(9)) * CDbl(genSyosai1_2(0))
                                            sum_g1_a = sum_g1_a + g1_a
                                            g1_a = Math.Round(g1_a, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g1_a)

                                            g1_c = ((CDbl(genSyosai1(9)) * CDbl(genSyosai1_2(0))) / 10)
                                            sum_g1_c = sum_g1_c + g1_c
                                            g1_c = Math.Round(g1_c, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g1_c)

                                            syokuen_g1 = Convert.ToDouble(Math.Round(CDec(genSyosai1(9)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            g1_a_err = g1_a_err + 1
                                            g1_c_err = g1_c_err + 1
                                            syokuen_g1 = Convert.ToDouble(Math.Round(CDec(genSyosai1(9)), 2, MidpointRounding.AwayFromZero))
                                        End If

                                        If IsNumeric(genSyosai1_2(1)) Then
                                            g1_b = CDbl(genSyosai1(9)) * CDbl(genSyosai1_2(1))
                                            sum_g1_b = sum_g1_b + g1_b
                                            g1_b = Math.Round(g1_b, 2, MidpointRounding.AwayFromZero)
                                            g1_b_str = Convert.ToDouble(g1_b)

                                            g1_d = ((CDbl(genSyosai1(9)) * CDbl(genSyosai1_2(1))) / 10)
                                            sum_g1_d = sum_g1_d + g1_d
                                            g1_d = Math.Round(g1_d, 2, MidpointRounding.AwayFromZero)
                                            g1_d_str = Convert.ToDouble(g1_d)

                                            syokuen_g1 = Convert.ToDouble(Math.Round(CDec(genSyosai1(9)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            g1_b_str = "-"
                                            g1_b_err = g1_b_err + 1
                                            g1_d_str = "-"
                                            g1_d_err = g1_d_err + 1
                                            syokuen_g1 = Convert.ToDouble(Math.Round(CDec(genSyosai1(9)), 2, MidpointRounding.AwayFromZero))
                                        End If
                                    Else
                                        g1_a_err = g1_a_err + 1
                                        g1_c_err = g1_c_err + 1
                                        g1_b_str = "-"
                                        g1_b_err = g1_b_err + 1
                                        g1_d_str = "-"
                                        g1_d_err = g1_d_err + 1
                                        syokuen_g1 = "-"
                                    End If

                                    ' Fat, field 6, goes through the same steps and fills the
                                    ' third nutrient column.
                                    If IsNumeric(genSyosai1(6)) Then
                                        If IsNumeric(genSyosai1_2(0)) Then
                                            g2_a = CDbl(genSyosai1(6)) * CDbl(genSyosai1_2(0))
                                            sum_g2_a = sum_g2_a + g2_a
                                            g2_a = Math.Round(g2_a, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g2_a)

                                            g2_c = ((CDbl(genSyosai1(6)) * CDbl(genSyosai1_2(0))) / 10)
                                            sum_g2_c = sum_g2_c + g2_c
                                            g2_c = Math.Round(g2_c, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g2_c)

                                            syokuen_g2 = Convert.ToDouble(Math.Round(CDec(genSyosai1(6)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            g2_a_err = g2_a_err + 1
                                            g2_c_err = g2_c_err + 1
                                            syokuen_g2 = Convert.ToDouble(Math.Round(CDec(genSyosai1(6)), 2, MidpointRounding.AwayFromZero))
                                        End If

                                        If IsNumeric(genSyosai1_2(1)) Then
                                            g2_b = CDbl(genSyosai1(6)) * CDbl(genSyosai1_2(1))
                                            sum_g2_b = sum_g2_b + g2_b
                                            g2_b = Math.Round(g2_b, 2, MidpointRounding.AwayFromZero)
                                            g2_b_str = Convert.ToDouble(g2_b)

                                            g2_d = ((CDbl(genSyosai1(6)) * CDbl(genSyosai1_2(1))) / 10)
                                            sum_g2_d = sum_g2_d + g2_d
                                            g2_d = Math.Round(g2_d, 2, MidpointRounding.AwayFromZero)
                                            g2_d_str = Convert.ToDouble(g2_d)

                                            syokuen_g2 = Convert.ToDouble(Math.Round(CDec(genSyosai1(6)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            g2_b_str = "-"
                                            g2_b_err = g2_b_err + 1
                                            g2_d_str = "-"
                                            g2_d_err = g2_d_err + 1
                                            syokuen_g2 = Convert.ToDouble(Math.Round(CDec(genSyosai1(6)), 2, MidpointRounding.AwayFromZero))
                                        End If
                                    Else
                                        g2_a_err = g2_a_err + 1
                                        g2_c_err = g2_c_err + 1
                                        g2_b_str = "-"
                                        g2_b_err = g2_b_err + 1
                                        g2_d_str = "-"
                                        g2_d_err = g2_d_err + 1
                                        syokuen_g2 = "-"
                                    End If

                                    ' Carbohydrate, field 10, goes through the same steps and
                                    ' fills the fourth nutrient column.
                                    If IsNumeric(genSyosai1(10)) Then
                                        If IsNumeric(genSyosai1_2(0)) Then
                                            g3_a = CDbl(genSyosai1(10)) * CDbl(genSyosai1_2(0))
                                            sum_g3_a = sum_g3_a + g3_a
                                            g3_a = Math.Round(g3_a, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g3_a)

                                            g3_c = ((CDbl(genSyosai1(10)) * CDbl(genSyosai1_2(0))) / 10)
                                            sum_g3_c = sum_g3_c + g3_c
                                            g3_c = Math.Round(g3_c, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g3_c)

                                            syokuen_g3 = Convert.ToDouble(Math.Round(CDec(genSyosai1(10)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            g3_a_err = g3_a_err + 1
                                            g3_c_err = g3_c_err + 1
                                            syokuen_g3 = Convert.ToDouble(Math.Round(CDec(genSyosai1(10)), 2, MidpointRounding.AwayFromZero))
                                        End If

                                        If IsNumeric(genSyosai1_2(1)) Then
                                            g3_b = CDbl(genSyosai1(10)) * CDbl(genSyosai1_2(1))
                                            sum_g3_b = sum_g3_b + g3_b
                                            g3_b = Math.Round(g3_b, 2, MidpointRounding.AwayFromZero)
                                            g3_b_str = Convert.ToDouble(g3_b)

                                            g3_d = ((CDbl(genSyosai1(10)) * CDbl(genSyosai1_2(1))) / 10)
                                            sum_g3_d = sum_g3_d + g3_d
                                            g3_d = Math.Round(g3_d, 2, MidpointRounding.AwayFromZero)
                                            g3_d_str = Convert.ToDouble(g3_d)

                                            syokuen_g3 = Convert.ToDouble(Math.Round(CDec(genSyosai1(10)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            g3_b_str = "-"
                                            g3_b_err = g3_b_err + 1
                                            g3_d_str = "-"
                                            g3_d_err = g3_d_err + 1
                                            syokuen_g3 = Convert.ToDouble(Math.Round(CDec(genSyosai1(10)), 2, MidpointRounding.AwayFromZero))
                                        End If

                                    Else

                                        g3_a_err = g3_a_err + 1
                                        g3_c_err = g3_c_err + 1
                                        g3_b_str = "-"
                                        g3_b_err = g3_b_err + 1
                                        g3_d_str = "-"
                                        g3_d_err = g3_d_err + 1
                                        syokuen_g3 = "-"

                                    End If

                                    ' Salt equivalent, field 8, goes through the same steps and
                                    ' fills the fifth nutrient column.
                                    If IsNumeric(genSyosai1(8)) Then
                                        If IsNumeric(genSyosai1_2(0)) Then
                                            g4_a = CDbl(genSyosai1(8)) * CDbl(genSyosai1_2(0))
                                            sum_g4_a = sum_g4_a + g4_a
                                            g4_a = Math.Round(g4_a, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g4_a)

                                            g4_c = ((CDbl(genSyosai1(8)) * CDbl(genSyosai1_2(0))) / 10)
                                            sum_g4_c = sum_g4_c + g4_c
                                            g4_c = Math.Round(g4_c, 2, MidpointRounding.AwayFromZero)
                                            hihyouji = Convert.ToDouble(g4_c)

                                            syokuen_g4 = Convert.ToDouble(Math.Round(CDec(genSyosai1(8)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            g4_a_err = g4_a_err + 1
                                            g4_c_err = g4_c_err + 1
                                            syokuen_g4 = Convert.ToDouble(Math.Round(CDec(genSyosai1(8)), 2, MidpointRounding.AwayFromZero))
                                        End If

                                        If IsNumeric(genSyosai1_2(1)) Then
                                            g4_b = CDbl(genSyosai1(8)) * CDbl(genSyosai1_2(1))
                                            sum_g4_b = sum_g4_b + g4_b
                                            g4_b = Math.Round(g4_b, 2, MidpointRounding.AwayFromZero)
                                            g4_b_str = Convert.ToDouble(g4_b)

                                            g4_d = ((CDbl(genSyosai1(8)) * CDbl(genSyosai1_2(1))) / 10)
                                            sum_g4_d = sum_g4_d + g4_d
                                            g4_d = Math.Round(g4_d, 2, MidpointRounding.AwayFromZero)
                                            g4_d_str = Convert.ToDouble(g4_d)

                                            syokuen_g4 = Convert.ToDouble(Math.Round(CDec(genSyosai1(8)), 2, MidpointRounding.AwayFromZero))
                                        Else
                                            g4_b_str = "-"
                                            g4_b_err = g4_b_err + 1
                                            g4_d_str = "-"
                                            g4_d_err = g4_d_err + 1
                                            syokuen_g4 = Convert.ToDouble(Math.Round(CDec(genSyosai1(8)), 2, MidpointRounding.AwayFromZero))
                                        End If
                                    Else
                                        g4_a_err = g4_a_err + 1
                                        g4_c_err = g4_c_err + 1
                                        g4_b_str = "-"
                                        g4_b_err = g4_b_err + 1
                                        g4_d_str = "-"
                                        g4_d_err = g4_d_err + 1
                                        syokuen_g4 = "-"
                                    End If


                                    ' Usage is shown as given for the 1000 g table and divided by
                                    ' 10 for the 100 g table. Example: 200 becomes 20.
                                    If IsNumeric(genSyosai1_2(0)) Then
                                        ' The first part is converted with CDec directly, as in
                                        ' the cost table's usage step.
                                        siyou_a = CDec(genSyosai1_2(0))
                                        sum_siyou_a = sum_siyou_a + siyou_a
                                        siyou_a = Math.Round(siyou_a, 2, MidpointRounding.AwayFromZero)
                                        hihyouji = Convert.ToDouble(siyou_a)

                                        siyou_c = CDbl(genSyosai1_2(0)) / 10
                                        sum_siyou_c = sum_siyou_c + siyou_c
                                        siyou_c = Math.Round(siyou_c, 2, MidpointRounding.AwayFromZero)
                                        hihyouji = Convert.ToDouble(siyou_c)

                                    Else
                                        ' A non-numeric first part makes both first-part usage
                                        ' totals "-", through siyou_a_err alone.
                                        siyou_a_err = siyou_a_err + 1
                                        siyou_c_err = siyou_c_err + 1
                                    End If

                                    ' The second part is what both tables print in each row's
                                    ' usage cell.
                                    If IsNumeric(genSyosai1_2(1)) Then
                                        siyou_b = CDec(genSyosai1_2(1))
                                        sum_siyou_b = sum_siyou_b + siyou_b
                                        siyou_b = Math.Round(siyou_b, 2, MidpointRounding.AwayFromZero)
                                        ' siyou_b_str goes into the usage cell of the 1000 g
                                        ' table, and siyou_d_str, the part divided by 10, into the
                                        ' 100 g table. Example: 180 and 18.
                                        siyou_b_str = Convert.ToDouble(siyou_b)

                                        siyou_d = CDbl(genSyosai1_2(1)) / 10
                                        sum_siyou_d = sum_siyou_d + siyou_d
                                        siyou_d = Math.Round(siyou_d, 2, MidpointRounding.AwayFromZero)
                                        siyou_d_str = Convert.ToDouble(siyou_d)

                                    Else
                                        ' A non-numeric second part prints "-" in the usage cell
                                        ' of both tables.
                                        siyou_b_str = "-"
                                        siyou_b_err = siyou_b_err + 1
                                        siyou_d_str = "-"
                                        siyou_d_err = siyou_d_err + 1
                                    End If

                                    If syuturyoku2(33) <> 100 Then
                                        Dim kinyuu As String = siyou_b_str & " &#8658; "
                                    End If
                                    If syuturyoku2(33) <> 100 Then
                                        Dim kinyuu2 As String = siyou_d_str & " &#8658; "
                                    End If

                                    ' For the yellow row, all five per-gram values must be "-" and
                                    ' the name must carry the deleted marker.
                                    If genSyosai1(2).Contains("(削除済)") And syokuen_g0 = "-" And syokuen_g1 = "-" And syokuen_g2 = "-" And syokuen_g3 = "-" And syokuen_g4 = "-" Then

                                        ' The yellow 1000 g row prints the five per-gram values,
                                        ' the second-part usage, the five b products and the
                                        ' remarks from field 15.
                                        sho_1 = sho_1 + "<tr bgcolor=yellow><td>" & genSyosai1(2) & "</td>" _
                                        & "<td>" & syokuen_g0 & "</td>" _
                                        & "<td>" & syokuen_g1 & "</td>" _
                                        & "<td>" & syokuen_g2 & "</td>" _
                                        & "<td>" & syokuen_g3 & "</td>" _
                                        & "<td>" & syokuen_g4 & "</td>" _
                                        & "<td nowrap>" & siyou_b_str & "</td>" _
                                        & "<td>" & g0_b_str & "</td>" _
                                        & "<td>" & g1_b_str & "</td>" _
                                        & "<td>" & g2_b_str & "</td>" _
                                        & "<td>" & g3_b_str & "</td>" _
                                        & "<td>" & g4_b_str & "</td>" _
                                        & "<td>" & genSyosai1(15) & "</td></tr>"

                                    Else

                                        ' The plain row has the same thirteen cells as the yellow
                                        ' one.
                                        sho_1 = sho_1 + "<tr><td>" & genSyosai1(2) & "</td>" _
                                        & "<td>" & syokuen_g0 & "</td>" _
                                        & "<td>" & syokuen_g1 & "</td>" _
                                        & "<td>" & syokuen_g2 & "</td>" _
                                        & "<td>" & syokuen_g3 & "</td>" _
                                        & "<td>" & syokuen_g4 & "</td>" _
                                        & "<td nowrap>" & siyou_b_str & "</td>" _
                                        & "<td>" & g0_b_str & "</td>" _
                                        & "<td>" & g1_b_str & "</td>" _
                                        & "<td>" & g2_b_str & "</td>" _
                                        & "<td>" & g3_b_str & "</td>" _
                                        & "<td>" & g4_b_str & "</td>" _
                                        & "<td>" & genSyosai1(15) & "</td></tr>"

                                    End If

                                    ' This repeats the test above so the 100 g table highlights
                                    ' the same rows as the 1000 g table.
                                    If genSyosai1(2).Contains("(削除済)") And syokuen_g0 = "-" And syokuen_g1 = "-" And syokuen_g2 = "-" And syokuen_g3 = "-" And syokuen_g4 = "-" Then

                                        ' The 100 g rows print the same per-gram values, but with
                                        ' the usage and products divided by 10.
                                        sho_2 = sho_2 + "<tr bgcolor=yellow><td>" & genSyosai1(2) & "</td>" _
                                        & "<td>" & syokuen_g0 & "</td>" _
                                        & "<td>" & syokuen_g1 & "</td>" _
                                        & "<td>" & syokuen_g2 & "</td>" _
                                        & "<td>" & syokuen_g3 & "</td>" _
                                        & "<td>" & syokuen_g4 & "</td>" _
                                        & "<td nowrap>" & siyou_d_str & "</td>" _
                                        & "<td>" & g0_d_str & "</td>" _
                                        & "<td>" & g1_d_str & "</td>" _
                                        & "<td>" & g2_d_str & "</td>" _
                                        & "<td>" & g3_d_str & "</td>" _
                                        & "<td>" & g4_d_str & "</td>" _
                                        & "<td>" & genSyosai1(15) & "</td></tr>"

                                    Else

                                        sho_2 = sho_2 + "<tr><td>" & genSyosai1(2) & "</td>" _
                                        & "<td>" & syokuen_g0 & "</td>" _
                                        & "<td>" & syokuen_g1 & "</td>" _
                                        & "<td>" & syokuen_g2 & "</td>" _
                                        & "<td>" & syokuen_g3 & "</td>" _
                                        & "<td>" & syokuen_g4 & "</td>" _
                                        & "<td nowrap>" & siyou_d_str & "</td>" _
                                        & "<td>" & g0_d_str & "</td>" _
                                        & "<td>" & g1_d_str & "</td>" _
                                        & "<td>" & g2_d_str & "</td>" _
                                        & "<td>" & g3_d_str & "</td>" _
                                        & "<td>" & g4_d_str & "</td>" _
                                        & "<td>" & genSyosai1(15) & "</td></tr>"

                                    End If

                                Next


                                ' Totals follow the same rule as the cost table. Any non-numeric
                                ' row makes its column total "-", and only the rounded sum is
                                ' shown.
                                If g0_a_err = 0 Then
                                    sum_g0_a = Math.Round(sum_g0_a, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g0_a)
                                End If
                                ' total_g0_b is the energy total printed in the 1000 g table, and
                                ' total_g0_d below is the one printed in the 100 g table.
                                If g0_b_err = 0 Then
                                    sum_g0_b = Math.Round(sum_g0_b, 2, MidpointRounding.AwayFromZero)
                                    total_g0_b = Convert.ToDouble(sum_g0_b)
                                Else
                                    total_g0_b = "-"
                                End If
                                ' The first-part sums are rounded but, like the cost table's
                                ' per-gram sums, are not placed in the printed totals.
                                If g0_c_err = 0 Then
                                    sum_g0_c = Math.Round(sum_g0_c, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g0_c)
                                End If
                                If g0_d_err = 0 Then
                                    sum_g0_d = Math.Round(sum_g0_d, 2, MidpointRounding.AwayFromZero)
                                    total_g0_d = Convert.ToDouble(sum_g0_d)
                                Else
                                    total_g0_d = "-"
                                End If

                                ' The protein totals follow the same rule: only the b and d sums
                                ' reach the printed total row.
                                If g1_a_err = 0 Then
                                    sum_g1_a = Math.Round(sum_g1_a, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g1_a)
                                End If
                                If g1_b_err = 0 Then
                                    sum_g1_b = Math.Round(sum_g1_b, 2, MidpointRounding.AwayFromZero)
                                    total_g1_b = Convert.ToDouble(sum_g1_b)
                                Else
                                    total_g1_b = "-"
                                End If
                                If g1_c_err = 0 Then
                                    sum_g1_c = Math.Round(sum_g1_c, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g1_c)
                                End If
                                If g1_d_err = 0 Then
                                    sum_g1_d = Math.Round(sum_g1_d, 2, MidpointRounding.AwayFromZero)
                                    total_g1_d = Convert.ToDouble(sum_g1_d)
                                Else
                                    total_g1_d = "-"
                                End If

                                ' The fat totals, printed in the third nutrient column of each
                                ' table.
                                If g2_a_err = 0 Then
                                    sum_g2_a = Math.Round(sum_g2_a, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g2_a)
                                End If
                                If g2_b_err = 0 Then
                                    sum_g2_b = Math.Round(sum_g2_b, 2, MidpointRounding.AwayFromZero)
                                    total_g2_b = Convert.ToDouble(sum_g2_b)
                                Else
                                    total_g2_b = "-"
                                End If
                                If g2_c_err = 0 Then
                                    sum_g2_c = Math.Round(sum_g2_c, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g2_c)
                                End If
                                If g2_d_err = 0 Then
                                    sum_g2_d = Math.Round(sum_g2_d, 2, MidpointRounding.AwayFromZero)
                                    total_g2_d = Convert.ToDouble(sum_g2_d)
                                Else
                                    total_g2_d = "-"
                                End If

                                ' The carbohydrate totals, printed in the fourth nutrient column.
                                If g3_a_err = 0 Then
                                    sum_g3_a = Math.Round(sum_g3_a, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g3_a)
                                End If
                                If g3_b_err = 0 Then
                                    sum_g3_b = Math.Round(sum_g3_b, 2, MidpointRounding.AwayFromZero)
                                    total_g3_b = Convert.ToDouble(sum_g3_b)
                                Else
                                    total_g3_b = "-"
                                End If
                                If g3_c_err = 0 Then
                                    sum_g3_c = Math.Round(sum_g3_c, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g3_c)
                                End If
                                If g3_d_err = 0 Then
                                    sum_g3_d = Math.Round(sum_g3_d, 2, MidpointRounding.AwayFromZero)
                                    total_g3_d = Convert.ToDouble(sum_g3_d)
                                Else
                                    total_g3_d = "-"
                                End If

                                ' The salt totals, printed in the fifth nutrient column.
                                If g4_a_err = 0 Then
                                    sum_g4_a = Math.Round(sum_g4_a, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g4_a)
                                End If
                                If g4_b_err = 0 Then
                                    sum_g4_b = Math.Round(sum_g4_b, 2, MidpointRounding.AwayFromZero)
                                    total_g4_b = Convert.ToDouble(sum_g4_b)
                                Else
                                    total_g4_b = "-"
                                End If
                                If g4_c_err = 0 Then
                                    sum_g4_c = Math.Round(sum_g4_c, 2, MidpointRounding.AwayFromZero)
                                    hihyouji = Convert.ToDouble(sum_g4_c)
                                End If
                                If g4_d_err = 0 Then
                                    sum_g4_d = Math.Round(sum_g4_d, 2, MidpointRounding.AwayFromZero)
                                    total_g4_d = Convert.ToDouble(sum_g4_d)
                                Else
                                    total_g4_d = "-"
                                End If

                                ' siyou_a_err guards both the 1000 g and the 100 g totals of the
                                ' first part, and siyou_b_err both totals of the second part. This
                                ' works because each pair is counted together.
                                If siyou_a_err = 0 Then
                                    ' total_siyou_a is the first-part usage total, printed after
                                    ' the arrow in the 1000 g total row.
                                    Dim kakou_1 As Decimal = Convert.ToDouble(sum_siyou_a) * (CDbl(syuturyoku2(33)) / 100)
                                    sum_siyou_a = Math.Round(sum_siyou_a, 2, MidpointRounding.AwayFromZero)
                                    total_siyou_a = Convert.ToDouble(sum_siyou_a)
                                    hihyouji = Convert.ToDouble(Math.Round(kakou_1, 2, MidpointRounding.AwayFromZero))
                                Else
                                    total_siyou_a = "-"
                                End If
                                ' total_siyou_b is the second-part usage total, printed before the
                                ' arrow in the 1000 g table when the ratio is not 100.
                                If siyou_b_err = 0 Then
                                    Dim kakou_2 As Decimal = Convert.ToDouble(sum_siyou_b) * (CDbl(syuturyoku2(33)) / 100)
                                    sum_siyou_b = Math.Round(sum_siyou_b, 2, MidpointRounding.AwayFromZero)
                                    total_siyou_b = Convert.ToDouble(sum_siyou_b)
                                    hihyouji = Convert.ToDouble(Math.Round(kakou_2, 2, MidpointRounding.AwayFromZero))
                                Else
                                    total_siyou_b = "-"
                                End If
                                ' total_siyou_c is the 100 g version of the first-part total.
                                ' Example: 300 in the 1000 g table shows as 30 here.
                                If siyou_a_err = 0 Then
                                    Dim kakou_3 As Decimal = Convert.ToDouble(sum_siyou_c) * (CDbl(syuturyoku2(33)) / 100)
                                    sum_siyou_c = Math.Round(sum_siyou_c, 2, MidpointRounding.AwayFromZero)
                                    total_siyou_c = Convert.ToDouble(sum_siyou_c)
                                    hihyouji = Convert.ToDouble(Math.Round(kakou_3, 2, MidpointRounding.AwayFromZero))
                                Else
                                    total_siyou_c = "-"
                                End If
                                ' total_siyou_d is the 100 g version of the second-part total,
                                ' printed before the arrow in sho_2.
                                If siyou_b_err = 0 Then
                                    Dim kakou_4 As Decimal = Convert.ToDouble(sum_siyou_d) * (CDbl(syuturyoku2(33)) / 100)
                                    sum_siyou_d = Math.Round(sum_siyou_d, 2, MidpointRounding.AwayFromZero)
                                    total_siyou_d = Convert.ToDouble(sum_siyou_d)
                                    hihyouji = Convert.ToDouble(Math.Round(kakou_4, 2, MidpointRounding.AwayFromZero))
                                Else
                                    total_siyou_d = "-"
                                End If

                                ' The usage total reads "second-part sum ⇒" before the first-part
                                ' sum only when the ratio is not 100. The 100 g table uses the
                                ' sums divided by 10.
                                Dim kinyuu_1 As String = ""
                                ' kinyuu_1_2 is the 100 g counterpart of kinyuu_1 and is used only
                                ' in sho_2's total row.
                                Dim kinyuu_1_2 As String = ""
                                If syuturyoku2(33) <> 100 Then
                                    kinyuu_1 = total_siyou_b & " &#8658; "
                                    kinyuu_1_2 = total_siyou_d & " &#8658; "
                                End If

                                ' The same ratio note appears under the usage total of both
                                ' tables.
                                Dim syoriaato_sho As String = ""
                                If syuturyoku2(33) <> 100 Then
                                    syoriaato_sho = "<br><br><font style='font-weight: normal;font-size: 10pt;'>仕上がり重量比" & syuturyoku2(33) & "%</font>"
                                End If

                                ' There are thirteen total cells: "-", five "-" under the per-gram
                                ' columns, the usage total, the five nutrient totals and "-" for
                                ' remarks.
                                sho_1 = sho_1 + "<tr><th>合計</th><th>-</th><th>-</th><th>-</th><th>-</th><th>-</th><th nowrap>" & kinyuu_1 & total_siyou_a & syoriaato_sho & "</th><th>" & total_g0_b & "</th><th>" & total_g1_b & "</th><th>" & total_g2_b & "</th><th>" & total_g3_b & "</th><th>" & total_g4_b & "</th><th>-</th></tr>"
                                ' The 100 g total row mirrors the 1000 g row, using the c and d
                                ' sums.
                                sho_2 = sho_2 + "<tr><th>合計</th><th>-</th><th>-</th><th>-</th><th>-</th><th>-</th><th nowrap>" & kinyuu_1_2 & total_siyou_c & syoriaato_sho & "</th><th>" & total_g0_d & "</th><th>" & total_g1_d & "</th><th>" & total_g2_d & "</th><th>" & total_g3_d & "</th><th>" & total_g4_d & "</th><th>-</th></tr>"

                            End If

                            ' This step comes after the tables are built and before the page file
                            ' is opened.
                            ToolStripProgressBar1.PerformStep()

                            ' Output mode truncates File8 on every selection. If none of the three
                            ' view items is checked, the file is left empty and the browser shows
                            ' a blank page.
                            FileOpen(22, PageFile, OpenMode.Output)

                            ' Only one page is written. The order of choice is the data view
                            ' first, then the cost breakdown, then the nutrition breakdown.
                            If DataView.Checked = True Then

                                ' The data view uses the same head metadata as the raw page:
                                ' Shift_JIS, CSS style type and the X-UA-Compatible tag.
                                PrintLine(22, "<HTML>")
                                PrintLine(22, "<HEAD>")
                                PrintLine(22, "<META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                                PrintLine(22, "<META http-equiv=""Content-Style-Type"" content=""text/css"">")
                                PrintLine(22, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                                ' The title uses Namae, so it names the kind of item; the record
                                ' name appears in the heading.
                                PrintLine(22, "<TITLE>" & Namae & "</TITLE>")
                                PrintLine(22, "</HEAD>")
                                PrintLine(22, "<BODY>")

                                ' Shown when any recipe item had no matching raw row. IngCheck
                                ' counts those items, repeats included, and OneUnit follows the
                                ' count.
                                If IngCheck <> 0 Then
                                    ' The banner is a one-cell table with a yellow background,
                                    ' placed above the heading.
                                    PrintLine(22, "<TABLE width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><TBODY>")

                                    PrintLine(22, "<TR><TD>" & "この" & Namae & "に使用されている原材料のうち、" & IngCheck & OneUnit & "が削除されているので、価格、熱量などが正確に計算できません。この" & Namae & "の修正画面で、削除されている原材料を削除するか、別の原材料に入れ替えてください。</TD></TR>")

                                    PrintLine(22, "</TBODY></TABLE>")
                                End If

                                PrintLine(22, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                ' AddWord follows the record name, which tells homemade and
                                ' single-dish pages apart in the heading.
                                PrintLine(22, "<TR><TD align=center><font size=+3>" & syuturyoku2(1) & AddWord & "</font></TD></TR>")
                                PrintLine(22, "</TBODY></TABLE>")
                                PrintLine(22, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                ' Field 3 is printed centred under the heading, as stored.
                                PrintLine(22, "<TR><TD align=center>" & syuturyoku2(3) & "</TD></TR>")
                                PrintLine(22, "</TBODY></TABLE>")

                                ' The image is shown only when field 9 is filled. The folder is
                                ' TanpinImage for single dishes and IngImage otherwise, and the
                                ' file name is the ID followed by field 9.
                                If syuturyoku2(9) <> "" Then
                                    PrintLine(22, "<TABLE width=100% cellpadding=3 cellspacing=0 style=""border-width : 1px 1px 1px 1px;border-style : solid solid solid solid;border-color : black black black black;""><TBODY>")
                                    ' WaritigaiMax1 and WaritigaiMax2 come from the 280-pixel
                                    ' scaling at the top of this record.
                                    PrintLine(22, "<TR><TD align=center>" & "<IMG src=""file://" & Dir & "\" & If(Tanpin, "TanpinImage", "IngImage") & "\" & syuturyoku2(0) & syuturyoku2(9) & """ width=" & WaritigaiMax1 & " height=" & WaritigaiMax2 & " border=0></TD></TR>")
                                    PrintLine(22, "</TBODY></TABLE><BR>")
                                End If

                                PrintLine(22, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                                ' The header shows the finished weight ratio from field 33, in
                                ' place of the tax rate and yield shown on raw pages.
                                PrintLine(22, "<TR bgcolor=""#cccccc""><TD><B>アイテム：</B>" & Namae & "／" & "<B>ID：</B>" & syuturyoku2(0) & "／" & "<B>分類：</B>" & syuturyoku2(13) & "</TD><TD align=right><B>仕上り重量比：</B>" & syuturyoku2(33) & "%</TD></TR>")
                                ' The header row shows the category from field 13.
                                PrintLine(22, "</TBODY></TABLE>")

                                ' This is a two-column layout: recipe, steps, key points and
                                ' remarks on the left; prices and nutrition on the right.
                                PrintLine(22, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                PrintLine(22, "<TR><TD width=50% valign=top>")
                                ' HaigoShow holds the recipe rows built in the loop above, with
                                ' missing items in yellow and the total row last.
                                PrintLine(22, "<B>材料：</B><BR><TABLE width=100% cellpadding=3 cellspacing=0 border=1 style='margin-top: 3px;'><TBODY>" & HaigoShow & "</TBODY></TABLE>")
                                ' Field 4 is the steps text, printed as stored.
                                PrintLine(22, "<br><B>工程：</B><BR>" & syuturyoku2(4))
                                ' Field 14 is the key points text, printed as stored.
                                PrintLine(22, "<br><br><B>製法の要点 ： </B><BR>" & syuturyoku2(14))
                                ' Field 6 is the remarks text, printed as stored.
                                PrintLine(22, "<br><br><B>備考 ： </B><BR>" & syuturyoku2(6))
                                PrintLine(22, "</TD><TD valign=top>")
                                ' Both prices are per the quantity in field 11.
                                PrintLine(22, "<B>価格 ： </B><BR>" & kakaku & zei1 & "/" & syuturyoku2(11) & "<br>" & kakaku2 & zei2 & "/" & syuturyoku2(11))
                                ' Each right-hand line is a formatted value followed by its
                                ' quantity field, in the pairing set up above.
                                PrintLine(22, "<br><br><B>熱量 ： </B><BR>" & netu & "/" & syuturyoku2(16))
                                PrintLine(22, "<br><br><B>脂質 ： </B><BR>" & sibousitu & "/" & syuturyoku2(18))
                                PrintLine(22, "<br><br><B>食物繊維総量 ： </B><BR>" & syokuimono & "/" & syuturyoku2(20))
                                PrintLine(22, "<br><br><B>食塩相当量 ： </B><BR>" & syokuen & "/" & syuturyoku2(22))
                                PrintLine(22, "<br><br><B>たんぱく質 ： </B><BR>" & tanpakusitu & "/" & syuturyoku2(24))
                                PrintLine(22, "<br><br><B>炭水化物 ： </B><BR>" & tansuikabutu & "/" & syuturyoku2(26))
                                PrintLine(22, "<br><br><B>予備項目1 ： </B><BR>" & yobikoumoku1 & "/" & syuturyoku2(28))
                                PrintLine(22, "<br><br><B>予備項目2 ： </B><BR>" & yobikoumoku2 & "/" & syuturyoku2(30))
                                PrintLine(22, "<br><br><B>予備項目3 ： </B><BR>" & yobikoumoku3 & "/" & syuturyoku2(32))
                                ' For single dishes, Ichishokubun adds a section built from the
                                ' whole record and the two tax labels. The last two arguments are
                                ' 0 and 10 here, 0 and 1 on the cost page, and 2 and 10 on the
                                ' nutrition page.
                                If Tanpin Then PrintLine(22, "<br><br>" & Ichishokubun(syuturyoku2, zei1, zei2, 0, 10))
                                PrintLine(22, "</TD></TR>")
                                PrintLine(22, "</TBODY></TABLE>")

                                PrintLine(22, "<HR>")
                                PrintLine(22, "</BODY></HTML>")

                            ElseIf GenkaView.Checked = True Then

                                ' The cost page has its own head: a title naming the view and a
                                ' style block for the bordered breakdown table.
                                PrintLine(22, "<html>")
                                PrintLine(22, "<head")
                                PrintLine(22, "<meta http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                                PrintLine(22, "<meta http-equiv=""Content-Style-Type"" content=""text/css"">")
                                PrintLine(22, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                                ' The title adds the view name after Namae, so the browser title
                                ' tells the cost page apart from the data view.
                                PrintLine(22, "<title>" & Namae & "(原価の内訳)</title>")
                                ' Styles only the tables inside the tbl-bdr div, giving them
                                ' collapsed one-pixel borders.
                                PrintLine(22, "" _
                        & vbNewLine _
                        & vbNewLine _
                        & "                            <style>" _
                        & vbNewLine _
                        & " #tbl-bdr table,#tbl-bdr td,#tbl-bdr th {" _
                        & vbNewLine _
                        & "    border-collapse: collapse;" _
                        & vbNewLine _
                        & "    border:1px solid #333;" _
                        & vbNewLine _
                        & "    padding: 5px;" _
                        & vbNewLine _
                        & "    }" _
                        & vbNewLine _
                        & "</style>")


                                PrintLine(22, "</head>")
                                PrintLine(22, "<body>")

                                ' The same banner rule as the data view, with wording about
                                ' prices.
                                If IngCheck <> 0 Then
                                    PrintLine(22, "<table width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><tbody>")

                                    PrintLine(22, "<tr><td>" & "この" & Namae & "に使用されている原材料のうち、" & IngCheck & OneUnit & "の原材料が、削除されているので、価格が正確に計算できません。この" & Namae & "の修正画面で、削除されている原材料を削除するか、別の原材料に入れ替えてください。</td></tr>")

                                    PrintLine(22, "</tbody></table>")
                                End If

                                ' The heading puts the view name under the record name.
                                PrintLine(22, "<center><font size=+3>" & syuturyoku2(1) & AddWord & "</font><br>(原価の内訳)</center><br>")
                                PrintLine(22, "<TABLE width=100% cellpadding=6 cellspacing=0><TBODY>")
                                ' The same grey header as the data view: category from field 13
                                ' and the finished weight ratio from field 33.
                                PrintLine(22, "<TR bgcolor=""#cccccc""><TD><B>アイテム：</B>" & Namae & "／" & "<B>ID：</B>" & syuturyoku2(0) & "／" & "<B>分類：</B>" & syuturyoku2(13) & "</TD><TD align=right><B>仕上り重量比：</B>" & syuturyoku2(33) & "%</TD></TR>")
                                PrintLine(22, "</TBODY></TABLE><br>")

                                ' The cost page has only the 1000 g table; sho_2 is not written
                                ' here.
                                PrintLine(22, "" _
                                & vbNewLine _
                                & "<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(1000g分)</center>" _
                                & vbNewLine _
                                & "<table width='100%'>" _
                                & vbNewLine _
                                & "  <tbody>")
                                ' sho_1 holds the header row, every data row and the total row as
                                ' one string, so a single PrintLine writes the whole table body.
                                PrintLine(22, sho_1)
                                PrintLine(22, "" _
                                & vbNewLine _
                                & vbNewLine _
                                & vbNewLine _
                                & vbNewLine _
                                & "</tbody></table>" _
                                & vbNewLine _
                                & "</div>" _
                                & vbNewLine _
                                & vbNewLine _
                                & vbNewLine)

                                ' On the cost page, Ichishokubun is called with 0 and 1, and its
                                ' output is centred under the table.
                                If Tanpin Then PrintLine(22, "<br><center>" & Ichishokubun(syuturyoku2, zei1, zei2, 0, 1) & "</center>")
                                PrintLine(22, "</body></html>")

                            ElseIf EiyouView.Checked = True Then

                                ' The nutrition page's head matches the cost page except for the
                                ' view name in the title.
                                PrintLine(22, "<html>")
                                PrintLine(22, "<head")
                                PrintLine(22, "<meta http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS"">")
                                PrintLine(22, "<meta http-equiv=""Content-Style-Type"" content=""text/css"">")
                                PrintLine(22, "<meta http-equiv=""X-UA-Compatible"" content=""IE=edge"">")
                                PrintLine(22, "<title>" & Namae & "(栄養の内訳)</title>")
                                PrintLine(22, "" _
                        & vbNewLine _
                        & vbNewLine _
                        & "                            <style>" _
                        & vbNewLine _
                        & " #tbl-bdr table,#tbl-bdr td,#tbl-bdr th {" _
                        & vbNewLine _
                        & "    border-collapse: collapse;" _
                        & vbNewLine _
                        & "    border:1px solid #333;" _
                        & vbNewLine _
                        & "    padding: 5px;" _
                        & vbNewLine _
                        & "    }" _
                        & vbNewLine _
                        & "</style>")
                                PrintLine(22, "</head>")

                                PrintLine(22, "<body>")

                                ' The same banner rule, with wording about energy and protein.
                                If IngCheck <> 0 Then
                                    PrintLine(22, "<table width=100% cellpadding=3 cellspacing=0 Bgcolor=yellow><tbody>")

                                    PrintLine(22, "<tr><td>" & "この" & Namae & "に使用されている原材料のうち、" & IngCheck & OneUnit & "の原材料が、削除されているので、熱量、たんぱく質などが正確に計算できません。この" & Namae & "の修正画面で、削除されている原材料を削除するか、別の原材料に入れ替えてください。</td></tr>")

                                    PrintLine(22, "</tbody></table>")
                                End If

                                ' The heading puts the nutrition view name under the record name.
                                PrintLine(22, "<center><font size=+3>" & syuturyoku2(1) & AddWord & "</font><br>(栄養の内訳)</center><br>")
                                PrintLine(22, "<TABLE width=100% cellpadding=3 cellspacing=0><TBODY>")
                                PrintLine(22, "<TR bgcolor=""#cccccc""><TD><B>アイテム：</B>" & Namae & "／" & "<B>ID：</B>" & syuturyoku2(0) & "／" & "<B>分類：</B>" & syuturyoku2(13) & "</TD><TD align=right><B>仕上り重量比：</B>" & syuturyoku2(33) & "%</TD></TR>")
                                PrintLine(22, "</TBODY></TABLE><br>")
                                ' The tbl-bdr id connects this table to the border style block in
                                ' the head.
                                PrintLine(22, "" _
                                & vbNewLine _
                                & "<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(1000g分)</center>" _
                                & vbNewLine _
                                & "<table width='100%'>" _
                                & vbNewLine _
                                & "  <tbody>")
                                ' sho_1 here holds the nutrition table built above, starting with
                                ' its 1000 g header.
                                PrintLine(22, sho_1)
                                PrintLine(22, "" _
                                & vbNewLine _
                                & vbNewLine _
                                & vbNewLine _
                                & vbNewLine _
                                & "</tbody></table>" _
                                & vbNewLine _
                                & "</div><br>" _
                                & vbNewLine _
                                & vbNewLine _
                                & vbNewLine)

                                ' The nutrition page adds the 100 g table from sho_2 below the
                                ' 1000 g table.
                                PrintLine(22, "" _
                                & vbNewLine _
                                & "<div id='tbl-bdr'><center style='margin-bottom: 3px;'>(100g分)</center>" _
                                & vbNewLine _
                                & "<table width='100%'>" _
                                & vbNewLine _
                                & "  <tbody>")
                                ' The 100 g table body from sho_2, in its own tbl-bdr div, so it
                                ' gets the same borders.
                                PrintLine(22, sho_2)
                                PrintLine(22, "" _
                                & vbNewLine _
                                & vbNewLine _
                                & vbNewLine _
                                & vbNewLine _
                                & "</tbody></table>" _
                                & vbNewLine _
                                & "</div>" _
                                & vbNewLine _
                                & vbNewLine _
                                & vbNewLine)

                                ' On the nutrition page, Ichishokubun is called with 2 and 10.
                                If Tanpin Then PrintLine(22, "<br><center>" & Ichishokubun(syuturyoku2, zei1, zei2, 2, 10) & "</center>")
                                PrintLine(22, "</body></html>")
                            End If

                            ' This step follows writing and comes before navigation.
                            ToolStripProgressBar1.PerformStep()

                            ' This shows the file just written, whichever of the three views it
                            ' holds.
                            WebBrowser1.Navigate(PageFile)

                            ' Navigate returns before loading finishes, so this text can appear
                            ' while the page is still being drawn.
                            ToolStripStatusLabel1.Text = syuturyoku2(1) & "のページが表示されました"
                            ToolStripProgressBar1.Visible = False

                            ' Marks that a row matched, so the not-found message below is skipped.
                            Arg = "yes"
                        End If
                    Loop

                    ' Reached with Arg empty only when no line in DataFile had the selected ID.
                    If Arg = "" Then
                        MsgBox(Namae & "IDが一致するものがありません。", MsgBoxStyle.OkOnly, "お知らせ")
                        ToolStripStatusLabel1.Text = ""
                        ToolStripProgressBar1.Visible = False
                    End If

                Catch ex As Exception
                    ' Any failure while building or writing a homemade or single-dish page, such
                    ' as a short recipe item or a non-numeric ratio, is reported here, and the
                    ' page file may be left partly written.
                    MessageBox.Show(ex.Message)
                    Exit Sub
                Finally
                    ' Closes the numbers used by either page, and number 32 when a recipe item
                    ' failed before the recipe loop closed it.
                    FileClose(1)
                    ' Number 2 is closed here even though only the raw branch opens it, so one
                    ' Finally covers every number this method uses.
                    FileClose(2)
                    FileClose(22)
                    FileClose(32)
                End Try

            End If
        Catch ex As Exception
            ' Catches failures outside the two inner Try blocks, such as splitting the selected
            ' item or the routing test.
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
