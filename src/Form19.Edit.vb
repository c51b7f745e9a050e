' Saves an edited dish record back to File7 when Button1 is clicked, working in strict stages:
' check the inputs, escape separators in user text, build the ingredient string Haigo, read File7
' to confirm the ID in TextBox21 is still there, rebuild the whole file in GGG with that line
' replaced, then write GGG back. The rebuilt line takes its totals from the StShow values that
' TanpinKeisan leaves behind, so the call must run before the line is concatenated. When the saved
' name differs from the old one, File2 is read and rewritten with the old ID#name pair replaced.
' The method then reloads the dish list and reselects the item. It shares module-level state such
' as GGG, Atta, Haigo, PERORG, StrBuff and the StShow totals, and it uses file numbers 1, 2, 3, 6
' and 7, each closed in its own Finally before the next stage opens a file.
Partial Public Class Form19
    Inherits Form

    ''' <summary>
    ''' Saves the edited item over its existing line in File7 in four stages. First it checks every
    ''' input, then it confirms the line still exists. Next it rebuilds and rewrites the whole file,
    ''' and finally it updates File2 if the name changed. Any failed check returns before File7 is
    ''' opened for output.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' These values go into the saved record. They are emptied first so nothing from an earlier
        ' run carries into this one unless the calculation below sets it again.
        StShowGenka1 = ""
        ' StShowGenka2, StShowCalory2, StShowFat2, StShowSeni2 and StShowShio2 are cleared along
        ' with the rest, but the record built below reads only the totals ending in 1 and the
        ' per-portion values.
        StShowGenka2 = ""

        StShowCalory1 = ""
        StShowCalory2 = ""

        StShowFat1 = ""
        StShowFat2 = ""

        StShowSeni1 = ""
        StShowSeni2 = ""

        StShowShio1 = ""
        StShowShio2 = ""

        StShowTanpaku1 = ""
        StShowTansui1 = ""

        ' The three Yobi totals end up in fields 27, 29 and 31 of the new line, each followed by a
        ' "1000" field, like the other totals.
        StShowYobi11 = ""
        StShowYobi21 = ""
        StShowYobi31 = ""

        ' This Try covers every input check and the Suu conversions. An exception anywhere in it
        ' shows its message and returns before File7 is opened, so the file is left as it was.
        Try
            ' "\D" refuses any non-digit, including '.', and "^0+$" refuses "0" or "00". An empty
            ' box matches neither pattern and passes.
            If System.Text.RegularExpressions.Regex.IsMatch(TextBox27.Text, "\D") = True Or
                System.Text.RegularExpressions.Regex.IsMatch(TextBox27.Text, "^0+$") = True Then

                ' For example, "3" passes, "1.5" fails on the '.', "0" and "000" fail the second
                ' pattern, and an empty box passes both. An empty value reaches TanpinKeisan and
                ' field 35 as an empty string.
                MsgBox("何食分かは、1以上の整数を入力してください。")
                Exit Sub

            End If
            ' The checks run in a fixed order and each returns on its first failure, so when
            ' several inputs are wrong only the first message is shown. The portions check comes
            ' before the name check.
            If TextBox1.Text = "" Then
                ' TextBox1 becomes field 1 of the new line. It is also compared with the old field
                ' 1 further down to decide whether File2 has to be rewritten.
                MsgBox("自家製原材料の名前は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")


                Exit Sub
            End If

            ' Only emptiness is checked here, so any text typed into the combo is saved as field
            ' 13, not just an item from its list.
            If ComboBox29.Text = "" Then
                MsgBox("自家製原材料の分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' ',' separates fields in the data file, "<>" separates entries and '#' separates
            ' sub-fields. User text is switched to full-width forms so it cannot split a record.
            ' This has to run before the record is built.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            ' TextBox27 has already passed the "\D" test, so it can hold no comma, "<>" or '#'.
            ' These replaces leave it unchanged.
            TextBox27.Text = Replace(TextBox27.Text, ",", "，")
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")



            ' The three passes do not interfere with each other, because each one puts in
            ' full-width characters that none of the other patterns match.
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox27.Text = Replace(TextBox27.Text, "<>", "＜＞")
            TextBox55.Text = Replace(TextBox55.Text, "<>", "＜＞")
            TextBox56.Text = Replace(TextBox56.Text, "<>", "＜＞")

            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")
            ' Once escaped, the boxes keep the full-width text on screen after the save, because
            ' the replacement is written back into each box and never reversed.
            TextBox27.Text = Replace(TextBox27.Text, "#", "＃")
            TextBox55.Text = Replace(TextBox55.Text, "#", "＃")
            TextBox56.Text = Replace(TextBox56.Text, "#", "＃")


            ' Kinds go into the "#"-joined Haigo string, so the same three separators are replaced
            ' here too.
            HaigoKind1.Text = Replace(HaigoKind1.Text, ",", "，")
            HaigoKind2.Text = Replace(HaigoKind2.Text, ",", "，")
            HaigoKind3.Text = Replace(HaigoKind3.Text, ",", "，")
            HaigoKind4.Text = Replace(HaigoKind4.Text, ",", "，")
            HaigoKind5.Text = Replace(HaigoKind5.Text, ",", "，")
            HaigoKind6.Text = Replace(HaigoKind6.Text, ",", "，")
            HaigoKind7.Text = Replace(HaigoKind7.Text, ",", "，")
            HaigoKind8.Text = Replace(HaigoKind8.Text, ",", "，")
            HaigoKind9.Text = Replace(HaigoKind9.Text, ",", "，")
            HaigoKind10.Text = Replace(HaigoKind10.Text, ",", "，")
            HaigoKind11.Text = Replace(HaigoKind11.Text, ",", "，")
            HaigoKind12.Text = Replace(HaigoKind12.Text, ",", "，")
            HaigoKind13.Text = Replace(HaigoKind13.Text, ",", "，")
            HaigoKind14.Text = Replace(HaigoKind14.Text, ",", "，")
            HaigoKind15.Text = Replace(HaigoKind15.Text, ",", "，")
            HaigoKind16.Text = Replace(HaigoKind16.Text, ",", "，")
            HaigoKind17.Text = Replace(HaigoKind17.Text, ",", "，")
            HaigoKind18.Text = Replace(HaigoKind18.Text, ",", "，")
            HaigoKind19.Text = Replace(HaigoKind19.Text, ",", "，")
            HaigoKind20.Text = Replace(HaigoKind20.Text, ",", "，")


            ' Inside an entry a kind is the fourth '#' field. A stray '#' would push the empty
            ' trailing fields out of place, and a stray "<>" would split one entry into two.
            HaigoKind1.Text = Replace(HaigoKind1.Text, "<>", "＜＞")
            HaigoKind2.Text = Replace(HaigoKind2.Text, "<>", "＜＞")
            HaigoKind3.Text = Replace(HaigoKind3.Text, "<>", "＜＞")
            HaigoKind4.Text = Replace(HaigoKind4.Text, "<>", "＜＞")
            HaigoKind5.Text = Replace(HaigoKind5.Text, "<>", "＜＞")
            HaigoKind6.Text = Replace(HaigoKind6.Text, "<>", "＜＞")
            HaigoKind7.Text = Replace(HaigoKind7.Text, "<>", "＜＞")
            HaigoKind8.Text = Replace(HaigoKind8.Text, "<>", "＜＞")
            HaigoKind9.Text = Replace(HaigoKind9.Text, "<>", "＜＞")
            HaigoKind10.Text = Replace(HaigoKind10.Text, "<>", "＜＞")
            HaigoKind11.Text = Replace(HaigoKind11.Text, "<>", "＜＞")
            HaigoKind12.Text = Replace(HaigoKind12.Text, "<>", "＜＞")
            HaigoKind13.Text = Replace(HaigoKind13.Text, "<>", "＜＞")
            HaigoKind14.Text = Replace(HaigoKind14.Text, "<>", "＜＞")
            HaigoKind15.Text = Replace(HaigoKind15.Text, "<>", "＜＞")
            HaigoKind16.Text = Replace(HaigoKind16.Text, "<>", "＜＞")
            HaigoKind17.Text = Replace(HaigoKind17.Text, "<>", "＜＞")
            HaigoKind18.Text = Replace(HaigoKind18.Text, "<>", "＜＞")
            HaigoKind19.Text = Replace(HaigoKind19.Text, "<>", "＜＞")
            HaigoKind20.Text = Replace(HaigoKind20.Text, "<>", "＜＞")

            ' For example, a kind typed as "A#B" is stored as "A＃B", so the entry still has
            ' exactly nine '#' fields.
            HaigoKind1.Text = Replace(HaigoKind1.Text, "#", "＃")
            HaigoKind2.Text = Replace(HaigoKind2.Text, "#", "＃")
            HaigoKind3.Text = Replace(HaigoKind3.Text, "#", "＃")
            HaigoKind4.Text = Replace(HaigoKind4.Text, "#", "＃")
            HaigoKind5.Text = Replace(HaigoKind5.Text, "#", "＃")
            HaigoKind6.Text = Replace(HaigoKind6.Text, "#", "＃")
            HaigoKind7.Text = Replace(HaigoKind7.Text, "#", "＃")
            HaigoKind8.Text = Replace(HaigoKind8.Text, "#", "＃")
            HaigoKind9.Text = Replace(HaigoKind9.Text, "#", "＃")
            HaigoKind10.Text = Replace(HaigoKind10.Text, "#", "＃")
            HaigoKind11.Text = Replace(HaigoKind11.Text, "#", "＃")
            HaigoKind12.Text = Replace(HaigoKind12.Text, "#", "＃")
            HaigoKind13.Text = Replace(HaigoKind13.Text, "#", "＃")
            HaigoKind14.Text = Replace(HaigoKind14.Text, "#", "＃")
            HaigoKind15.Text = Replace(HaigoKind15.Text, "#", "＃")
            HaigoKind16.Text = Replace(HaigoKind16.Text, "#", "＃")
            HaigoKind17.Text = Replace(HaigoKind17.Text, "#", "＃")
            HaigoKind18.Text = Replace(HaigoKind18.Text, "#", "＃")
            HaigoKind19.Text = Replace(HaigoKind19.Text, "#", "＃")
            HaigoKind20.Text = Replace(HaigoKind20.Text, "#", "＃")

            ' strNum joins all twenty amount boxes and the finish ratio box TextBox20 into one
            ' string. It is used only for the character scan below. For example, "10" and "2.5"
            ' join into "102.5".
            Dim strNum As String = ""

            ' The order of concatenation has no effect, because the scan only asks whether each
            ' character is a digit.
            strNum = strNum & TextBox5.Text
            strNum = strNum & TextBox6.Text
            strNum = strNum & TextBox7.Text
            strNum = strNum & TextBox8.Text
            strNum = strNum & TextBox9.Text
            strNum = strNum & TextBox10.Text
            strNum = strNum & TextBox11.Text
            strNum = strNum & TextBox12.Text
            strNum = strNum & TextBox13.Text
            strNum = strNum & TextBox14.Text
            strNum = strNum & TextBox15.Text
            strNum = strNum & TextBox16.Text
            strNum = strNum & TextBox17.Text
            strNum = strNum & TextBox18.Text
            strNum = strNum & TextBox19.Text
            strNum = strNum & TextBox26.Text
            strNum = strNum & TextBox28.Text
            strNum = strNum & TextBox30.Text
            strNum = strNum & TextBox32.Text
            strNum = strNum & TextBox34.Text
            strNum = strNum & TextBox20.Text

            ' Dots are removed before the per-character test so decimals pass. For example, "12.5"
            ' becomes "125" and passes, while "-3" or "1,000" fail because '-' and ',' are not
            ' digits. Negative numbers therefore can never get through.
            strNum = Replace(strNum, ".", "")
            ' Both the ASCII and the full-width period are removed, so "１２．５" and "12.5" both
            ' reach the scan as pure digit characters.
            strNum = Replace(strNum, "．", "")

            ' When every amount box and TextBox20 are empty, strNum is empty and the scan is
            ' skipped. The pairing checks below then decide whether the empty rows are acceptable.
            If strNum <> "" Then
                Dim buff() As Char
                buff = strNum.ToCharArray()

                ' The scan stops at the first character that is not a digit and shows one general
                ' message. Because the boxes were joined, the message cannot say which box held
                ' the bad character.
                For i As Integer = 0 To buff.Length - 1
                    ' Char.IsDigit accepts any Unicode decimal digit, not only 0 to 9, so what
                    ' passes this scan still has to clear the IsNumeric checks that follow.
                    If Char.IsDigit(buff(i)) = False Then
                        System.Windows.Forms.MessageBox.Show("配合量(%)などには0以上の数字以外は入力できません。また、分割重量と販売価格には0より大きい数字以外は入力できません", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next
            End If


            ' This catches what the digit scan let through. "1.2.3" passes as "123" above but is
            ' not numeric, so it stops here.
            If TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then
                ' The message shows the text of the box that failed. For example, "1.2.3" produces
                ' "1.2.3は、数字ではありません。". The boxes are tested in row order, so only the first bad
                ' one is reported.
                System.Windows.Forms.MessageBox.Show(TextBox5.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox6.Text <> "" And IsNumeric(TextBox6.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox6.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox7.Text <> "" And IsNumeric(TextBox7.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox7.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox8.Text <> "" And IsNumeric(TextBox8.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox8.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox9.Text <> "" And IsNumeric(TextBox9.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox9.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox10.Text <> "" And IsNumeric(TextBox10.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox10.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox11.Text <> "" And IsNumeric(TextBox11.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox11.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox12.Text <> "" And IsNumeric(TextBox12.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox12.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox13.Text <> "" And IsNumeric(TextBox13.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox13.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox14.Text <> "" And IsNumeric(TextBox14.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox14.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox15.Text <> "" And IsNumeric(TextBox15.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox15.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox16.Text <> "" And IsNumeric(TextBox16.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox16.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox17.Text <> "" And IsNumeric(TextBox17.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox17.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox18.Text <> "" And IsNumeric(TextBox18.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox18.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19.Text <> "" And IsNumeric(TextBox19.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox19.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox26.Text <> "" And IsNumeric(TextBox26.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox26.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' TextBox28, 30, 32 and 34 are the amount boxes for rows 17 to 20. The numbering jumps
            ' because the odd-numbered boxes in between are not amounts in this method.
            If TextBox28.Text <> "" And IsNumeric(TextBox28.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox28.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox30.Text <> "" And IsNumeric(TextBox30.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox30.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox32.Text <> "" And IsNumeric(TextBox32.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox32.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox34.Text <> "" And IsNumeric(TextBox34.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox34.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The range comparison below converts TextBox20 to a number, so this check must come
            ' first. Without it, text such as "1.2.3" would throw during the comparison and be
            ' caught by the outer Catch instead of getting this message.
            If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox20.Text + "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The comparison converts the text to a number, so the range is 1 to 100 inclusive.
            ' For example, "0.5" and "100.1" are refused. An empty box skips this check and is
            ' saved later as 100.
            If TextBox20.Text <> "" AndAlso (TextBox20.Text > 100 Or TextBox20.Text < 1) Then
                ' For example, "80" and "100" pass, while "150" and "0" are refused here.
                System.Windows.Forms.MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' VB evaluates And before Or, so this is true when exactly one of the pair is filled.
            ' The amount boxes pair with ComboBox1 to 20 in this order: TextBox5 to 19, then 26,
            ' 28, 30, 32 and 34.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then
                ' A row with an ingredient but no amount, or an amount but no ingredient, is
                ' refused. A row with both empty passes and is left out of Haigo later.
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox2.Text <> "" And TextBox6.Text = "" Or ComboBox2.Text = "" And TextBox6.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text <> "" And TextBox7.Text = "" Or ComboBox3.Text = "" And TextBox7.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text <> "" And TextBox8.Text = "" Or ComboBox4.Text = "" And TextBox8.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text <> "" And TextBox9.Text = "" Or ComboBox5.Text = "" And TextBox9.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text <> "" And TextBox10.Text = "" Or ComboBox6.Text = "" And TextBox10.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text <> "" And TextBox11.Text = "" Or ComboBox7.Text = "" And TextBox11.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text <> "" And TextBox12.Text = "" Or ComboBox8.Text = "" And TextBox12.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text <> "" And TextBox13.Text = "" Or ComboBox9.Text = "" And TextBox13.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text <> "" And TextBox14.Text = "" Or ComboBox10.Text = "" And TextBox14.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text <> "" And TextBox15.Text = "" Or ComboBox11.Text = "" And TextBox15.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text <> "" And TextBox16.Text = "" Or ComboBox12.Text = "" And TextBox16.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text <> "" And TextBox17.Text = "" Or ComboBox13.Text = "" And TextBox17.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text <> "" And TextBox18.Text = "" Or ComboBox14.Text = "" And TextBox18.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text <> "" And TextBox19.Text = "" Or ComboBox15.Text = "" And TextBox19.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Rows 16 to 20 pair ComboBox16 to 20 with TextBox26, 28, 30, 32 and 34. Any change to
            ' the amount boxes has to keep this pairing in line with the Haigo rows below.
            If ComboBox16.Text <> "" And TextBox26.Text = "" Or ComboBox16.Text = "" And TextBox26.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox17.Text <> "" And TextBox28.Text = "" Or ComboBox17.Text = "" And TextBox28.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox18.Text <> "" And TextBox30.Text = "" Or ComboBox18.Text = "" And TextBox30.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox19.Text <> "" And TextBox32.Text = "" Or ComboBox19.Text = "" And TextBox32.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox20.Text <> "" And TextBox34.Text = "" Or ComboBox20.Text = "" And TextBox34.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            '配合種別入力時の条件
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
                ' The pairing check above has already ensured that an empty ingredient means an
                ' empty amount, so this only needs to test the combo. A filled row with an empty
                ' kind is allowed and stores an empty fourth field.
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox2.Text = "" And HaigoKind2.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text = "" And HaigoKind3.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text = "" And HaigoKind4.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text = "" And HaigoKind5.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text = "" And HaigoKind6.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text = "" And HaigoKind7.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text = "" And HaigoKind8.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text = "" And HaigoKind9.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text = "" And HaigoKind10.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text = "" And HaigoKind11.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text = "" And HaigoKind12.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text = "" And HaigoKind13.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text = "" And HaigoKind14.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text = "" And HaigoKind15.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox16.Text = "" And HaigoKind16.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox17.Text = "" And HaigoKind17.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox18.Text = "" And HaigoKind18.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox19.Text = "" And HaigoKind19.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox20.Text = "" And HaigoKind20.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            ' TextBox2 is saved as field 2 exactly as typed. Nothing here checks that it is
            ' katakana; the question below is asked only when the box is empty.
            If TextBox2.Text = "" Then
                ' An empty reading only asks for confirmation, and answering No cancels the save.
                If MsgBox("「タンピンリョウリメイ」を全角カタカナで入力しないと、単品料理リストが五十音順に表示されんません。" & "このまま登録しますか。" & Chr(10) & Chr(10) & "「タンピンリョウリメイ」は、単品料理を登録した後にも追加できます。", MsgBoxStyle.YesNo, "お知らせ") = MsgBoxResult.No Then
                    Exit Sub
                End If

            End If

            Dim Suu1 As Double
            Dim Suu2 As Double
            Dim Suu3 As Double
            Dim Suu4 As Double
            Dim Suu5 As Double
            Dim Suu6 As Double
            Dim Suu7 As Double
            Dim Suu8 As Double
            Dim Suu9 As Double
            Dim Suu10 As Double
            Dim Suu11 As Double
            Dim Suu12 As Double
            Dim Suu13 As Double
            Dim Suu14 As Double
            Dim Suu15 As Double
            Dim Suu16 As Double
            Dim Suu17 As Double


            ' Each assignment converts the box text to Double. A value that cannot be converted
            ' throws into the Catch below and ends the save.
            If TextBox5.Text <> "" Then Suu1 = TextBox5.Text
            If TextBox6.Text <> "" Then Suu2 = TextBox6.Text
            If TextBox7.Text <> "" Then Suu3 = TextBox7.Text
            If TextBox8.Text <> "" Then Suu4 = TextBox8.Text
            If TextBox9.Text <> "" Then Suu5 = TextBox9.Text
            If TextBox10.Text <> "" Then Suu6 = TextBox10.Text
            If TextBox11.Text <> "" Then Suu7 = TextBox11.Text
            If TextBox12.Text <> "" Then Suu8 = TextBox12.Text
            If TextBox13.Text <> "" Then Suu9 = TextBox13.Text
            If TextBox14.Text <> "" Then Suu10 = TextBox14.Text
            If TextBox15.Text <> "" Then Suu11 = TextBox15.Text
            If TextBox16.Text <> "" Then Suu12 = TextBox16.Text
            If TextBox17.Text <> "" Then Suu13 = TextBox17.Text
            If TextBox18.Text <> "" Then Suu14 = TextBox18.Text
            If TextBox19.Text <> "" Then Suu15 = TextBox19.Text
            If TextBox26.Text <> "" Then Suu16 = TextBox26.Text

            If TextBox28.Text <> "" Then Suu17 = TextBox28.Text

            If TextBox30.Text <> "" Then Suu17 = TextBox30.Text

            If TextBox32.Text <> "" Then Suu17 = TextBox32.Text

            If TextBox34.Text <> "" Then Suu17 = TextBox34.Text


        Catch ex As Exception

            ' Exit Sub here keeps every later stage from running, so File7 and File2 stay
            ' untouched after any validation exception.
            MsgBox(ex.Message)
            Exit Sub

        End Try
        ' GGG is built up with + below, so it must start empty or lines from an earlier save would
        ' be written again. Atta is reset so the existence check cannot be passed by a match found
        ' on an earlier run.
        GGG = ""
        Atta = ""
        ' When File7 does not exist, nothing below runs: no record is saved and no message is
        ' shown.
        If My.Computer.FileSystem.FileExists(File7) = True Then

            ' Each file stage has its own Try, so a failure in one stage shows its message and
            ' stops the method before the next stage begins.
            Try

                ' First pass: this only checks that a line with the ID in TextBox21 still exists.
                ' If none does, the save stops before anything is written.
                FileOpen(3, File7, OpenMode.Input)

                ' The loop always reads to the end of the file, even after a match. Atta stays "a"
                ' once any line matches, and duplicate IDs just set it again.
                Do Until EOF(3)
                    PreStrBuff = LineInput(3)
                    ' Only field 0 of each line is used, and it must equal TextBox21 exactly,
                    ' including case and any spaces.
                    Dim HaireArray() As String = Split(PreStrBuff, ",")


                    If HaireArray(0) = TextBox21.Text Then
                        Atta = "a"
                    End If
                Loop

                ' The message appears when another action has removed the line since the item was
                ' loaded into the form.
                If Atta <> "a" Then
                    MsgBox("処理しようとしているデータはすでに削除されています。", , "お知らせ")

                    ' Exit Sub inside the Try still runs the Finally, so file 3 is closed.
                    Exit Sub
                End If

            Catch ex As Exception
                ' Any read error, such as a locked file, shows its message and returns. The
                ' Finally below still closes file 3.
                MsgBox(ex.Message)
                Exit Sub

            Finally
                FileClose(3)
            End Try

            Try
                ' Haigo is shared state and may still hold an earlier item's ingredients, so it is
                ' cleared before the rows are added to it.
                Haigo = ""

                If ComboBox1.Text <> "" Then
                    ' The list text must be "ID,name". Text with no comma has no index 1 and
                    ' throws into the Catch below.
                    Dim HaireArray1() As String = Split(ComboBox1.Text, ",")

                    ' The test uses Contains, so the suffix is cut whenever JikaGenNameIni appears
                    ' anywhere in the ID, not only at its start.
                    If HaireArray1(0).Contains(JikaGenNameIni) Then
                        ' When the ID holds JikaGenNameIni, the list name is expected to end with
                        ' JikaAddWord, and that suffix is cut off so the stored name is the plain
                        ' one. A name shorter than the suffix throws, and the Catch aborts the
                        ' save.
                        HaireArray1(1) = HaireArray1(1).Remove(HaireArray1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    ' Each entry is ID#name#amount#kind followed by five "#", which makes nine
                    ' "#"-fields with the last five empty. Entries are joined by "<>".
                    Haigo = Haigo & HaireArray1(0) & "#" & HaireArray1(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"
                End If

                ' From row 2 on, every entry starts with "<>". Only row 1 adds no prefix, which is
                ' why the cut after the last row is needed when row 1 is empty.
                If ComboBox2.Text <> "" Then
                    Dim HaireArray2() As String = Split(ComboBox2.Text, ",")

                    If HaireArray2(0).Contains(JikaGenNameIni) Then
                        HaireArray2(1) = HaireArray2(1).Remove(HaireArray2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    ' For example, a combo text "12,Flour" with amount "50" and no kind adds
                    ' "<>12#Flour#50######". Only the first two comma parts of the combo text are
                    ' used, so anything after a second comma is dropped.
                    Haigo = Haigo & "<>" & HaireArray2(0) & "#" & HaireArray2(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"

                End If

                If ComboBox3.Text <> "" Then
                    Dim HaireArray3() As String = Split(ComboBox3.Text, ",")

                    If HaireArray3(0).Contains(JikaGenNameIni) Then
                        HaireArray3(1) = HaireArray3(1).Remove(HaireArray3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    Haigo = Haigo & "<>" & HaireArray3(0) & "#" & HaireArray3(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox4.Text <> "" Then
                    Dim HaireArray4() As String = Split(ComboBox4.Text, ",")

                    If HaireArray4(0).Contains(JikaGenNameIni) Then
                        HaireArray4(1) = HaireArray4(1).Remove(HaireArray4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    Haigo = Haigo & "<>" & HaireArray4(0) & "#" & HaireArray4(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox5.Text <> "" Then
                    Dim HaireArray5() As String = Split(ComboBox5.Text, ",")

                    If HaireArray5(0).Contains(JikaGenNameIni) Then
                        HaireArray5(1) = HaireArray5(1).Remove(HaireArray5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If


                    Haigo = Haigo & "<>" & HaireArray5(0) & "#" & HaireArray5(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox6.Text <> "" Then
                    Dim HaireArray6() As String = Split(ComboBox6.Text, ",")

                    If HaireArray6(0).Contains(JikaGenNameIni) Then
                        HaireArray6(1) = HaireArray6(1).Remove(HaireArray6(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If


                    Haigo = Haigo & "<>" & HaireArray6(0) & "#" & HaireArray6(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox7.Text <> "" Then
                    Dim HaireArray7() As String = Split(ComboBox7.Text, ",")

                    If HaireArray7(0).Contains(JikaGenNameIni) Then
                        HaireArray7(1) = HaireArray7(1).Remove(HaireArray7(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If


                    Haigo = Haigo & "<>" & HaireArray7(0) & "#" & HaireArray7(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox8.Text <> "" Then
                    Dim HaireArray8() As String = Split(ComboBox8.Text, ",")

                    If HaireArray8(0).Contains(JikaGenNameIni) Then
                        HaireArray8(1) = HaireArray8(1).Remove(HaireArray8(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If


                    Haigo = Haigo & "<>" & HaireArray8(0) & "#" & HaireArray8(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox9.Text <> "" Then
                    Dim HaireArray9() As String = Split(ComboBox9.Text, ",")

                    If HaireArray9(0).Contains(JikaGenNameIni) Then
                        HaireArray9(1) = HaireArray9(1).Remove(HaireArray9(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If


                    Haigo = Haigo & "<>" & HaireArray9(0) & "#" & HaireArray9(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox10.Text <> "" Then
                    Dim HaireArray10() As String = Split(ComboBox10.Text, ",")

                    If HaireArray10(0).Contains(JikaGenNameIni) Then
                        HaireArray10(1) = HaireArray10(1).Remove(HaireArray10(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If


                    Haigo = Haigo & "<>" & HaireArray10(0) & "#" & HaireArray10(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
                End If

                ' Rows 11 to 20 follow the same pattern. Their amounts come from TextBox15 to 19,
                ' then from 26, 28, 30, 32 and 34.
                If ComboBox11.Text <> "" Then
                    Dim HaireArray11() As String = Split(ComboBox11.Text, ",")

                    If HaireArray11(0).Contains(JikaGenNameIni) Then
                        HaireArray11(1) = HaireArray11(1).Remove(HaireArray11(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If
                    Haigo = Haigo & "<>" & HaireArray11(0) & "#" & HaireArray11(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox12.Text <> "" Then
                    Dim HaireArray12() As String = Split(ComboBox12.Text, ",")

                    If HaireArray12(0).Contains(JikaGenNameIni) Then
                        HaireArray12(1) = HaireArray12(1).Remove(HaireArray12(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If


                    Haigo = Haigo & "<>" & HaireArray12(0) & "#" & HaireArray12(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox13.Text <> "" Then
                    Dim HaireArray13() As String = Split(ComboBox13.Text, ",")

                    If HaireArray13(0).Contains(JikaGenNameIni) Then
                        HaireArray13(1) = HaireArray13(1).Remove(HaireArray13(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    Haigo = Haigo & "<>" & HaireArray13(0) & "#" & HaireArray13(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox14.Text <> "" Then
                    Dim HaireArray14() As String = Split(ComboBox14.Text, ",")

                    If HaireArray14(0).Contains(JikaGenNameIni) Then
                        HaireArray14(1) = HaireArray14(1).Remove(HaireArray14(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    Haigo = Haigo & "<>" & HaireArray14(0) & "#" & HaireArray14(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox15.Text <> "" Then
                    Dim HaireArray15() As String = Split(ComboBox15.Text, ",")

                    If HaireArray15(0).Contains(JikaGenNameIni) Then
                        HaireArray15(1) = HaireArray15(1).Remove(HaireArray15(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    Haigo = Haigo & "<>" & HaireArray15(0) & "#" & HaireArray15(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox16.Text <> "" Then
                    Dim HaireArray16() As String = Split(ComboBox16.Text, ",")

                    If HaireArray16(0).Contains(JikaGenNameIni) Then
                        HaireArray16(1) = HaireArray16(1).Remove(HaireArray16(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    ' Row 16 takes its amount from TextBox26, the first of the out-of-sequence
                    ' amount boxes, matching the pairing check for ComboBox16.
                    Haigo = Haigo & "<>" & HaireArray16(0) & "#" & HaireArray16(1) & "#" & TextBox26.Text & "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox17.Text <> "" Then
                    Dim HaireArray17() As String = Split(ComboBox17.Text, ",")

                    If HaireArray17(0).Contains(JikaGenNameIni) Then
                        HaireArray17(1) = HaireArray17(1).Remove(HaireArray17(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    Haigo = Haigo & "<>" & HaireArray17(0) & "#" & HaireArray17(1) & "#" & TextBox28.Text & "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"


                End If

                If ComboBox18.Text <> "" Then
                    Dim HaireArray18() As String = Split(ComboBox18.Text, ",")

                    If HaireArray18(0).Contains(JikaGenNameIni) Then
                        HaireArray18(1) = HaireArray18(1).Remove(HaireArray18(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    Haigo = Haigo & "<>" & HaireArray18(0) & "#" & HaireArray18(1) & "#" & TextBox30.Text & "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox19.Text <> "" Then
                    Dim HaireArray19() As String = Split(ComboBox19.Text, ",")

                    If HaireArray19(0).Contains(JikaGenNameIni) Then
                        HaireArray19(1) = HaireArray19(1).Remove(HaireArray19(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    Haigo = Haigo & "<>" & HaireArray19(0) & "#" & HaireArray19(1) & "#" & TextBox32.Text & "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox20.Text <> "" Then
                    Dim HaireArray20() As String = Split(ComboBox20.Text, ",")

                    If HaireArray20(0).Contains(JikaGenNameIni) Then
                        HaireArray20(1) = HaireArray20(1).Remove(HaireArray20(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                    End If

                    Haigo = Haigo & "<>" & HaireArray20(0) & "#" & HaireArray20(1) & "#" & TextBox34.Text & "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"
                End If

                ' CrLf must be replaced before lone CR and LF, or one line break would become two
                ' tags. This keeps each multi-line note on a single line of the file.
                TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")

                ' The replaced text is written back into the boxes, so they show "<br>" until the
                ' rebuild of File7 puts the line breaks back.
                TextBox4.Text = Replace(TextBox4.Text, vbCrLf, "<br>")
                TextBox55.Text = Replace(TextBox55.Text, vbCrLf, "<br>")
                TextBox56.Text = Replace(TextBox56.Text, vbCrLf, "<br>")


                ' After the CrLf pass, any CR left over was typed or pasted on its own, and it
                ' gets its own tag.
                TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
                TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
                TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
                TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")

                ' The LF pass runs last, so every kind of line break has become "<br>" before the
                ' text goes into a single line of File7.
                TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
                TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
                TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
                TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")



                ' With no ingredient row at all, no record is written.
                If Haigo = "" Then
                    MsgBox("配合(生地)の材料がひとつも入力されていません。" & vbCrLf & vbCrLf & "配合(生地)の材料は、ひとつ以上入力されていないと、メニューの登録はできません。", , "お知らせ")
                    Exit Sub
                End If

                ' This always holds here, because an empty Haigo has just returned.
                If Haigo <> "" Then
                    ' When ComboBox1 is empty, the first filled row still adds its "<>" prefix.
                    ' That prefix is cut here so Haigo never starts with a separator. Empty rows
                    ' leave no gap: with only rows 2 and 5 filled, Haigo holds two entries and no
                    ' record of which rows they came from.
                    If Haigo.Substring(0, 2) = "<>" Then
                        ' For example, with only rows 2 and 5 filled, Haigo is "<>A<>B" before
                        ' this cut and "A<>B" after it.
                        Haigo = Haigo.Remove(0, 2)
                    End If
                End If

            Catch ex As Exception
                MsgBox(ex.Message())
                Exit Sub

            End Try

            Try
                ' With neither option checked, field 12 is saved empty.
                If RadioButton1.Checked = True Then
                    ' RadioButton1 is tested first, so it decides the value if both buttons report
                    ' Checked. Only the letter is stored in field 12.
                    PERORG = "%"
                ElseIf RadioButton2.Checked = True Then
                    PERORG = "g"
                Else
                    PERORG = ""
                End If
            Catch ex As Exception
                MsgBox(ex.Message)

                Exit Sub
            End Try
            '開始
            Dim Kaki As String = "no"
            ' These hold the ID and name of the old line. Kaki is set to "yes" only when the name
            ' is changed, and File2 is rewritten only then.
            Dim BeforeSelectedGenryo As String = ""
            Dim BeforeSelectedGenryoKubun As String = ""
            ' GGG2 collects the rewritten lines of File2 and is used only when the name changed.
            Dim GGG2 As String = ""

            Try

                ' Second pass: the whole file is rebuilt in GGG and written back in one go. The
                ' line whose first field equals TextBox21 is replaced, and every other line is
                ' copied.
                FileOpen(1, File7, OpenMode.Input)

                ' StrBuff is shared state. Each iteration overwrites it with the current line
                ' before splitting.
                Do Until EOF(1)
                    StrBuff = LineInput(1)
                    Dim BuffArray As String() = Split(StrBuff, ",")

                    ' If several lines carry the same ID, each one is replaced with the new record
                    ' and TanpinKeisan runs once for each. The saved old ID and name come from the
                    ' last such line.
                    If BuffArray(0) = TextBox21.Text Then

                        If Haigo <> "" Then

                            ' The default is written into the box itself, so after the save the
                            ' form shows "100" and field 33 stores "100".
                            If TextBox20.Text = "" Then TextBox20.Text = "100"
                            ' This runs only for the matching line, so the StShow values written
                            ' below come from this call for this item.
                            TanpinKeisan(Haigo, TextBox20.Text, TextBox27.Text)
                        End If

                        Dim NewShokuKind0 As String
                        Dim NewShokuKind1 As String
                        Dim NewImage1 As String

                        ' A non-empty TextBox25 means a new image source was chosen. Otherwise the
                        ' image fields are carried over unchanged from the old line.
                        If TextBox25.Text <> "" Then
                            NewShokuKind0 = TextBox22.Text
                            NewShokuKind1 = TextBox23.Text
                            NewImage1 = TextBox24.Text
                        Else
                            ' These reads need the old line to have at least ten comma fields. A
                            ' shorter line throws into the Catch, and File7 is not rewritten.
                            NewShokuKind0 = BuffArray(7)
                            NewShokuKind1 = BuffArray(8)
                            NewImage1 = BuffArray(9)
                        End If

                        ' With no picture shown, the stored image file goes to the recycle bin and
                        ' fields 7 to 9 are blanked. If that file is already gone, the old field
                        ' values are kept.
                        If PictureBox1.Image Is Nothing Then

                            ' The stored image path is Dir, then "\TanpinImage\", then the ID and
                            ' extension joined directly. For example, ID "T5" with ".jpg" gives
                            ' "T5.jpg" in that folder.
                            If My.Computer.FileSystem.FileExists(Dir & "\TanpinImage\" & BuffArray(0) + BuffArray(9)) Then
                                ' Button5 clears both the picture and TextBox25, so after it is
                                ' clicked this branch removes the stored image and the next block
                                ' copies nothing.
                                My.Computer.FileSystem.DeleteFile(Dir & "\TanpinImage\" & BuffArray(0) + BuffArray(9), Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                NewShokuKind0 = ""
                                NewShokuKind1 = ""
                                NewImage1 = ""

                            End If
                        End If

                        ' TextBox25 is set only in OpenFileDialog1_FileOk, after the picture has
                        ' loaded, so a non-empty path always comes with a shown picture and the
                        ' sizes and extension in TextBox22 to 24.
                        If TextBox25.Text <> "" Then

                            ' Any file already at the target name is removed first. CopyFile
                            ' without the overwrite flag throws when the destination exists, and
                            ' that throw would skip the rewrite of File7.
                            If My.Computer.FileSystem.FileExists(Dir & "\TanpinImage\" & BuffArray(0) + TextBox24.Text) Then
                                My.Computer.FileSystem.DeleteFile(Dir & "\TanpinImage\" & BuffArray(0) + TextBox24.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)

                            End If
                            ' The copy is named ID plus TextBox24, the same pattern the delete
                            ' above uses. Fields 7 to 9 were already taken from TextBoxes 22 to 24
                            ' at the top of this block.
                            My.Computer.FileSystem.CopyFile(TextBox25.Text, Dir & "\TanpinImage\" & BuffArray(0) & TextBox24.Text)


                        End If

                        '１人前と""個だけの場合
                        Dim Genka1plus2 As String = StShowGenka1_1portion & "<>" & StShowGenka1_Nportion & "<>" &
                                                    StShowDai2Genka1_1portion & "<>" & StShowDai2Genka1_Nportion & "<>" &
                                                    StShowCalory1_1portion & "<>" & StShowCalory1_Nportion & "<>" &
                                                    StShowFat1_1portion & "<>" & StShowFat1_Nportion & "<>" &
                                                    StShowSeni1_1portion & "<>" & StShowSeni1_Nportion & "<>" &
                                                    StShowShio1_1portion & "<>" & StShowShio1_Nportion & "<>" &
                                                    StShowTanpaku1_1portion & "<>" & StShowTanpaku1_Nportion & "<>" &
                                                    StShowTansui1_1portion & "<>" & StShowTansui1_Nportion & "<>" &
                                                    StShowYobi11_1portion & "<>" & StShowYobi11_Nportion & "<>" &
                                                    StShowYobi21_1portion & "<>" & StShowYobi21_Nportion & "<>" &
                                                    StShowYobi31_1portion & "<>" & StShowYobi31_Nportion & "<>"


                        ' The new line has 44 comma fields: 0 ID, 1 name, 2 reading, 3/4 notes, 5
                        ' Haigo, 6 TextBox56, and 7 to 9 the image fields. Field 10 is cost and 12
                        ' is PERORG. Then come 13 category and 14 TextBox55, and 15 to 31
                        ' alternate each StShow total with "1000". After those, 33 is the finish
                        ' ratio, 34 StShowDai2Genka1, 35 portions, and 36 is the "<>" list of
                        ' 1-portion and N-portion values. Fields 37 to 42 are empty and 43 is the
                        ' marker. No value may contain a comma, or the layout shifts.
                        GGG = GGG + BuffArray(0) + "," + TextBox1.Text + "," + TextBox2.Text + "," + TextBox3.Text + "," + TextBox4.Text + "," + Haigo + "," + TextBox56.Text + "," + NewShokuKind0 + "," + NewShokuKind1 + "," + NewImage1 + "," + StShowGenka1 + "," + "1000" + "," + PERORG + "," + ComboBox29.Text + "," + TextBox55.Text + "," + StShowCalory1 + "," + "1000" + "," + StShowFat1 + "," + "1000" + "," + StShowSeni1 + "," + "1000" + "," + StShowShio1 + "," + "1000" + "," + StShowTanpaku1 + "," + "1000" + "," + StShowTansui1 + "," + "1000" + "," + StShowYobi11 + "," + "1000" + "," + StShowYobi21 + "," + "1000" + "," + StShowYobi31 + "," + "1000" + "," + TextBox20.Text + "," + StShowDai2Genka1 + "," + TextBox27.Text + "," + Genka1plus2 + "," + "," + "," + "," + "," + "," + "," + "削除厳禁" + vbNewLine

                        ' BuffArray still holds the old line at this point, so these are the old
                        ' ID and the old name, not the edited ones.
                        BeforeSelectedGenryo = BuffArray(0)
                        BeforeSelectedGenryoKubun = BuffArray(1)


                        ' Field 1 of the old line holds the name, so this compares the old and new
                        ' names.
                        If BeforeSelectedGenryoKubun <> TextBox1.Text Then

                            ' For example, an old name "Curry" and a new name "Beef curry" set
                            ' Kaki to "yes". Saving with the same name leaves it "no", and File2
                            ' is not touched.
                            Kaki = "yes"

                        End If

                    Else

                        ' Other lines are rebuilt from fields 0 to 42, with the marker appended as
                        ' field 43. A line with fewer than 43 comma fields throws here and lands
                        ' in the Catch, so File7 is not rewritten. Any fields after 42 are
                        ' dropped.
                        GGG = GGG + BuffArray(0) + "," + BuffArray(1) + "," + BuffArray(2) + "," + BuffArray(3) + "," + BuffArray(4) + "," + BuffArray(5) + "," + BuffArray(6) + "," + BuffArray(7) + "," + BuffArray(8) + "," + BuffArray(9) + "," + BuffArray(10) + "," + BuffArray(11) + "," + BuffArray(12) + "," + BuffArray(13) + "," + BuffArray(14) + "," + BuffArray(15) + "," + BuffArray(16) + "," + BuffArray(17) + "," + BuffArray(18) + "," + BuffArray(19) + "," + BuffArray(20) + "," + BuffArray(21) + "," + BuffArray(22) + "," + BuffArray(23) + "," + BuffArray(24) + "," + BuffArray(25) + "," + BuffArray(26) + "," + BuffArray(27) + "," + BuffArray(28) + "," + BuffArray(29) + "," + BuffArray(30) + "," + BuffArray(31) + "," + BuffArray(32) + "," + BuffArray(33) + "," + BuffArray(34) + "," + BuffArray(35) + "," + BuffArray(36) + "," + BuffArray(37) + "," + BuffArray(38) + "," + BuffArray(39) + "," + BuffArray(40) + "," + BuffArray(41) + "," + BuffArray(42) + "," + "削除厳禁" + vbNewLine


                    End If
                Loop
                ' This restores line breaks in the boxes after the record is built. Lone CR or LF
                ' typed earlier come back as CrLf.
                TextBox3.Text = Replace(TextBox3.Text, "<br>", vbNewLine)

                ' The boxes get their line breaks back here only after the whole file has been
                ' read, which means every line of GGG has already been built.
                TextBox4.Text = Replace(TextBox4.Text, "<br>", vbNewLine)
                TextBox55.Text = Replace(TextBox55.Text, "<br>", vbNewLine)
                TextBox56.Text = Replace(TextBox56.Text, "<br>", vbNewLine)

            Catch ex As Exception
                ' A failure while reading or rebuilding returns before the output stage, so File7
                ' keeps its previous content.
                MsgBox(ex.Message())
                Exit Sub

            Finally
                ' The input handle must be closed here, before the same file is reopened for
                ' output in the next block.
                FileClose(1)
            End Try

            Try
                ' Output mode truncates File7. It is opened only after file 1 is closed and the
                ' full content is in GGG. A read error exits before this point, so the file stays
                ' as it was.
                FileOpen(2, File7, OpenMode.Output)


                ' Print adds no line break of its own; every line in GGG already ends with
                ' vbNewLine.
                Print(2, GGG)
            Catch ex As Exception
                ' A write error shows its message and returns before File2 and the list refresh.
                ' The Finally still closes file 2.
                MsgBox(ex.Message())
                Exit Sub

            Finally
                FileClose(2)
            End Try

            ' Menus are rewritten only when the name changed and File2 exists.
            If My.Computer.FileSystem.FileExists(File2) And Kaki = "yes" Then

                ' File2 is read in full into GGG2 before it is opened for output, the same
                ' read-then-truncate order used for File7.
                Try
                    FileOpen(7, File2, OpenMode.Input)

                    ' Each line is copied whether or not it contains the old pair, so File2 keeps
                    ' all of its lines in their original order.
                    Do Until EOF(7)
                        StrBuff = LineInput(7)
                        ' This is a plain text replace on the whole line. Every occurrence of the
                        ' old ID#name pair is rewritten to the ID with the new name. The ID is
                        ' unchanged, because the matched line had this ID.
                        StrBuff = Replace(StrBuff, BeforeSelectedGenryo + "#" + BeforeSelectedGenryoKubun, TextBox21.Text + "#" + TextBox1.Text)
                        ' Every line is given vbNewLine again, so the rewritten file ends with a
                        ' line break after its last line.
                        GGG2 = GGG2 + StrBuff + vbNewLine
                    Loop

                Catch ex As Exception
                    ' If the read fails, File2 is left unchanged. File7 already holds the new
                    ' name, however, because it was written in the stage before.
                    MsgBox(ex.Message())
                    Exit Sub

                Finally
                    FileClose(7)
                End Try

                Try
                    FileOpen(6, File2, OpenMode.Output)

                    Print(6, GGG2)
                    ' The notice is shown once any File2 rewrite succeeds, even if no line in
                    ' File2 contained the old pair.
                    MsgBox("単品料理名が変更されましたので、すでに登録されているメニューで、この単品料理が使用されているものについては、当該単品料理名をすべて書きかえました。", MsgBoxStyle.Information, "お知らせ")
                Catch ex As Exception
                    MsgBox(ex.Message())
                    Exit Sub

                Finally
                    FileClose(6)
                End Try
            End If

            Try

                ' This point is reached only when every earlier stage succeeded. The message does
                ' not depend on whether File2 was rewritten.
                MsgBox("修正しました。", MsgBoxStyle.Information, "お知らせ")

                ' This rebuilds the list entry in the same "ID,name" plus suffix form so the
                ' edited item can be selected again after the reload. The selection only takes if
                ' the list holds exactly this text.
                Dim ComboText As String = TextBox21.Text + "," + TextBox1.Text + HalfItemAddWord
                ' The list is reloaded before the selection is set, so it already holds the new
                ' name when the rebuilt text is looked up.
                Tanpin_Load()
                Form1.ListBox7.SelectedItem = ComboText
                ' Only open forms are refreshed.
                If Form3.Visible = True Then Form3.Shokika()
                ' Form3 and Form7 are refreshed only while visible. Hidden instances keep their
                ' earlier contents until something else refreshes them.
                If Form7.Visible = True Then Form7.Shokika()
            Catch ex As Exception
                ' An error here comes after File7, and possibly File2, have been written, so the
                ' saved data stays in place even though the refresh did not finish.
                MsgBox(ex.Message())
                Exit Sub

            End Try

            'ここまで


        End If

    End Sub
End Class
