' Registers a new menu entry from the form. One click handler checks every input, works out the
' next numeric ID from the menu file File2, turns the entry into one comma-separated line appended
' to that file, optionally copies an image, and then refreshes the lists on Form1. The handler
' runs as a series of Try blocks in a fixed order. A rejected input, a declined confirmation or an
' error ends the click before later blocks run. Several values are shared with code outside this
' handler: Config1 chooses whether entered prices include tax; File, File2 and Dir name the data
' files and folder; ID2, Haigo, HaigoGoukei, HaigoGoukeiPerItem and PERORG are assigned here and
' written into the record. Text boxes are rewritten in place so that the record's separators
' (comma, '<>' and '#') and line breaks cannot appear inside stored text.
Partial Public Class Form3
    Inherits Form

    ''' <summary>
    ''' Click handler that performs the whole registration. Every validation runs before the first
    ''' file operation, and each check stops at the first problem it finds, so a rejected input
    ''' never writes a record. The character substitutions below edit the text boxes themselves, so
    ''' their changes stay visible even when a later check rejects the input.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' First block: input checks and text normalisation only; nothing in this block reads or
        ' writes files.
        Try

            ' The price-basis label is refreshed from Config1 on every click, before any
            ' validation, so it shows the current setting even when the click is rejected. Any
            ' value other than 税抜き, an empty one included, shows the tax-included label, whereas
            ' the price calculation further down treats an empty Config1 as tax-excluded.
            If Config1 = "税抜き" Then
                Label11.Text = "(税抜き)"
            Else
                Label11.Text = "(税込み)"
            End If

            ' Name and category are the two mandatory text fields; each check shows a notice and
            ' ends the click before anything is saved.
            If TextBox1.Text = "" Then
                MsgBox("メニューの名前は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            If ComboBox29.Text = "" Then
                MsgBox("メニューの分類は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If
            ' VB evaluates And before Or, so this reads (price filled and rate empty) or (price
            ' empty and rate filled): the two must be both filled or both empty. For example, a
            ' price of 500 with no rate is rejected, while leaving both empty passes and registers
            ' no price. The same pattern is used for the material and quantity pairs below.
            If TextBox25.Text <> "" And ComboBox16.Text = "" Or TextBox25.Text = "" And ComboBox16.Text <> "" Then
                MsgBox("販売価格と税率はペアで入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            ' The record is one comma-separated line, the blend list inside it uses '<>' between
            ' entries and '#' between sub-fields, and the description also uses '<>'. ASCII
            ' commas, '<>' and '#' typed into free-text fields are therefore swapped for
            ' full-width look-alikes. For example, 'salt, pepper' becomes 'salt， pepper'. The
            ' boxes themselves are overwritten, so the user sees the substituted characters
            ' afterwards.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            TextBox50.Text = Replace(TextBox50.Text, ",", "，")
            TextBox51.Text = Replace(TextBox51.Text, ",", "，")
            TextBox53.Text = Replace(TextBox53.Text, ",", "，")
            TextBox54.Text = Replace(TextBox54.Text, ",", "，")
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")
            TextBox57.Text = Replace(TextBox57.Text, ",", "，")
            TextBox58.Text = Replace(TextBox58.Text, ",", "，")
            TextBox59.Text = Replace(TextBox59.Text, ",", "，")

            ' Only the two-character sequence '<>' is replaced; a lone '<' or '>' is kept, because
            ' only the pair acts as a separator.
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox50.Text = Replace(TextBox50.Text, "<>", "＜＞")
            TextBox51.Text = Replace(TextBox51.Text, "<>", "＜＞")
            TextBox53.Text = Replace(TextBox53.Text, "<>", "＜＞")
            TextBox54.Text = Replace(TextBox54.Text, "<>", "＜＞")
            TextBox55.Text = Replace(TextBox55.Text, "<>", "＜＞")
            TextBox56.Text = Replace(TextBox56.Text, "<>", "＜＞")
            TextBox57.Text = Replace(TextBox57.Text, "<>", "＜＞")
            TextBox58.Text = Replace(TextBox58.Text, "<>", "＜＞")
            TextBox59.Text = Replace(TextBox59.Text, "<>", "＜＞")

            ' '#' separates the sub-fields of each blend entry built below, so it must not survive
            ' in any text that can reach the record.
            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")
            TextBox50.Text = Replace(TextBox50.Text, "#", "＃")
            TextBox51.Text = Replace(TextBox51.Text, "#", "＃")
            TextBox53.Text = Replace(TextBox53.Text, "#", "＃")
            TextBox54.Text = Replace(TextBox54.Text, "#", "＃")
            TextBox55.Text = Replace(TextBox55.Text, "#", "＃")
            TextBox56.Text = Replace(TextBox56.Text, "#", "＃")
            TextBox57.Text = Replace(TextBox57.Text, "#", "＃")
            TextBox58.Text = Replace(TextBox58.Text, "#", "＃")
            TextBox59.Text = Replace(TextBox59.Text, "#", "＃")

            ' The blend-kind boxes are copied into the '#'-separated blend entries, so they get
            ' the same three substitutions as the free-text fields: commas first, then '<>', then
            ' '#'.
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

            ' Su gathers every numeric box into one string so that a single pass can reject any
            ' character that is not a digit. These are the twenty quantities, the finished weight
            ' ratio (TextBox20), the price (TextBox25) and the count (TextBox26).
            Dim Su As String = ""

            Su += TextBox5.Text
            Su += TextBox6.Text
            Su += TextBox7.Text
            Su += TextBox8.Text
            Su += TextBox9.Text
            Su += TextBox10.Text
            Su += TextBox11.Text
            Su += TextBox12.Text
            Su += TextBox13.Text
            Su += TextBox14.Text
            Su += TextBox15.Text
            Su += TextBox16.Text
            Su += TextBox17.Text
            Su += TextBox18.Text
            Su += TextBox19.Text
            Su += TextBox19_1.Text
            Su += TextBox19_2.Text
            Su += TextBox19_3.Text
            Su += TextBox19_4.Text
            Su += TextBox19_5.Text
            Su += TextBox20.Text
            Su += TextBox25.Text
            Su += TextBox26.Text

            ' Both the ASCII and the full-width decimal point are removed before the digit scan,
            ' so decimals pass while signs, spaces and exponents do not. For example, '12.5' and
            ' '3' concatenate to '12.53', become '1253' and pass; '-2' fails on the '-'. Because
            ' points are simply deleted, a string such as '1..5' also passes here and is left to
            ' the per-box IsNumeric checks below.
            Su = Replace(Su, ".", "")
            Su = Replace(Su, "．", "")
            ' When every numeric box is empty the scan is skipped; the required-field check below
            ' then catches the missing count and ratio.
            If Su <> "" Then
                Dim c() As Char

                c = Su.ToCharArray

                Dim i As Integer

                ' The scan stops at the first non-digit character. A minus sign is not a digit, so
                ' this pass is what rules out negative values; the later checks on the quantities
                ' do not test their sign.
                For i = 0 To c.Length - 1
                    If Char.IsDigit(c(i)) = False Then
                        Dim result As DialogResult = MessageBox.Show("配合量などには0以上の数字以外は入力できません。",
                                                               "お知らせ",
                                                               MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next
            End If

            ' Each filled box must also parse as a number as a whole. This catches digit-and-point
            ' strings that the character scan accepted, such as '1..5'. An empty box is allowed
            ' here and is left to the pairing and required checks. The notice quotes the offending
            ' text.
            If TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox5.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox6.Text <> "" And IsNumeric(TextBox6.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox6.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox7.Text <> "" And IsNumeric(TextBox7.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox7.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox8.Text <> "" And IsNumeric(TextBox8.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox8.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox9.Text <> "" And IsNumeric(TextBox9.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox9.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox10.Text <> "" And IsNumeric(TextBox10.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox10.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox11.Text <> "" And IsNumeric(TextBox11.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox11.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox12.Text <> "" And IsNumeric(TextBox12.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox12.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox13.Text <> "" And IsNumeric(TextBox13.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox13.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox14.Text <> "" And IsNumeric(TextBox14.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox14.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox15.Text <> "" And IsNumeric(TextBox15.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox15.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox16.Text <> "" And IsNumeric(TextBox16.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox16.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox17.Text <> "" And IsNumeric(TextBox17.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox17.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox18.Text <> "" And IsNumeric(TextBox18.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox18.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19.Text <> "" And IsNumeric(TextBox19.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox19.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Blend slots 16 to 20 use the quantity boxes TextBox19_1 to TextBox19_5, paired with
            ' ComboBox15_1 to ComboBox15_5 and with HaigoKind16 to HaigoKind20.
            If TextBox19_1.Text <> "" And IsNumeric(TextBox19_1.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox19_1.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_2.Text <> "" And IsNumeric(TextBox19_2.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox19_2.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_3.Text <> "" And IsNumeric(TextBox19_3.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox19_3.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_4.Text <> "" And IsNumeric(TextBox19_4.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox19_4.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19_5.Text <> "" And IsNumeric(TextBox19_5.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox19_5.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox20.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Price and count get the same whole-value check before their ranges are tested below,
            ' so the CDbl calls there cannot fail on text.
            If TextBox25.Text <> "" And IsNumeric(TextBox25.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox25.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox26.Text <> "" And IsNumeric(TextBox26.Text) = False Then
                Dim result As DialogResult = MessageBox.Show(TextBox26.Text & "は、数字ではありません。",
                                                       "お知らせ",
                                                       MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Count (TextBox26) and finished weight ratio (TextBox20) are mandatory, even though
            ' the numeric checks above let them be empty.
            If TextBox20.Text = "" Or TextBox26.Text = "" Then
                Dim result As DialogResult = MessageBox.Show("個数、仕上り重量比は、必ず入力してください。",
                                                   "お知らせ",
                                                   MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The ratio must lie in 1 to 100 inclusive: 1 and 100 pass, while 0.5 and 100.5 are
            ' rejected.
            If CDbl(TextBox20.Text) > 100 Or CDbl(TextBox20.Text) < 1 Then
                Dim result As DialogResult = MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。",
                                                   "お知らせ",
                                                   MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Only an exact zero is rejected here; negatives were already excluded by the digit
            ' scan. The count later divides the blend total, so this check keeps that division
            ' from being a division by zero.
            If CDbl(TextBox26.Text) = 0 Then
                Dim result As DialogResult = MessageBox.Show("個数は、1以上の数字でなくてはなりません。",
                                                   "お知らせ",
                                                   MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The price is optional. When present it must not be zero, using the same exact-zero
            ' test as the count.
            If TextBox25.Text <> "" Then
                If CDbl(TextBox25.Text) = 0 Then
                    Dim result As DialogResult = MessageBox.Show("販売価格は、1以上の数字でなくてはなりません。",
                                                   "お知らせ",
                                                   MessageBoxButtons.OK)
                    Exit Sub
                End If
            End If

            ' Each material selector must be paired with its quantity box, both filled or both
            ' empty: ComboBox1 with TextBox5, and so on through ComboBox15 with TextBox19. The
            ' condition uses the same And-before-Or reading as the price check. Gaps are allowed,
            ' for example slot 1 empty while slot 2 is filled; the blend builder handles this by
            ' stripping a leading separator.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox2.Text <> "" And TextBox6.Text = "" Or ComboBox2.Text = "" And TextBox6.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text <> "" And TextBox7.Text = "" Or ComboBox3.Text = "" And TextBox7.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text <> "" And TextBox8.Text = "" Or ComboBox4.Text = "" And TextBox8.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text <> "" And TextBox9.Text = "" Or ComboBox5.Text = "" And TextBox9.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text <> "" And TextBox10.Text = "" Or ComboBox6.Text = "" And TextBox10.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text <> "" And TextBox11.Text = "" Or ComboBox7.Text = "" And TextBox11.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text <> "" And TextBox12.Text = "" Or ComboBox8.Text = "" And TextBox12.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text <> "" And TextBox13.Text = "" Or ComboBox9.Text = "" And TextBox13.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text <> "" And TextBox14.Text = "" Or ComboBox10.Text = "" And TextBox14.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text <> "" And TextBox15.Text = "" Or ComboBox11.Text = "" And TextBox15.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text <> "" And TextBox16.Text = "" Or ComboBox12.Text = "" And TextBox16.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text <> "" And TextBox17.Text = "" Or ComboBox13.Text = "" And TextBox17.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text <> "" And TextBox18.Text = "" Or ComboBox14.Text = "" And TextBox18.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text <> "" And TextBox19.Text = "" Or ComboBox15.Text = "" And TextBox19.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_1.Text <> "" And TextBox19_1.Text = "" Or ComboBox15_1.Text = "" And TextBox19_1.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_2.Text <> "" And TextBox19_2.Text = "" Or ComboBox15_2.Text = "" And TextBox19_2.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_3.Text <> "" And TextBox19_3.Text = "" Or ComboBox15_3.Text = "" And TextBox19_3.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_4.Text <> "" And TextBox19_4.Text = "" Or ComboBox15_4.Text = "" And TextBox19_4.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_5.Text <> "" And TextBox19_5.Text = "" Or ComboBox15_5.Text = "" And TextBox19_5.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("材料とその配合量は必ずペアで入力してください",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If

            ' A blend kind may only be given for a slot whose material is chosen. Only the
            ' selector is tested, but the pairing checks above already guarantee that a chosen
            ' material also has a quantity, as the message states. HaigoKind16 to HaigoKind20
            ' belong to ComboBox15_1 to ComboBox15_5.
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox2.Text = "" And HaigoKind2.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox3.Text = "" And HaigoKind3.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox4.Text = "" And HaigoKind4.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox5.Text = "" And HaigoKind5.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox6.Text = "" And HaigoKind6.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox7.Text = "" And HaigoKind7.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox8.Text = "" And HaigoKind8.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox9.Text = "" And HaigoKind9.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox10.Text = "" And HaigoKind10.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox11.Text = "" And HaigoKind11.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox12.Text = "" And HaigoKind12.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox13.Text = "" And HaigoKind13.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox14.Text = "" And HaigoKind14.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15.Text = "" And HaigoKind15.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_1.Text = "" And HaigoKind16.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_2.Text = "" And HaigoKind17.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_3.Text = "" And HaigoKind18.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_4.Text = "" And HaigoKind19.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox15_5.Text = "" And HaigoKind20.Text <> "" Then
                Dim result As DialogResult = MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません",
                                                    "お知らせ",
                                                    MessageBoxButtons.OK)
                Exit Sub
            End If

            ' An empty reading field is allowed but needs confirmation, because the message warns
            ' that the product list will not be in syllabary order without the katakana reading.
            ' Answering No ends the click without a further message; Yes continues to
            ' registration.
            If TextBox2.Text = "" Then
                If MsgBox(
           "「セイヒンメイ」を全角カタカナで入力しないと、製品リストが五十音順に表示されんません。" &
           "このまま登録しますか。" & vbLf & vbLf &
           "「セイヒンメイ」は、製品を登録した後にも追加できます。",
           MsgBoxStyle.YesNo, "お知らせ") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            If TextBox5.Text <> "" Then
                Dim Suryou1 As Double
                Suryou1 = CDbl(TextBox5.Text)

            End If
            If TextBox6.Text <> "" Then
                Dim Suryou2 As Double
                Suryou2 = CDbl(TextBox6.Text)

            End If
            If TextBox7.Text <> "" Then
                Dim Suryou3 As Double
                Suryou3 = CDbl(TextBox7.Text)

            End If
            If TextBox8.Text <> "" Then
                Dim Suryou4 As Double
                Suryou4 = CDbl(TextBox8.Text)

            End If
            If TextBox9.Text <> "" Then
                Dim Suryou5 As Double
                Suryou5 = CDbl(TextBox9.Text)

            End If
            If TextBox10.Text <> "" Then
                Dim Suryou6 As Double
                Suryou6 = CDbl(TextBox10.Text)

            End If
            If TextBox11.Text <> "" Then
                Dim Suryou7 As Double
                Suryou7 = CDbl(TextBox11.Text)

            End If
            If TextBox12.Text <> "" Then
                Dim Suryou8 As Double
                Suryou8 = CDbl(TextBox12.Text)

            End If
            If TextBox13.Text <> "" Then
                Dim Suryou9 As Double
                Suryou9 = CDbl(TextBox13.Text)

            End If
            If TextBox14.Text <> "" Then
                Dim Suryou10 As Double
                Suryou10 = CDbl(TextBox14.Text)

            End If
            If TextBox15.Text <> "" Then
                Dim Suryou11 As Double
                Suryou11 = CDbl(TextBox15.Text)

            End If
            If TextBox16.Text <> "" Then
                Dim Suryou12 As Double
                Suryou12 = CDbl(TextBox16.Text)

            End If
            If TextBox17.Text <> "" Then
                Dim Suryou13 As Double
                Suryou13 = CDbl(TextBox17.Text)

            End If
            If TextBox18.Text <> "" Then
                Dim Suryou14 As Double
                Suryou14 = CDbl(TextBox18.Text)

            End If
            If TextBox19.Text <> "" Then
                Dim Suryou15 As Double
                Suryou15 = CDbl(TextBox19.Text)

            End If
            If TextBox19_1.Text <> "" Then
                Dim Suryou15_1 As Double
                Suryou15_1 = CDbl(TextBox19_1.Text)

            End If
            If TextBox19_2.Text <> "" Then
                Dim Suryou15_2 As Double
                Suryou15_2 = CDbl(TextBox19_2.Text)

            End If
            If TextBox19_3.Text <> "" Then
                Dim Suryou15_3 As Double
                Suryou15_3 = CDbl(TextBox19_3.Text)

            End If
            If TextBox19_4.Text <> "" Then
                Dim Suryou15_4 As Double
                Suryou15_4 = CDbl(TextBox19_4.Text)

            End If
            If TextBox19_5.Text <> "" Then
                Dim Suryou15_5 As Double
                Suryou15_5 = CDbl(TextBox19_5.Text)

            End If

            If TextBox25.Text <> "" Then
                Dim Suryou20 As Double
                Suryou20 = CDbl(TextBox25.Text)

            End If

        Catch ex As Exception

            ' Any exception during validation, such as a conversion error, is shown with its raw
            ' message, and the click ends before any file is touched.
            MsgBox(ex.Message)
            Exit Sub

        End Try


        ' Second block: checks the data files and works out the ID for the new entry before
        ' anything is built.
        Try

            ' The raw-material data file must already exist before a menu can be registered; only
            ' its existence is checked here.
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox("原材料データファイルが未登録です", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            ' Dir is created when missing, because the image copy at the end writes under
            ' Dir\ItemsImage.
            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If

            ' The next menu ID is the first field of the last line of File2 plus one, so numbering
            ' follows append order rather than the largest ID in the file. For example, if the
            ' last line starts with '42', ID2 becomes 43. A missing or empty file starts numbering
            ' at 1.
            If My.Computer.FileSystem.FileExists(File2) Then

                Try
                    FileOpen(1, File2, OpenMode.Input)

                    If EOF(1) = True Then
                        ID2 = 1
                    Else
                        ' Every line is read, and ID2 is overwritten each time, so only the last
                        ' line decides the result. If a first field is not an integer, as in a
                        ' blank line, the conversion fails; the catch shows the error and ends the
                        ' click without writing.
                        Do Until EOF(1)
                            StrBuff2 = LineInput(1)
                            Dim IDN As Integer
                            IDN = Split(StrBuff2, ",")(0)
                            ID2 = IDN + 1
                        Loop
                    End If

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    ' Finally releases file number 1 on every path out of this block, including
                    ' the Exit Sub in the Catch.
                    FileClose(1)
                End Try
            Else
                ID2 = 1
            End If

            ' Capacity limit: when Len(ID2) equals 5, the click ends with a notice before anything
            ' is built or written.
            If Len(ID2) = 5 Then
                MsgBox("メニュー登録の容量を超えました", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        End Try

        ' Third block: builds the blend list and its totals from the material slots, in slot
        ' order.
        Try
            ' Haigo and HaigoGoukei are shared fields, so they are reset before each build;
            ' without this, a second registration would append to the previous blend and total.
            Haigo = ""

            HaigoGoukei = 0

            ' Each chosen slot adds one entry. The selector text is split on commas; elements 0
            ' and 1 are stored and any further elements are dropped. A selector without a comma
            ' has no element 1, which raises an error that the catch reports. The entry joins
            ' element 0, element 1, the quantity and the blend kind with '#', then adds five more
            ' '#'. This gives nine '#'-separated fields, the last five empty, e.g.
            ' 'A#B#100#X#####'.
            If ComboBox1.Text <> "" Then
                Dim S1 As String() = Split(ComboBox1.Text, ",")
                ' When element 0 contains JikaGenNameIni, the last JikaAddWord.Length characters
                ' of element 1 are cut off, whatever they are. The rule this code depends on is
                ' that such entries end with that word; a shorter element 1 raises an error. The
                ' HalfItem test works the same way, and an element 0 matching both markers has
                ' both suffixes removed in turn.
                If S1(0).Contains(JikaGenNameIni) Then
                    S1(1) = S1(1).Remove(S1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S1(0).Contains(HalfItemNameIni) Then
                    S1(1) = S1(1).Remove(S1(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += S1(0) & "#" & S1(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"
                ' The quantity text is added to the running total HaigoGoukei; the earlier checks
                ' guarantee it is numeric.
                HaigoGoukei += TextBox5.Text
            End If

            If ComboBox2.Text <> "" Then
                Dim S2 As String() = Split(ComboBox2.Text, ",")
                If S2(0).Contains(JikaGenNameIni) Then
                    S2(1) = S2(1).Remove(S2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S2(0).Contains(HalfItemNameIni) Then
                    S2(1) = S2(1).Remove(S2(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                ' From the second slot on, each entry is prefixed with '<>', so the list reads
                ' 'entry1<>entry2<>…'. If slot 1 is empty, the list begins with '<>', which is
                ' removed after all slots are processed.
                Haigo += "<>" & S2(0) & "#" & S2(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox6.Text
            End If

            If ComboBox3.Text <> "" Then
                Dim S3 As String() = Split(ComboBox3.Text, ",")
                If S3(0).Contains(JikaGenNameIni) Then
                    S3(1) = S3(1).Remove(S3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S3(0).Contains(HalfItemNameIni) Then
                    S3(1) = S3(1).Remove(S3(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S3(0) & "#" & S3(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox7.Text
            End If

            If ComboBox4.Text <> "" Then
                Dim S4 As String() = Split(ComboBox4.Text, ",")
                If S4(0).Contains(JikaGenNameIni) Then
                    S4(1) = S4(1).Remove(S4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S4(0).Contains(HalfItemNameIni) Then
                    S4(1) = S4(1).Remove(S4(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S4(0) & "#" & S4(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox8.Text
            End If

            If ComboBox5.Text <> "" Then
                Dim S5 As String() = Split(ComboBox5.Text, ",")
                If S5(0).Contains(JikaGenNameIni) Then
                    S5(1) = S5(1).Remove(S5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S5(0).Contains(HalfItemNameIni) Then
                    S5(1) = S5(1).Remove(S5(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S5(0) & "#" & S5(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox9.Text
            End If

            If ComboBox6.Text <> "" Then
                Dim S6 As String() = Split(ComboBox6.Text, ",")
                If S6(0).Contains(JikaGenNameIni) Then
                    S6(1) = S6(1).Remove(S6(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S6(0).Contains(HalfItemNameIni) Then
                    S6(1) = S6(1).Remove(S6(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S6(0) & "#" & S6(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox10.Text
            End If

            If ComboBox7.Text <> "" Then
                Dim S7 As String() = Split(ComboBox7.Text, ",")
                If S7(0).Contains(JikaGenNameIni) Then
                    S7(1) = S7(1).Remove(S7(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S7(0).Contains(HalfItemNameIni) Then
                    S7(1) = S7(1).Remove(S7(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S7(0) & "#" & S7(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox11.Text
            End If

            If ComboBox8.Text <> "" Then
                Dim S8 As String() = Split(ComboBox8.Text, ",")
                If S8(0).Contains(JikaGenNameIni) Then
                    S8(1) = S8(1).Remove(S8(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S8(0).Contains(HalfItemNameIni) Then
                    S8(1) = S8(1).Remove(S8(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S8(0) & "#" & S8(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox12.Text
            End If

            If ComboBox9.Text <> "" Then
                Dim S9 As String() = Split(ComboBox9.Text, ",")
                If S9(0).Contains(JikaGenNameIni) Then
                    S9(1) = S9(1).Remove(S9(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S9(0).Contains(HalfItemNameIni) Then
                    S9(1) = S9(1).Remove(S9(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S9(0) & "#" & S9(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox13.Text
            End If

            If ComboBox10.Text <> "" Then
                Dim S10 As String() = Split(ComboBox10.Text, ",")
                If S10(0).Contains(JikaGenNameIni) Then
                    S10(1) = S10(1).Remove(S10(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S10(0).Contains(HalfItemNameIni) Then
                    S10(1) = S10(1).Remove(S10(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S10(0) & "#" & S10(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox14.Text
            End If

            If ComboBox11.Text <> "" Then
                Dim S11 As String() = Split(ComboBox11.Text, ",")
                If S11(0).Contains(JikaGenNameIni) Then
                    S11(1) = S11(1).Remove(S11(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S11(0).Contains(HalfItemNameIni) Then
                    S11(1) = S11(1).Remove(S11(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S11(0) & "#" & S11(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox15.Text
            End If

            If ComboBox12.Text <> "" Then
                Dim S12 As String() = Split(ComboBox12.Text, ",")
                If S12(0).Contains(JikaGenNameIni) Then
                    S12(1) = S12(1).Remove(S12(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S12(0).Contains(HalfItemNameIni) Then
                    S12(1) = S12(1).Remove(S12(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S12(0) & "#" & S12(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox16.Text
            End If

            If ComboBox13.Text <> "" Then
                Dim S13 As String() = Split(ComboBox13.Text, ",")
                If S13(0).Contains(JikaGenNameIni) Then
                    S13(1) = S13(1).Remove(S13(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S13(0).Contains(HalfItemNameIni) Then
                    S13(1) = S13(1).Remove(S13(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S13(0) & "#" & S13(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox17.Text
            End If

            If ComboBox14.Text <> "" Then
                Dim S14 As String() = Split(ComboBox14.Text, ",")
                If S14(0).Contains(JikaGenNameIni) Then
                    S14(1) = S14(1).Remove(S14(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S14(0).Contains(HalfItemNameIni) Then
                    S14(1) = S14(1).Remove(S14(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S14(0) & "#" & S14(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox18.Text
            End If

            If ComboBox15.Text <> "" Then
                Dim S15 As String() = Split(ComboBox15.Text, ",")
                If S15(0).Contains(JikaGenNameIni) Then
                    S15(1) = S15(1).Remove(S15(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S15(0).Contains(HalfItemNameIni) Then
                    S15(1) = S15(1).Remove(S15(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If

                Haigo += "<>" & S15(0) & "#" & S15(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox19.Text
            End If
            ' The five extra slots follow the same pattern with their own selector, quantity and
            ' kind boxes, so the blend list holds at most twenty entries.
            If ComboBox15_1.Text <> "" Then
                Dim S15_1 As String() = Split(ComboBox15_1.Text, ",")
                If S15_1(0).Contains(JikaGenNameIni) Then
                    S15_1(1) = S15_1(1).Remove(S15_1(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S15_1(0).Contains(HalfItemNameIni) Then
                    S15_1(1) = S15_1(1).Remove(S15_1(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S15_1(0) & "#" & S15_1(1) & "#" & TextBox19_1.Text & "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox19_1.Text
            End If
            If ComboBox15_2.Text <> "" Then
                Dim S15_2 As String() = Split(ComboBox15_2.Text, ",")
                If S15_2(0).Contains(JikaGenNameIni) Then
                    S15_2(1) = S15_2(1).Remove(S15_2(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S15_2(0).Contains(HalfItemNameIni) Then
                    S15_2(1) = S15_2(1).Remove(S15_2(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S15_2(0) & "#" & S15_2(1) & "#" & TextBox19_2.Text & "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox19_2.Text
            End If
            If ComboBox15_3.Text <> "" Then
                Dim S15_3 As String() = Split(ComboBox15_3.Text, ",")
                If S15_3(0).Contains(JikaGenNameIni) Then
                    S15_3(1) = S15_3(1).Remove(S15_3(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S15_3(0).Contains(HalfItemNameIni) Then
                    S15_3(1) = S15_3(1).Remove(S15_3(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S15_3(0) & "#" & S15_3(1) & "#" & TextBox19_3.Text & "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox19_3.Text
            End If
            If ComboBox15_4.Text <> "" Then
                Dim S15_4 As String() = Split(ComboBox15_4.Text, ",")
                If S15_4(0).Contains(JikaGenNameIni) Then
                    S15_4(1) = S15_4(1).Remove(S15_4(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S15_4(0).Contains(HalfItemNameIni) Then
                    S15_4(1) = S15_4(1).Remove(S15_4(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S15_4(0) & "#" & S15_4(1) & "#" & TextBox19_4.Text & "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox19_4.Text
            End If
            If ComboBox15_5.Text <> "" Then
                Dim S15_5 As String() = Split(ComboBox15_5.Text, ",")
                If S15_5(0).Contains(JikaGenNameIni) Then
                    S15_5(1) = S15_5(1).Remove(S15_5(1).Length - JikaAddWord.Length, JikaAddWord.Length)
                End If
                If S15_5(0).Contains(HalfItemNameIni) Then
                    S15_5(1) = S15_5(1).Remove(S15_5(1).Length - HalfItemAddWord.Length, HalfItemAddWord.Length)
                End If
                Haigo += "<>" & S15_5(0) & "#" & S15_5(1) & "#" & TextBox19_5.Text & "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei += TextBox19_5.Text
            End If

            ' The per-item total is the blend total divided by the count. For example, quantities
            ' 100, 50 and 30 total 180, and a count of 4 gives 45. Validation already requires a
            ' non-empty, nonzero count, so this guard always passes at this point.
            If TextBox26.Text <> "" And TextBox26.Text <> "0" Then

                HaigoGoukeiPerItem = HaigoGoukei / CDbl(TextBox26.Text)

            End If

            ' Multi-line boxes must fit on the single record line, so line breaks become '<br>'.
            ' CRLF is replaced first so that a Windows break turns into one '<br>' rather than
            ' two; lone CR and LF are handled afterwards. The boxes are turned back to CRLF after
            ' the record is written.
            TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCrLf, "<br>")
            TextBox50.Text = Replace(TextBox50.Text, vbCrLf, "<br>")
            TextBox51.Text = Replace(TextBox51.Text, vbCrLf, "<br>")
            TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
            TextBox50.Text = Replace(TextBox50.Text, vbCr, "<br>")
            TextBox51.Text = Replace(TextBox51.Text, vbCr, "<br>")
            TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
            TextBox50.Text = Replace(TextBox50.Text, vbLf, "<br>")
            TextBox51.Text = Replace(TextBox51.Text, vbLf, "<br>")

            ' At least one material is required. A non-empty list that starts with '<>' (slot 1
            ' left empty) has those two characters removed, so the stored list never begins with a
            ' separator.
            If Haigo = "" Then
                MsgBox("配合の材料がひとつも入力されていません。" & vbCrLf & vbCrLf &
                       "配合の材料は、ひとつ以上入力されていないと、メニューの登録はできません。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            Else
                If Haigo <> "" Then
                    If Haigo.Substring(0, 2) = "<>" Then
                        Haigo = Haigo.Remove(0, 2)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        End Try

        Try
            ' PERORG is fixed to 'g' and written as its own field of the record.
            PERORG = "g"

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub

        End Try
        ' Fourth block: works out the prices, writes the record, copies the image and reports
        ' success.
        Try


            ' Only the exact texts '10%' and '8%' set a rate. Any other text, empty included,
            ' leaves Tax_rate at zero (Nothing for a Decimal) and Tax_rateS empty, so the record's
            ' rate field is blank. Tax_rateS holds the rate's string form, e.g. '0.1' or '0.08'
            ' under a culture that uses a point as decimal separator.
            Dim Tax_rate As Decimal = Nothing
            Dim Tax_rateS As String = ""
            If ComboBox16.Text = "10%" Then
                Tax_rate = 0.1D
                Tax_rateS = Tax_rate
            Else
                If ComboBox16.Text = "8%" Then
                    Tax_rate = 0.08D
                    Tax_rateS = Tax_rate
                End If
            End If

            Dim SellingPrice As Decimal = 0
            Dim SellingPriceRound As Decimal = 0
            Dim SellingPriceRound_Str As String = ""

            ' The converted price is the entered price moved to the other tax basis. With Config1
            ' '税抜き' or empty, the entry is taken as tax-excluded and tax is added: 1000 at 10%
            ' gives 1100. With '税込み', it is taken as tax-included and the tax is divided out: 1080
            ' at 8% gives 1000. Any other Config1 value leaves SellingPrice at 0.
            If TextBox25.Text <> "" Then
                If Config1 = "税抜き" Or Config1 = "" Then
                    SellingPrice = CDbl(TextBox25.Text) + CDbl(TextBox25.Text) * Tax_rate
                Else
                    If Config1 = "税込み" Then
                        SellingPrice = CDbl(TextBox25.Text) / (Tax_rate + 1)
                    End If
                End If
                ' The price is rounded to two decimals with halves going away from zero: 980 at 8%
                ' tax-included gives 907.407… and stores 907.41. The round trip through Double and
                ' back through text drops trailing zeros from the Decimal, so 907.10 is written as
                ' 907.1.
                SellingPriceRound = Math.Round(SellingPrice, 2, MidpointRounding.AwayFromZero)
                SellingPriceRound = CDec(Double.Parse(CStr(SellingPriceRound)))
                SellingPriceRound = Decimal.Parse(CStr(SellingPriceRound))

                ' Without a price, the converted price field is left empty as well.
                SellingPriceRound_Str = SellingPriceRound
            Else
                SellingPriceRound_Str = ""
            End If

            Dim Setsumei As String = ""

            ' The six description boxes TextBox54 to TextBox59 get the same line-break encoding as
            ' the boxes above; TextBox53 is joined as typed.
            TextBox54.Text = Replace(TextBox54.Text, vbCrLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCrLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCrLf, "<br>")
            TextBox57.Text = Replace(TextBox57.Text, vbCrLf, "<br>")
            TextBox58.Text = Replace(TextBox58.Text, vbCrLf, "<br>")
            TextBox59.Text = Replace(TextBox59.Text, vbCrLf, "<br>")
            TextBox54.Text = Replace(TextBox54.Text, vbCr, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")
            TextBox57.Text = Replace(TextBox57.Text, vbCr, "<br>")
            TextBox58.Text = Replace(TextBox58.Text, vbCr, "<br>")
            TextBox59.Text = Replace(TextBox59.Text, vbCr, "<br>")
            TextBox54.Text = Replace(TextBox54.Text, vbLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")
            TextBox57.Text = Replace(TextBox57.Text, vbLf, "<br>")
            TextBox58.Text = Replace(TextBox58.Text, vbLf, "<br>")
            TextBox59.Text = Replace(TextBox59.Text, vbLf, "<br>")

            ' The description is stored as one field: the seven boxes joined by '<>' with a
            ' trailing '<>'. Splitting it on '<>' yields eight parts, the last one empty.
            Setsumei = TextBox53.Text + "<>" + TextBox54.Text + "<>" + TextBox55.Text + "<>" + TextBox56.Text + "<>" + TextBox57.Text + "<>" + TextBox58.Text + "<>" + TextBox59.Text + "<>"

            ' The record is appended as one line to File2, opened as file number 2 and closed in
            ' the Finally below.
            FileOpen(2, File2, OpenMode.Append)

            ' Record fields by comma-separated position from 0: ID, name, reading, TextBox3,
            ' TextBox4, blend list, per-item total, TextBox22, TextBox23, TextBox24, blend total,
            ' entered price, PERORG, category, TextBox50, TextBox51, count, finished weight ratio,
            ' converted price, tax rate, description. Six empty fields follow, then the marker
            ' 削除厳禁 at position 27. The ID lookup above takes position 0 of the last line, so the
            ' ID must stay first.
            PrintLine(2, ID2 & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & Haigo & "," & HaigoGoukeiPerItem & "," & TextBox22.Text & "," & TextBox23.Text & "," & TextBox24.Text & "," & HaigoGoukei & "," & TextBox25.Text & "," & PERORG & "," & ComboBox29.Text & "," & TextBox50.Text & "," & TextBox51.Text & "," & TextBox26.Text & "," & TextBox20.Text & "," & SellingPriceRound_Str & "," & Tax_rateS & "," & Setsumei & "," & "," & "," & "," & "," & "," & ",削除厳禁")

            ' The '<br>' encoding is undone in the boxes so that the form shows normal line breaks
            ' again after registering; the written record keeps '<br>'.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
            TextBox50.Text = Replace(TextBox50.Text, "<br>", vbCrLf)
            TextBox51.Text = Replace(TextBox51.Text, "<br>", vbCrLf)
            TextBox54.Text = Replace(TextBox54.Text, "<br>", vbCrLf)
            TextBox55.Text = Replace(TextBox55.Text, "<br>", vbCrLf)
            TextBox56.Text = Replace(TextBox56.Text, "<br>", vbCrLf)
            TextBox57.Text = Replace(TextBox57.Text, "<br>", vbCrLf)
            TextBox58.Text = Replace(TextBox58.Text, "<br>", vbCrLf)
            TextBox59.Text = Replace(TextBox59.Text, "<br>", vbCrLf)

            ' When an image path is given, the image is copied to Dir\ItemsImage under the new ID
            ' with TextBox24's text appended directly, e.g. ID 43 and '.png' give '43.png'. An
            ' existing file of that name is sent to the recycle bin first, because CopyFile
            ' without overwrite fails when the target exists. This runs after the record is
            ' appended, so a copy error leaves the record in place but skips the success notice.
            If TextBox21.Text <> "" Then
                If My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & ID2 & TextBox24.Text) = True Then
                    My.Computer.FileSystem.DeleteFile(Dir & "\ItemsImage\" & ID2 & TextBox24.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                End If
                My.Computer.FileSystem.CopyFile(TextBox21.Text, Dir & "\ItemsImage\" & ID2 & TextBox24.Text)
            End If
            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' File number 2 is closed on every path out of the write block, including after an
            ' error.
            FileClose(2)

        End Try

        Try

            ' Form1's lists are refreshed so the new entry can be found: two lists are cleared,
            ' Item_Load is called, and ListBox1 is given the text 'ID,name' of the new entry. The
            ' selection only matches when ListBox1 holds its entries in that same 'ID,name' form.
            Dim SendItemUp As String = ID2 & "," & TextBox1.Text
            Form1.ListBox3.Items.Clear()
            Form1.ListBox5.Items.Clear()
            Item_Load()
            Form1.ListBox1.SelectedItem = SendItemUp

        Catch ex As Exception
            ' A failure while refreshing Form1 is reported, but by this point the record and any
            ' image have already been saved.
            MsgBox(ex.Message)
            Exit Sub

        End Try

    End Sub

End Class
