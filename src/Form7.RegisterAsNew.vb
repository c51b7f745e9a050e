' Registers a new menu item from the form's fields by appending one comma-separated record to
' File2, then refreshes the item list on Form1. The click handler runs in stages, each wrapped in
' its own Try whose Catch shows the message and leaves the handler, so a later stage runs only
' after every earlier one succeeds. The stages are input checks and escaping, choosing the next ID
' from File2's last line, building the material string in Haigo, computing prices and writing the
' record plus photo, and reloading the list. They pass results through the shared ID2, Haigo,
' HaigoGoukei, HaigoGoukeiPerItem and PERORG.
Partial Public Class Form7
    Inherits Form

    ''' <summary>
    ''' Handles the register button. Nothing is written until validation passes, the next ID is
    ''' known and at least one material line exists. The escaping replacements write back into the
    ''' controls, so the user sees the full-width forms even when a later check stops the
    ''' registration.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click

        ' Validation stage. Several checks below compare text boxes with numbers or assign text to
        ' Double, which VB converts at run time. A value that fails to convert throws and lands in
        ' this block's Catch instead of escaping the handler.
        Try

            ' Label11 shows which price basis the sale price field uses: it reads (税抜き) only when
            ' Config1 is exactly 税抜き, and (税込み) for any other value.
            If Config1 = "税抜き" Then Label11.Text = "(税抜き)" Else Label11.Text = "(税込み)"

            ' The menu name is required. It becomes the second field of the record and, joined
            ' with the ID, the text used to reselect the item in Form1's list after reloading.
            If TextBox1.Text = "" Then
                MsgBox("メニューの名前は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' The category from ComboBox29 is required as well; it is written to the record right
            ' after PERORG.
            If ComboBox29.Text = "" Then
                MsgBox("メニューの分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' And binds tighter than Or, so this reads as (price set and rate empty) or (price
            ' empty and rate set), meaning both are filled or both are blank. A price of 1000 with
            ' no rate stops here. Leaving both blank registers an item with no price, an empty tax
            ' field and an empty converted price.
            If TextBox26.Text <> "" And ComboBox16.Text = "" Or TextBox26.Text = "" And ComboBox16.Text <> "" Then
                MsgBox("販売価格と税率はペアで入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' Fields in the record are separated by commas, so half-width commas in free text are
            ' swapped for the full-width ， before anything is written. Otherwise a comma inside a
            ' name would shift every later field when the line is split on commas.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")
            TextBox58.Text = Replace(TextBox58.Text, ",", "，")
            TextBox59.Text = Replace(TextBox59.Text, ",", "，")
            TextBox60.Text = Replace(TextBox60.Text, ",", "，")
            TextBox61.Text = Replace(TextBox61.Text, ",", "，")
            TextBox62.Text = Replace(TextBox62.Text, ",", "，")
            TextBox63.Text = Replace(TextBox63.Text, ",", "，")
            TextBox64.Text = Replace(TextBox64.Text, ",", "，")

            ' The two-character sequence <> separates material entries inside Haigo and the parts
            ' of memo, so it is replaced by the full-width ＜＞ to keep user text from creating
            ' extra entries.
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox55.Text = Replace(TextBox55.Text, "<>", "＜＞")
            TextBox56.Text = Replace(TextBox56.Text, "<>", "＜＞")
            TextBox58.Text = Replace(TextBox58.Text, "<>", "＜＞")
            TextBox59.Text = Replace(TextBox59.Text, "<>", "＜＞")
            TextBox60.Text = Replace(TextBox60.Text, "<>", "＜＞")
            TextBox61.Text = Replace(TextBox61.Text, "<>", "＜＞")
            TextBox62.Text = Replace(TextBox62.Text, "<>", "＜＞")
            TextBox63.Text = Replace(TextBox63.Text, "<>", "＜＞")
            TextBox64.Text = Replace(TextBox64.Text, "<>", "＜＞")

            ' # separates the sub-fields of a material entry, so in these text fields it becomes
            ' the full-width ＃.
            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")
            TextBox55.Text = Replace(TextBox55.Text, "#", "＃")
            TextBox56.Text = Replace(TextBox56.Text, "#", "＃")
            TextBox58.Text = Replace(TextBox58.Text, "#", "＃")
            TextBox59.Text = Replace(TextBox59.Text, "#", "＃")
            TextBox60.Text = Replace(TextBox60.Text, "#", "＃")
            TextBox61.Text = Replace(TextBox61.Text, "#", "＃")
            TextBox62.Text = Replace(TextBox62.Text, "#", "＃")

            ' The HaigoKind boxes are copied straight into the material entries, so they get the
            ' same three replacements in the same order: comma, then <>, then #.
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

            ' Concatenates every amount field, the piece count (TextBox20), the sale price
            ' (TextBox26) and the yield ratio (TextBox27) into one string, so a single pass can
            ' reject any character that is not a digit.
            Dim checknum As String = ""
            checknum = checknum & TextBox5.Text
            checknum = checknum & TextBox6.Text
            checknum = checknum & TextBox7.Text
            checknum = checknum & TextBox8.Text
            checknum = checknum & TextBox9.Text
            checknum = checknum & TextBox10.Text
            checknum = checknum & TextBox11.Text
            checknum = checknum & TextBox12.Text
            checknum = checknum & TextBox13.Text
            checknum = checknum & TextBox14.Text
            checknum = checknum & TextBox15.Text
            checknum = checknum & TextBox16.Text
            checknum = checknum & TextBox17.Text
            checknum = checknum & TextBox18.Text
            checknum = checknum & TextBox19.Text
            checknum = checknum & TextBox19_1.Text
            checknum = checknum & TextBox19_2.Text
            checknum = checknum & TextBox19_3.Text
            checknum = checknum & TextBox19_4.Text
            checknum = checknum & TextBox19_5.Text
            checknum = checknum & TextBox20.Text
            checknum = checknum & TextBox26.Text
            checknum = checknum & TextBox27.Text
            ' Both the half-width and the full-width decimal point are removed first, so 12.5
            ' becomes 125 and passes. Decimals are allowed, but a minus sign, a plus sign, an
            ' exponent such as 1e3 or a space fails the digit test.
            checknum = Replace(checknum, ".", "")
            checknum = Replace(checknum, "．", "")

            ' An empty result means all these fields are blank, and the loop is skipped; the
            ' required checks further down catch a blank piece count or yield ratio. Char.IsDigit
            ' accepts any Unicode decimal digit, so full-width digits also pass this loop, and the
            ' per-field IsNumeric checks decide whether each value can be converted.
            If checknum <> "" Then
                Dim moji() As Char = checknum.ToCharArray()
                For i As Integer = 0 To moji.Length - 1
                    '1文字ずつチェックする
                    If Char.IsDigit(moji(i)) = False Then
                        MessageBox.Show("配合量などには0以上の数字以外は入力できません。また、分割重量と販売価格には0より大きい数字以外は入力できません", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next
            End If


            ' The digit pass cannot see misplaced points because they were stripped: 1.2.3 becomes
            ' 123 there but fails IsNumeric here. The same check repeats for every amount field,
            ' the piece count, the price and the yield ratio, and the message names the first
            ' failing field's text.
            If TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then
                MessageBox.Show(TextBox5.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox6.Text <> "" And IsNumeric(TextBox6.Text) = False Then
                MessageBox.Show(TextBox6.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox7.Text <> "" And IsNumeric(TextBox7.Text) = False Then
                MessageBox.Show(TextBox7.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox8.Text <> "" And IsNumeric(TextBox8.Text) = False Then
                MessageBox.Show(TextBox8.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox9.Text <> "" And IsNumeric(TextBox9.Text) = False Then
                MessageBox.Show(TextBox9.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox10.Text <> "" And IsNumeric(TextBox10.Text) = False Then
                MessageBox.Show(TextBox10.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox11.Text <> "" And IsNumeric(TextBox11.Text) = False Then
                MessageBox.Show(TextBox11.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox12.Text <> "" And IsNumeric(TextBox12.Text) = False Then
                MessageBox.Show(TextBox12.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox13.Text <> "" And IsNumeric(TextBox13.Text) = False Then
                MessageBox.Show(TextBox13.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox14.Text <> "" And IsNumeric(TextBox14.Text) = False Then
                MessageBox.Show(TextBox14.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox15.Text <> "" And IsNumeric(TextBox15.Text) = False Then
                MessageBox.Show(TextBox15.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox16.Text <> "" And IsNumeric(TextBox16.Text) = False Then
                MessageBox.Show(TextBox16.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox17.Text <> "" And IsNumeric(TextBox17.Text) = False Then
                MessageBox.Show(TextBox17.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox18.Text <> "" And IsNumeric(TextBox18.Text) = False Then
                MessageBox.Show(TextBox18.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox19.Text <> "" And IsNumeric(TextBox19.Text) = False Then
                MessageBox.Show(TextBox19.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox19_1.Text <> "" And IsNumeric(TextBox19_1.Text) = False Then
                MessageBox.Show(TextBox19_1.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox19_2.Text <> "" And IsNumeric(TextBox19_2.Text) = False Then
                MessageBox.Show(TextBox19_2.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox19_3.Text <> "" And IsNumeric(TextBox19_3.Text) = False Then
                MessageBox.Show(TextBox19_3.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox19_4.Text <> "" And IsNumeric(TextBox19_4.Text) = False Then
                MessageBox.Show(TextBox19_4.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox19_5.Text <> "" And IsNumeric(TextBox19_5.Text) = False Then
                MessageBox.Show(TextBox19_5.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = False Then
                MessageBox.Show(TextBox20.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox26.Text <> "" And IsNumeric(TextBox26.Text) = False Then
                MessageBox.Show(TextBox26.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox27.Text <> "" And IsNumeric(TextBox27.Text) = False Then
                MessageBox.Show(TextBox27.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Piece count and yield ratio are mandatory. This check has to come before the range
            ' tests below, because those compare the text with numbers and VB cannot convert an
            ' empty string to a number.
            If TextBox20.Text = "" Or TextBox27.Text = "" Then
                MessageBox.Show("個数、仕上り重量比は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The text is converted to Double for the comparison, so the ratio must lie from 1 to
            ' 100 inclusive. 0.5 and 150 are rejected, while 1, 62.5 and 100 pass.
            If TextBox27.Text > 100 Or TextBox27.Text < 1 Then
                MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Any text that converts to 0, such as 0 or 0.00, is refused here. The piece count
            ' later divides the material total to give the per-item figure.
            If TextBox20.Text = 0 Then
                MessageBox.Show("個数は、1以上の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The price is optional, so the zero test is nested inside the non-empty test to avoid
            ' converting an empty string. A price of 0 or 0.0 is refused.
            If TextBox26.Text <> "" Then
                If TextBox26.Text = 0 Then
                    MessageBox.Show("販売価格は、1以上の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            ' Each material combo box must be paired with its amount box, using the same
            ' And-over-Or reading as the price check. ComboBox1 to ComboBox15 pair with TextBox5
            ' to TextBox19, and the five extra slots pair ComboBox15_1 to ComboBox15_5 with
            ' TextBox19_1 to TextBox19_5.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox2.Text <> "" And TextBox6.Text = "" Or ComboBox2.Text = "" And TextBox6.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text <> "" And TextBox7.Text = "" Or ComboBox3.Text = "" And TextBox7.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text <> "" And TextBox8.Text = "" Or ComboBox4.Text = "" And TextBox8.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text <> "" And TextBox9.Text = "" Or ComboBox5.Text = "" And TextBox9.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text <> "" And TextBox10.Text = "" Or ComboBox6.Text = "" And TextBox10.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text <> "" And TextBox11.Text = "" Or ComboBox7.Text = "" And TextBox11.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text <> "" And TextBox12.Text = "" Or ComboBox8.Text = "" And TextBox12.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text <> "" And TextBox13.Text = "" Or ComboBox9.Text = "" And TextBox13.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text <> "" And TextBox14.Text = "" Or ComboBox10.Text = "" And TextBox14.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text <> "" And TextBox15.Text = "" Or ComboBox11.Text = "" And TextBox15.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text <> "" And TextBox16.Text = "" Or ComboBox12.Text = "" And TextBox16.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text <> "" And TextBox17.Text = "" Or ComboBox13.Text = "" And TextBox17.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text <> "" And TextBox18.Text = "" Or ComboBox14.Text = "" And TextBox18.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text <> "" And TextBox19.Text = "" Or ComboBox15.Text = "" And TextBox19.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_1.Text <> "" And TextBox19_1.Text = "" Or ComboBox15_1.Text = "" And TextBox19_1.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_2.Text <> "" And TextBox19_2.Text = "" Or ComboBox15_2.Text = "" And TextBox19_2.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_3.Text <> "" And TextBox19_3.Text = "" Or ComboBox15_3.Text = "" And TextBox19_3.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_4.Text <> "" And TextBox19_4.Text = "" Or ComboBox15_4.Text = "" And TextBox19_4.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_5.Text <> "" And TextBox19_5.Text = "" Or ComboBox15_5.Text = "" And TextBox19_5.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' A HaigoKind value needs its material. Because the pair check above already tied each
            ' material to an amount, a kind can only be saved on a complete line. HaigoKind16 to
            ' HaigoKind20 belong to ComboBox15_1 to ComboBox15_5.
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox2.Text = "" And HaigoKind2.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text = "" And HaigoKind3.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text = "" And HaigoKind4.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text = "" And HaigoKind5.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text = "" And HaigoKind6.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text = "" And HaigoKind7.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text = "" And HaigoKind8.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text = "" And HaigoKind9.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text = "" And HaigoKind10.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text = "" And HaigoKind11.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text = "" And HaigoKind12.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text = "" And HaigoKind13.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text = "" And HaigoKind14.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text = "" And HaigoKind15.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_1.Text = "" And HaigoKind16.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_2.Text = "" And HaigoKind17.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_3.Text = "" And HaigoKind18.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_4.Text = "" And HaigoKind19.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_5.Text = "" And HaigoKind20.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' An empty TextBox2 is allowed but asks for confirmation first, since the message says
            ' the product list is sorted by this full-width katakana reading. Answering No stops
            ' registration with nothing written.
            If TextBox2.Text = "" Then
                If MsgBox("「セイヒンメイ」を全角カタカナで入力しないと、製品リストが五十音順に表示されんません。このまま登録しますか。" & vbLf & vbLf & "「セイヒンメイ」は、製品を登録した後にも追加できます。", MsgBoxStyle.YesNo, "お知らせ") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' These locals, and tanka and hanka below, receive the amounts, count and price as
            ' Double, which makes VB convert each non-empty text. Any value that cannot be
            ' converted raises an exception here and is reported by the Catch before anything is
            ' written.
            Dim HaigoGoukei1, HaigoGoukei2, HaigoGoukei3, HaigoGoukei4, HaigoGoukei5, HaigoGoukei6, HaigoGoukei7, HaigoGoukei8, HaigoGoukei9, HaigoGoukei10 As Double
            Dim HaigoGoukei11, HaigoGoukei12, HaigoGoukei13, HaigoGoukei14, HaigoGoukei15, HaigoGoukei16, HaigoGoukei17, HaigoGoukei18, HaigoGoukei19, HaigoGoukei20 As Double

            If TextBox5.Text <> "" Then
                HaigoGoukei1 = TextBox5.Text
            End If

            If TextBox6.Text <> "" Then
                HaigoGoukei2 = TextBox6.Text
            End If

            If TextBox7.Text <> "" Then
                HaigoGoukei3 = TextBox7.Text
            End If

            If TextBox8.Text <> "" Then
                HaigoGoukei4 = TextBox8.Text
            End If

            If TextBox9.Text <> "" Then
                HaigoGoukei5 = TextBox9.Text
            End If

            If TextBox10.Text <> "" Then
                HaigoGoukei6 = TextBox10.Text
            End If

            If TextBox11.Text <> "" Then
                HaigoGoukei7 = TextBox11.Text
            End If

            If TextBox12.Text <> "" Then
                HaigoGoukei8 = TextBox12.Text
            End If

            If TextBox13.Text <> "" Then
                HaigoGoukei9 = TextBox13.Text
            End If

            If TextBox14.Text <> "" Then
                HaigoGoukei10 = TextBox14.Text
            End If

            If TextBox15.Text <> "" Then
                HaigoGoukei11 = TextBox15.Text
            End If

            If TextBox16.Text <> "" Then
                HaigoGoukei12 = TextBox16.Text
            End If

            If TextBox17.Text <> "" Then
                HaigoGoukei13 = TextBox17.Text
            End If

            If TextBox18.Text <> "" Then
                HaigoGoukei14 = TextBox18.Text
            End If

            If TextBox19.Text <> "" Then
                HaigoGoukei15 = TextBox19.Text
            End If

            If TextBox19_1.Text <> "" Then
                HaigoGoukei16 = TextBox19_1.Text
            End If

            If TextBox19_2.Text <> "" Then
                HaigoGoukei17 = TextBox19_2.Text
            End If

            If TextBox19_3.Text <> "" Then
                HaigoGoukei18 = TextBox19_3.Text
            End If

            If TextBox19_4.Text <> "" Then
                HaigoGoukei19 = TextBox19_4.Text
            End If

            If TextBox19_5.Text <> "" Then
                HaigoGoukei20 = TextBox19_5.Text
            End If

            ' tanka and hanka are declared inside their If blocks and go out of scope at End If;
            ' the assignments matter only for the conversion they force.
            If TextBox20.Text <> "" Then
                Dim tanka As Double
                tanka = TextBox20.Text
            End If

            If TextBox26.Text <> "" Then
                Dim hanka As Double
                hanka = TextBox26.Text
            End If

        Catch ex As Exception

            ' The message is shown and the handler ends, so no ID is read and nothing is written
            ' when validation throws.
            MsgBox(ex.Message)
            Exit Sub

        End Try

        ' ID stage: confirms that the data files are in place and picks the ID for the new record.
        Try
            ' The file named by File must exist; the message calls it the raw-material data file.
            ' Without it registration stops here, before Dir or File2 is touched.
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox("原材料データファイルが未登録です", , "お知らせ")
                Exit Sub
            End If

            ' Dir is created when missing, because the write stage copies photos beneath
            ' Dir\ItemsImage.
            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If

            ' The new ID is the first field of File2's last line plus one, not the largest ID in
            ' the file. For lines whose first fields are 1, 2 and 7, ID2 becomes 8. An existing
            ' but empty file gives 1, and so does a missing one.
            If My.Computer.FileSystem.FileExists(File2) = True Then

                Try

                    FileOpen(1, File2, OpenMode.Input)

                    ' An empty file never enters the loop, so ID2 is set here; otherwise it would
                    ' keep the value left by an earlier click.
                    If EOF(1) Then
                        ID2 = 1
                    End If
                    Do Until EOF(1)

                        ' Every line is read and split on commas, and ID2 is overwritten on each
                        ' pass, so only the last line's ID counts. The record's ID therefore has
                        ' to stay the first comma-separated field.
                        StrBuff2 = LineInput(1)
                        Dim line() As String = Split(StrBuff2, ",")

                        ' The first field is converted to Integer. A blank line or a non-numeric
                        ' first field throws, which shows the error and stops before any record is
                        ' written.
                        Dim a As Integer = line(0)

                        ID2 = a + 1

                    Loop
                Catch ex As Exception

                    ' Leaving the handler from this Catch still runs the Finally, so file number 1
                    ' is closed on the error path as well.
                    MsgBox(ex.Message)
                    Exit Sub

                Finally

                    'ファイルを閉じる
                    FileClose(1)

                End Try
            Else
                ' With no File2 yet, the first item gets ID 1, and the Append open in the write
                ' stage creates the file.
                ID2 = 1
            End If


            ' Capacity guard: when Len(ID2) is 5 the item is refused. It runs after ID2 is final
            ' and before the file is opened for writing, so a refused item leaves File2 unchanged.
            If Len(ID2) = 5 Then
                MsgBox("商品登録の容量を超えました", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If


        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub

        End Try

        ' Material stage: turns the filled slots into the Haigo string and totals their amounts.
        Try

            ' Haigo and HaigoGoukei are shared, so they are cleared first. Without this a second
            ' click would append to the previous item's material list and total.
            Haigo = ""
            HaigoGoukei = 0

            If ComboBox1.Text <> "" Then
                Dim cb1(1) As String
                ' The combo box text is split on commas. cb1(0) is the part tested for
                ' JikaGenNameIni and HalfItemNameIni, cb1(1) is the part that gets trimmed, and
                ' any later parts are ignored. Text without a comma gives a one-element array, so
                ' reading cb1(1) throws and the Catch below stops registration.
                cb1 = Split(ComboBox1.Text, ",")

                ' When the first part contains JikaGenNameIni, as many characters as JikaAddWord
                ' holds are cut from the end of the second part; the cut goes by length alone. If
                ' the second part is shorter, Remove throws. The HalfItemNameIni test does the
                ' same with HalfItemAddWord, and both can apply to one entry.
                If cb1(0).Contains(JikaGenNameIni) Then
                    cb1(1) = cb1(1).Remove(cb1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb1(0).Contains(HalfItemNameIni) Then
                    cb1(1) = cb1(1).Remove(cb1(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                ' One material entry has nine #-separated fields: the first part, the trimmed
                ' second part, the amount, the HaigoKind text, then five empty fields. The first
                ' slot adds no leading <>, while later slots do.
                Haigo += cb1(0) + "#" + cb1(1) + "#" + TextBox5.Text + "#" + HaigoKind1.Text + "#" + "#" + "#" + "#" + "#"
                ' The amount is added to the running total. With amounts 250, 150 and 100 in three
                ' slots, HaigoGoukei ends at 500.
                HaigoGoukei += TextBox5.Text

            End If

            ' Slots 2 to 20 repeat the first slot's steps with their own controls but prefix the
            ' entry with <>, which joins entries inside Haigo. With slots 1 and 2 filled, Haigo
            ' reads entry1<>entry2.
            If ComboBox2.Text <> "" Then
                Dim cb2(1) As String
                cb2 = Split(ComboBox2.Text, ",")

                If cb2(0).Contains(JikaGenNameIni) Then
                    cb2(1) = cb2(1).Remove(cb2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb2(0).Contains(HalfItemNameIni) Then
                    cb2(1) = cb2(1).Remove(cb2(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb2(0) + "#" + cb2(1) + "#" + TextBox6.Text + "#" + HaigoKind2.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox6.Text

            End If

            If ComboBox3.Text <> "" Then
                Dim cb3(1) As String
                cb3 = Split(ComboBox3.Text, ",")

                If cb3(0).Contains(JikaGenNameIni) Then
                    cb3(1) = cb3(1).Remove(cb3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb3(0).Contains(HalfItemNameIni) Then
                    cb3(1) = cb3(1).Remove(cb3(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb3(0) + "#" + cb3(1) + "#" + TextBox7.Text + "#" + HaigoKind3.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox7.Text

            End If

            If ComboBox4.Text <> "" Then
                Dim cb4(1) As String
                cb4 = Split(ComboBox4.Text, ",")

                If cb4(0).Contains(JikaGenNameIni) Then
                    cb4(1) = cb4(1).Remove(cb4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb4(0).Contains(HalfItemNameIni) Then
                    cb4(1) = cb4(1).Remove(cb4(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb4(0) + "#" + cb4(1) + "#" + TextBox8.Text + "#" + HaigoKind4.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox8.Text

            End If

            If ComboBox5.Text <> "" Then
                Dim cb5(1) As String
                cb5 = Split(ComboBox5.Text, ",")

                If cb5(0).Contains(JikaGenNameIni) Then
                    cb5(1) = cb5(1).Remove(cb5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb5(0).Contains(HalfItemNameIni) Then
                    cb5(1) = cb5(1).Remove(cb5(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb5(0) + "#" + cb5(1) + "#" + TextBox9.Text + "#" + HaigoKind5.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox9.Text

            End If

            If ComboBox6.Text <> "" Then
                Dim cb6(1) As String
                cb6 = Split(ComboBox6.Text, ",")

                If cb6(0).Contains(JikaGenNameIni) Then
                    cb6(1) = cb6(1).Remove(cb6(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb6(0).Contains(HalfItemNameIni) Then
                    cb6(1) = cb6(1).Remove(cb6(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb6(0) + "#" + cb6(1) + "#" + TextBox10.Text + "#" + HaigoKind6.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox10.Text

            End If

            If ComboBox7.Text <> "" Then
                Dim cb7(1) As String
                cb7 = Split(ComboBox7.Text, ",")

                If cb7(0).Contains(JikaGenNameIni) Then
                    cb7(1) = cb7(1).Remove(cb7(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb7(0).Contains(HalfItemNameIni) Then
                    cb7(1) = cb7(1).Remove(cb7(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb7(0) + "#" + cb7(1) + "#" + TextBox11.Text + "#" + HaigoKind7.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox11.Text

            End If

            If ComboBox8.Text <> "" Then
                Dim cb8(1) As String
                cb8 = Split(ComboBox8.Text, ",")

                If cb8(0).Contains(JikaGenNameIni) Then
                    cb8(1) = cb8(1).Remove(cb8(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb8(0).Contains(HalfItemNameIni) Then
                    cb8(1) = cb8(1).Remove(cb8(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb8(0) + "#" + cb8(1) + "#" + TextBox12.Text + "#" + HaigoKind8.Text + "#" + "#" + "#" + "#" + "#"

                HaigoGoukei += TextBox12.Text

            End If

            If ComboBox9.Text <> "" Then
                Dim cb9(1) As String
                cb9 = Split(ComboBox9.Text, ",")

                If cb9(0).Contains(JikaGenNameIni) Then
                    cb9(1) = cb9(1).Remove(cb9(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb9(0).Contains(HalfItemNameIni) Then
                    cb9(1) = cb9(1).Remove(cb9(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb9(0) + "#" + cb9(1) + "#" + TextBox13.Text + "#" + HaigoKind9.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox13.Text

            End If

            If ComboBox10.Text <> "" Then
                Dim cb10(1) As String
                cb10 = Split(ComboBox10.Text, ",")

                If cb10(0).Contains(JikaGenNameIni) Then
                    cb10(1) = cb10(1).Remove(cb10(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb10(0).Contains(HalfItemNameIni) Then
                    cb10(1) = cb10(1).Remove(cb10(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb10(0) + "#" + cb10(1) + "#" + TextBox14.Text + "#" + HaigoKind10.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox14.Text
            End If

            If ComboBox11.Text <> "" Then
                Dim cb11(1) As String
                cb11 = Split(ComboBox11.Text, ",")

                If cb11(0).Contains(JikaGenNameIni) Then
                    cb11(1) = cb11(1).Remove(cb11(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb11(0).Contains(HalfItemNameIni) Then
                    cb11(1) = cb11(1).Remove(cb11(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb11(0) + "#" + cb11(1) + "#" + TextBox15.Text + "#" + HaigoKind11.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox15.Text

            End If

            If ComboBox12.Text <> "" Then
                Dim cb12(1) As String
                cb12 = Split(ComboBox12.Text, ",")

                If cb12(0).Contains(JikaGenNameIni) Then
                    cb12(1) = cb12(1).Remove(cb12(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb12(0).Contains(HalfItemNameIni) Then
                    cb12(1) = cb12(1).Remove(cb12(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb12(0) + "#" + cb12(1) + "#" + TextBox16.Text + "#" + HaigoKind12.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox16.Text
            End If

            If ComboBox13.Text <> "" Then
                Dim cb13(1) As String
                cb13 = Split(ComboBox13.Text, ",")

                If cb13(0).Contains(JikaGenNameIni) Then
                    cb13(1) = cb13(1).Remove(cb13(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb13(0).Contains(HalfItemNameIni) Then
                    cb13(1) = cb13(1).Remove(cb13(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb13(0) + "#" + cb13(1) + "#" + TextBox17.Text + "#" + HaigoKind13.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox17.Text

            End If

            If ComboBox14.Text <> "" Then
                Dim cb14(1) As String
                cb14 = Split(ComboBox14.Text, ",")

                If cb14(0).Contains(JikaGenNameIni) Then
                    cb14(1) = cb14(1).Remove(cb14(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb14(0).Contains(HalfItemNameIni) Then
                    cb14(1) = cb14(1).Remove(cb14(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb14(0) + "#" + cb14(1) + "#" + TextBox18.Text + "#" + HaigoKind14.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox18.Text

            End If

            If ComboBox15.Text <> "" Then
                Dim cb15(1) As String
                cb15 = Split(ComboBox15.Text, ",")

                If cb15(0).Contains(JikaGenNameIni) Then
                    cb15(1) = cb15(1).Remove(cb15(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb15(0).Contains(HalfItemNameIni) Then
                    cb15(1) = cb15(1).Remove(cb15(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb15(0) + "#" + cb15(1) + "#" + TextBox19.Text + "#" + HaigoKind15.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox19.Text

            End If

            ' The five extra slots read ComboBox15_1 to ComboBox15_5 with amounts TextBox19_1 to
            ' TextBox19_5 and kinds HaigoKind16 to HaigoKind20, so the entries keep the on-screen
            ' order.
            If ComboBox15_1.Text <> "" Then
                Dim cb151(1) As String
                cb151 = Split(ComboBox15_1.Text, ",")

                If cb151(0).Contains(JikaGenNameIni) Then
                    cb151(1) = cb151(1).Remove(cb151(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb151(0).Contains(HalfItemNameIni) Then
                    cb151(1) = cb151(1).Remove(cb151(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" + cb151(0) + "#" + cb151(1) + "#" + TextBox19_1.Text + "#" + HaigoKind16.Text + "#" + "#" + "#" + "#" + "#"

                HaigoGoukei += TextBox19_1.Text

            End If

            If ComboBox15_2.Text <> "" Then
                Dim cb152(1) As String
                cb152 = Split(ComboBox15_2.Text, ",")

                If cb152(0).Contains(JikaGenNameIni) Then
                    cb152(1) = cb152(1).Remove(cb152(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb152(0).Contains(HalfItemNameIni) Then
                    cb152(1) = cb152(1).Remove(cb152(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If


                Haigo += "<>" + cb152(0) + "#" + cb152(1) + "#" + TextBox19_2.Text + "#" + HaigoKind17.Text + "#" + "#" + "#" + "#" + "#"

                HaigoGoukei += TextBox19_2.Text

            End If

            If ComboBox15_3.Text <> "" Then
                Dim cb153(1) As String
                cb153 = Split(ComboBox15_3.Text, ",")

                If cb153(0).Contains(JikaGenNameIni) Then
                    cb153(1) = cb153(1).Remove(cb153(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb153(0).Contains(HalfItemNameIni) Then
                    cb153(1) = cb153(1).Remove(cb153(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If


                Haigo += "<>" + cb153(0) + "#" + cb153(1) + "#" + TextBox19_3.Text + "#" + HaigoKind18.Text + "#" + "#" + "#" + "#" + "#"

                HaigoGoukei += TextBox19_3.Text

            End If

            If ComboBox15_4.Text <> "" Then
                Dim cb154(1) As String
                cb154 = Split(ComboBox15_4.Text, ",")

                If cb154(0).Contains(JikaGenNameIni) Then
                    cb154(1) = cb154(1).Remove(cb154(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb154(0).Contains(HalfItemNameIni) Then
                    cb154(1) = cb154(1).Remove(cb154(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If


                Haigo += "<>" + cb154(0) + "#" + cb154(1) + "#" + TextBox19_4.Text + "#" + HaigoKind19.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox19_4.Text

            End If

            If ComboBox15_5.Text <> "" Then
                Dim cb155(1) As String
                cb155 = Split(ComboBox15_5.Text, ",")

                If cb155(0).Contains(JikaGenNameIni) Then
                    cb155(1) = cb155(1).Remove(cb155(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If

                If cb155(0).Contains(HalfItemNameIni) Then
                    cb155(1) = cb155(1).Remove(cb155(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If


                Haigo += "<>" + cb155(0) + "#" + cb155(1) + "#" + TextBox19_5.Text + "#" + HaigoKind20.Text + "#" + "#" + "#" + "#" + "#"
                HaigoGoukei += TextBox19_5.Text

            End If

            ' Divides the material total by the piece count to give the per-item figure. For
            ' example, 500 across 20 pieces gives 25.
            If TextBox20.Text <> "" And TextBox20.Text <> "0" Then
                HaigoGoukeiPerItem = HaigoGoukei / TextBox20.Text
            End If

            ' The four multi-line description fields are flattened to one line because LineInput
            ' reads the file line by line, and a raw line break would split the record. CR LF
            ' pairs are replaced first, because replacing CR and LF separately first would turn
            ' one break into two <br> marks.
            TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCrLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCrLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCrLf, "<br>")

            TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")

            TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")

            ' At least one material line is required. Haigo is empty only when all twenty material
            ' combo boxes are blank.
            If Haigo = "" Then
                MsgBox("配合(生地)の材料がひとつも入力されていません。" & vbCrLf & vbCrLf & "配合(生地)の材料は、ひとつ以上入力されていないと、メニューの登録はできません。", , "お知らせ")
                Exit Sub
            End If

            If Haigo <> "" Then
                ' When slot 1 is blank but a later slot is filled, Haigo starts with <>. Removing
                ' those two characters turns <>entry2 into entry2, so no empty entry is read
                ' before the first real one.
                If Haigo.Substring(0, 2) = "<>" Then
                    Haigo = Haigo.Remove(0, 2)
                End If
            End If

        Catch ex As Exception

            ' Errors from splitting or trimming a combo box text land here, and nothing has been
            ' written yet.
            MsgBox(ex.Message)
            Exit Sub

        End Try

        Try

            ' PERORG gets the fixed text g, which the record stores right after the sale price.
            PERORG = "g"

        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub

        End Try

        Try

            Dim PhotoWidth As String
            Dim PhotoHeight As String
            Dim Ext As String
            PhotoWidth = ""
            PhotoHeight = ""
            Ext = ""
            ' Photo size and extension come from the first photo source that has a path.
            ' TextBox25's set (TextBox22, TextBox23, TextBox24) wins over TextBox54's set
            ' (TextBox51, TextBox52, TextBox53). With neither path, the three photo fields are
            ' written empty.
            If TextBox25.Text <> "" Then
                PhotoWidth = TextBox22.Text
                PhotoHeight = TextBox23.Text
                Ext = TextBox24.Text
            ElseIf TextBox54.Text <> "" Then
                PhotoWidth = TextBox51.Text
                PhotoHeight = TextBox52.Text
                Ext = TextBox53.Text
            End If

            Dim tax As Decimal
            Dim tax2 As String
            tax = 0.0
            tax2 = ""

            ' Only the exact texts 10% and 8% set a rate, and tax2 is that rate as text, such as
            ' 0.1. For any other text tax stays 0 and tax2 stays empty.
            If ComboBox16.Text = "10%" Then
                tax = 0.1
                tax2 = tax
            ElseIf ComboBox16.Text = "8%" Then
                tax = 0.08
                tax2 = tax
            End If
            Dim uriage As Decimal
            Dim urioff As Decimal
            Dim uriager As String
            uriage = 0.0
            urioff = 0.0
            uriager = ""

            ' uriager holds the price on the other tax basis. When Config1 is 税抜き or empty, the
            ' entry is treated as before tax and the tax is added, so 1000 at 10% gives 1100. When
            ' Config1 is 税込み, the tax is taken out, so 1080 at 8% gives 1000. Any other Config1
            ' value leaves uriage at 0.
            If TextBox26.Text <> "" Then
                If Config1 = "税抜き" Or Config1 = "" Then
                    uriage = TextBox26.Text + TextBox26.Text * tax
                ElseIf Config1 = "税込み" Then
                    uriage = TextBox26.Text / (tax + 1)
                End If
                ' Rounds to two decimals with halves going away from zero. For example, 500
                ' entered tax-inclusive at 8% gives 462.962…, stored as 462.96, and 0.125 would
                ' become 0.13. The two Parse calls pass the value through text and back, and
                ' uriager keeps its text form.
                urioff = Math.Round(uriage, 2, MidpointRounding.AwayFromZero)
                urioff = Double.Parse(urioff)
                urioff = Decimal.Parse(urioff)
                uriager = urioff
            Else
                uriager = ""
            End If
            Dim memo As String
            memo = ""

            ' The six multi-line memo boxes get the same CR LF, then CR, then LF replacement as
            ' the description fields, for the same one-record-per-line reason.
            TextBox59.Text = Replace(TextBox59.Text, vbCrLf, "<br>")
            TextBox60.Text = Replace(TextBox60.Text, vbCrLf, "<br>")
            TextBox61.Text = Replace(TextBox61.Text, vbCrLf, "<br>")
            TextBox62.Text = Replace(TextBox62.Text, vbCrLf, "<br>")
            TextBox63.Text = Replace(TextBox63.Text, vbCrLf, "<br>")
            TextBox64.Text = Replace(TextBox64.Text, vbCrLf, "<br>")

            TextBox59.Text = Replace(TextBox59.Text, vbCr, "<br>")
            TextBox60.Text = Replace(TextBox60.Text, vbCr, "<br>")
            TextBox61.Text = Replace(TextBox61.Text, vbCr, "<br>")
            TextBox62.Text = Replace(TextBox62.Text, vbCr, "<br>")
            TextBox63.Text = Replace(TextBox63.Text, vbCr, "<br>")
            TextBox64.Text = Replace(TextBox64.Text, vbCr, "<br>")

            TextBox59.Text = Replace(TextBox59.Text, vbLf, "<br>")
            TextBox60.Text = Replace(TextBox60.Text, vbLf, "<br>")
            TextBox61.Text = Replace(TextBox61.Text, vbLf, "<br>")
            TextBox62.Text = Replace(TextBox62.Text, vbLf, "<br>")
            TextBox63.Text = Replace(TextBox63.Text, vbLf, "<br>")
            TextBox64.Text = Replace(TextBox64.Text, vbLf, "<br>")

            ' memo joins seven text boxes, TextBox58 and then TextBox59 to TextBox64, each
            ' followed by <>. It therefore ends with a trailing <> and keeps seven slots even when
            ' the boxes are blank.
            memo = TextBox58.Text & "<>" & TextBox59.Text & "<>" & TextBox60.Text & "<>" & TextBox61.Text & "<>" & TextBox62.Text & "<>" & TextBox63.Text & "<>" & TextBox64.Text & "<>"

            ' Append mode adds the record at the end of File2 and creates the file when it is
            ' missing. File number 2 stays open until the Finally below runs FileClose(2) on both
            ' success and failure.
            FileOpen(2, File2, OpenMode.Append)
            ' The record is one comma-separated line of 28 fields, and the order matters to
            ' whatever reads File2. Field 0 is ID2, and the next-ID scan above reads it as an
            ' Integer, so ID2 must stay first. Then come the name, TextBox2, TextBox3, TextBox4,
            ' Haigo, the per-item amount, PhotoWidth, PhotoHeight, Ext, the total, the price,
            ' PERORG, the category, TextBox55, TextBox56, the piece count, the yield ratio, uriager,
            ' tax2 and memo. Six empty fields and the closing text field follow.
            PrintLine(2, ID2 & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text _
                      & "," & Haigo & "," & HaigoGoukeiPerItem & "," & PhotoWidth & "," & PhotoHeight & "," & Ext _
                      & "," & HaigoGoukei & "," & TextBox26.Text & "," & PERORG & "," & ComboBox29.Text _
                      & "," & TextBox55.Text & "," & TextBox56.Text & "," & TextBox20.Text & "," & TextBox27.Text & "," & uriager & "," & tax2 & "," & memo & "," & "," & "," & "," & "," & "," & ",削除厳禁")


            ' After the write, the <br> marks are turned back into CR LF so the multi-line boxes
            ' show their line breaks again on the form.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
            TextBox55.Text = Replace(TextBox55.Text, "<br>", vbCrLf)
            TextBox56.Text = Replace(TextBox56.Text, "<br>", vbCrLf)

            TextBox59.Text = Replace(TextBox59.Text, "<br>", vbCrLf)
            TextBox60.Text = Replace(TextBox60.Text, "<br>", vbCrLf)
            TextBox61.Text = Replace(TextBox61.Text, "<br>", vbCrLf)
            TextBox62.Text = Replace(TextBox62.Text, "<br>", vbCrLf)
            TextBox63.Text = Replace(TextBox63.Text, "<br>", vbCrLf)
            TextBox64.Text = Replace(TextBox64.Text, "<br>", vbCrLf)

            ' The photo is saved under Dir\ItemsImage as ID2 followed by the extension text; ID 42
            ' with .jpg in TextBox24 gives 42.jpg. A file already at that name goes to the recycle
            ' bin first, because CopyFile does not overwrite by default. The record is already
            ' appended, so a copy failure reports the error while the new line stays in File2.
            If TextBox25.Text <> "" Then
                If My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & ID2 & TextBox24.Text) = True Then
                    My.Computer.FileSystem.DeleteFile(Dir & "\ItemsImage\" & ID2 & TextBox24.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                End If

                My.Computer.FileSystem.CopyFile(TextBox25.Text, Dir & "\ItemsImage\" & ID2 & TextBox24.Text)

            ElseIf TextBox54.Text <> "" Then

                If My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & ID2 & TextBox53.Text) = True Then
                    My.Computer.FileSystem.DeleteFile(Dir & "\ItemsImage\" & ID2 & TextBox53.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                End If

                ' The TextBox54 source is copied only if it exists, so a missing file is skipped
                ' here. On the TextBox25 path, CopyFile throws instead.
                If My.Computer.FileSystem.FileExists(TextBox54.Text) = True Then
                    My.Computer.FileSystem.CopyFile(TextBox54.Text, Dir & "\ItemsImage\" & ID2 & TextBox53.Text)
                End If
            End If

            ' Success is reported before the list refresh. The refresh runs in its own Try, so a
            ' refresh error does not hide the completed registration.
            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")

        Catch ex As Exception

            ' Failures in the price computation, the write or the photo copy land here. The
            ' Finally then runs FileClose(2) before the handler exits.
            MsgBox(ex.Message)
            Exit Sub

        Finally

            'ファイルを閉じる
            FileClose(2)

        End Try

        ' Refresh stage: rebuilds Form1's lists through Item_Load and selects the new item.
        Try
            Dim JidaishoString As String
            ' The selection key is the ID, a comma and the escaped name, for example 42,Sample.
            ' Setting SelectedItem matches a list entry only when that entry's text is exactly
            ' this string.
            JidaishoString = ID2 & "," & TextBox1.Text
            Form1.ListBox3.Items.Clear()
            Form1.ListBox5.Items.Clear()
            Item_Load()
            Form1.ListBox1.SelectedItem = JidaishoString

        Catch ex As Exception
            ' A refresh error is only shown; by this point the record and the photo are already
            ' saved.
            MsgBox(ex.Message)
        End Try


    End Sub

End Class
