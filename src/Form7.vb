' Edits one stored menu record in the comma-separated text file File2 and then writes the whole
' file back. A single Click handler runs the steps in order: it validates the form, swaps
' separator characters out of typed text, confirms that the record keyed by TextBox21 still
' exists, builds the ingredient list and its totals, then streams every line of File2 into the
' shared GGG buffer, rebuilding the matching line and copying the others, and finally overwrites
' File2 with GGG. Along the way the record's photo under Dir\ItemsImage is replaced or deleted,
' and at the end Form1's lists are cleared, reloaded through Item_Load and reselected. The record
' layout relies on "," between fields, "<>" between list entries and "#" inside an ingredient
' entry.
Imports System.IO

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates every input, rebuilds the record keyed by TextBox21 and rewrites File2. Any failed
    ''' check shows a notice and returns with Exit Sub before a file is touched, so the checks must
    ''' stay ahead of the file steps. Each later stage has its own Try whose catch shows the message
    ''' and returns. A failure while File2 is being read therefore leaves File2 itself unwritten.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        ' Everything in this block only reads or adjusts form controls. An exception here, for
        ' example from a CType conversion, reaches the catch below, which shows its message and
        ' returns.
        Try

            ' The menu name is one of the two required text entries. An empty TextBox1 stops the
            ' save with a notice.
            If TextBox1.Text = "" Then

                MsgBox("メニューの名前は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' ComboBox29 is tested through its Text, so a typed category counts as well as a
            ' picked one. Only an empty value is refused.
            If ComboBox29.Text = "" Then

                MsgBox("メニューの分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' The sale price in TextBox26 and the tax rate in ComboBox16 must both be given or
            ' both be left empty. A price of "500" with no rate, or a rate with no price, is
            ' refused.
            If (TextBox26.Text <> "" And ComboBox16.Text = "") Or (TextBox26.Text = "" And ComboBox16.Text <> "") Then

                MsgBox("販売価格と税率はペアで入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' Each record is one line whose fields are split on ",". A half-width comma typed into
            ' a free-text box would therefore shift every later field. Replacing it with the
            ' full-width "，" keeps the field count fixed. These thirteen boxes are the free-text
            ' boxes that are written into the record.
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
            ' "<>" separates the entries of the ingredient list and of OptionData. A typed "<>" is
            ' turned into the full-width "＜＞" so it cannot be read as a separator, while a lone
            ' "<" or ">" is left alone.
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
            ' "#" splits the subfields of each ingredient entry and is swapped for "＃". Commas are
            ' handled first, then "<>", then "#". None of these replacements introduces another
            ' separator, so the order does not change the result.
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
            TextBox63.Text = Replace(TextBox63.Text, "#", "＃")
            TextBox64.Text = Replace(TextBox64.Text, "#", "＃")

            ' The twenty HaigoKind boxes are written into the "#"-separated ingredient entries.
            ' For that reason they receive the same three replacements as the text fields above.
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

            ' All numeric boxes are joined into one string so that a single character scan can
            ' reject signs, exponents, spaces or thousands separators in any of them. For example,
            ' "1,000" in TextBox26 fails because the comma is not a digit.
            Dim Number As String
            Number = ""
            Number = Number & TextBox5.Text
            Number = Number & TextBox6.Text
            Number = Number & TextBox7.Text
            Number = Number & TextBox8.Text
            Number = Number & TextBox9.Text
            Number = Number & TextBox10.Text
            Number = Number & TextBox11.Text
            Number = Number & TextBox12.Text
            Number = Number & TextBox13.Text
            Number = Number & TextBox14.Text
            Number = Number & TextBox15.Text
            Number = Number & TextBox16.Text
            Number = Number & TextBox17.Text
            Number = Number & TextBox18.Text
            Number = Number & TextBox19.Text
            Number = Number & TextBox19_1.Text
            Number = Number & TextBox19_2.Text
            Number = Number & TextBox19_3.Text
            Number = Number & TextBox19_4.Text
            Number = Number & TextBox19_5.Text
            Number = Number & TextBox20.Text
            Number = Number & TextBox26.Text
            Number = Number & TextBox27.Text

            ' Half-width and full-width periods are dropped before the scan so that decimals such
            ' as "12.5" pass. A value with too many periods is left to the IsNumeric checks that
            ' follow.
            Number = Replace(Number, ".", "")
            Number = Replace(Number, "．", "")

            ' When every numeric box is empty the scan is skipped. The required count and ratio
            ' checks further down still catch that case.
            If Number <> "" Then

                Dim c As Char() = Number.ToCharArray()
                Dim j As Integer

                For j = 0 To c.Length - 1

                    ' Char.IsDigit accepts only Unicode decimal digits. So "-3" fails on the minus
                    ' sign and "1e2" fails on the letter.
                    If Char.IsDigit(c(j)) = False Then

                        MessageBox.Show("配合量(%)などには0以上の数字以外は入力できません。また、個数、販売価格には0より大きい数字以外は入力できません", "お知らせ")
                        Exit Sub

                    End If
                Next
            End If

            ' Each numeric box is also tested on its own, because the joined scan cannot see where
            ' one value ends. "1.2.3" passes the scan as "123" but is refused here, and the notice
            ' quotes the offending text.
            If TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then

                MessageBox.Show(TextBox5.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If
            If TextBox6.Text <> "" And IsNumeric(TextBox6.Text) = False Then

                MessageBox.Show(TextBox6.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox7.Text <> "" And IsNumeric(TextBox7.Text) = False Then

                MessageBox.Show(TextBox7.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox8.Text <> "" And IsNumeric(TextBox8.Text) = False Then

                MessageBox.Show(TextBox8.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If
            If TextBox9.Text <> "" And IsNumeric(TextBox9.Text) = False Then

                MessageBox.Show(TextBox9.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox10.Text <> "" And IsNumeric(TextBox10.Text) = False Then

                MessageBox.Show(TextBox10.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox11.Text <> "" And IsNumeric(TextBox11.Text) = False Then

                MessageBox.Show(TextBox11.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox12.Text <> "" And IsNumeric(TextBox12.Text) = False Then

                MessageBox.Show(TextBox12.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If


            If TextBox13.Text <> "" And IsNumeric(TextBox13.Text) = False Then

                MessageBox.Show(TextBox13.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If
            If TextBox14.Text <> "" And IsNumeric(TextBox14.Text) = False Then

                MessageBox.Show(TextBox14.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox15.Text <> "" And IsNumeric(TextBox15.Text) = False Then

                MessageBox.Show(TextBox15.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox16.Text <> "" And IsNumeric(TextBox16.Text) = False Then

                MessageBox.Show(TextBox16.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox17.Text <> "" And IsNumeric(TextBox17.Text) = False Then

                MessageBox.Show(TextBox17.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox18.Text <> "" And IsNumeric(TextBox18.Text) = False Then

                MessageBox.Show(TextBox18.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If
            If TextBox19.Text <> "" And IsNumeric(TextBox19.Text) = False Then

                MessageBox.Show(TextBox19.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox19_1.Text <> "" And IsNumeric(TextBox19_1.Text) = False Then

                MessageBox.Show(TextBox19_1.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox19_2.Text <> "" And IsNumeric(TextBox19_2.Text) = False Then

                MessageBox.Show(TextBox19_2.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox19_3.Text <> "" And IsNumeric(TextBox19_3.Text) = False Then

                MessageBox.Show(TextBox19_3.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox19_4.Text <> "" And IsNumeric(TextBox19_4.Text) = False Then

                MessageBox.Show(TextBox19_4.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox19_5.Text <> "" And IsNumeric(TextBox19_5.Text) = False Then

                MessageBox.Show(TextBox19_5.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = False Then

                MessageBox.Show(TextBox20.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            If TextBox26.Text <> "" And IsNumeric(TextBox26.Text) = False Then

                MessageBox.Show(TextBox26.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If


            If TextBox27.Text <> "" And IsNumeric(TextBox27.Text) = False Then

                MessageBox.Show(TextBox27.Text & "は、数字ではありません。", "お知らせ")
                Exit Sub
            End If

            ' The piece count (TextBox20) and the finished weight ratio (TextBox27) are mandatory.
            ' Because of this test, the later conversions of these two boxes never see an empty
            ' string.
            If TextBox20.Text = "" Or TextBox27.Text = "" Then

                MessageBox.Show("個数、仕上り重量比は、必ず入力してください。", "お知らせ")
                Exit Sub
            End If

            ' The ratio must lie between 1 and 100 inclusive. Both 1 and 100 pass, while 0.5 and
            ' 120 are refused.
            If CType(TextBox27.Text, Double) > 100 Or CType(TextBox27.Text, Double) < 1 Then

                MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ")
                Exit Sub
            End If

            ' A count that converts to zero, such as "0" or "0.0", is refused. Negative values
            ' cannot reach this point because the character scan already rejected the minus sign.
            If CType(TextBox20.Text, Double) = 0 Then

                MessageBox.Show("個数は、1以上の数字でなくてはなりません。", "お知らせ")
                Exit Sub
            End If

            ' AndAlso keeps an empty price, which is allowed, from being converted. A price of "0"
            ' or "00" is refused.
            If TextBox26.Text <> "" AndAlso CType(TextBox26.Text, Double) = 0 Then

                MessageBox.Show("販売価格は、1以上の数字でなくてはなりません。", "お知らせ")
                Exit Sub
            End If

            ' Every ingredient row pairs a material combo with an amount box, ComboBox1 to
            ' ComboBox15 with TextBox5 to TextBox19. A row with only one of the two filled stops
            ' the save. This rule is what lets the build loop below convert the amount of any row
            ' whose combo is filled without a further check.
            If (ComboBox1.Text <> "" And TextBox5.Text = "") Or (ComboBox1.Text = "" And TextBox5.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If


            If (ComboBox2.Text <> "" And TextBox6.Text = "") Or (ComboBox2.Text = "" And TextBox6.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox3.Text <> "" And TextBox7.Text = "") Or (ComboBox3.Text = "" And TextBox7.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox4.Text <> "" And TextBox8.Text = "") Or (ComboBox4.Text = "" And TextBox8.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox5.Text <> "" And TextBox9.Text = "") Or (ComboBox5.Text = "" And TextBox9.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox6.Text <> "" And TextBox10.Text = "") Or (ComboBox6.Text = "" And TextBox10.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox7.Text <> "" And TextBox11.Text = "") Or (ComboBox7.Text = "" And TextBox11.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox8.Text <> "" And TextBox12.Text = "") Or (ComboBox8.Text = "" And TextBox12.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox9.Text <> "" And TextBox13.Text = "") Or (ComboBox9.Text = "" And TextBox13.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox10.Text <> "" And TextBox14.Text = "") Or (ComboBox10.Text = "" And TextBox14.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox11.Text <> "" And TextBox15.Text = "") Or (ComboBox11.Text = "" And TextBox15.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox12.Text <> "" And TextBox16.Text = "") Or (ComboBox12.Text = "" And TextBox16.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox13.Text <> "" And TextBox17.Text = "") Or (ComboBox13.Text = "" And TextBox17.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox14.Text <> "" And TextBox18.Text = "") Or (ComboBox14.Text = "" And TextBox18.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox15.Text <> "" And TextBox19.Text = "") Or (ComboBox15.Text = "" And TextBox19.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            ' The five extra rows follow the same rule, with ComboBox15_1 to ComboBox15_5 paired
            ' to TextBox19_1 to TextBox19_5.
            If (ComboBox15_1.Text <> "" And TextBox19_1.Text = "") Or (ComboBox15_1.Text = "" And TextBox19_1.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox15_2.Text <> "" And TextBox19_2.Text = "") Or (ComboBox15_2.Text = "" And TextBox19_2.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox15_3.Text <> "" And TextBox19_3.Text = "") Or (ComboBox15_3.Text = "" And TextBox19_3.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox15_4.Text <> "" And TextBox19_4.Text = "") Or (ComboBox15_4.Text = "" And TextBox19_4.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            If (ComboBox15_5.Text <> "" And TextBox19_5.Text = "") Or (ComboBox15_5.Text = "" And TextBox19_5.Text <> "") Then

                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ")
                Exit Sub
            End If

            ' A kind entered in HaigoKind1 requires a material in ComboBox1, and the pairing rule
            ' above then guarantees an amount as well. A material with an empty kind is allowed.
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If


            If ComboBox2.Text = "" And HaigoKind2.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If
            If ComboBox3.Text = "" And HaigoKind3.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox4.Text = "" And HaigoKind4.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox5.Text = "" And HaigoKind5.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox6.Text = "" And HaigoKind6.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox7.Text = "" And HaigoKind7.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox8.Text = "" And HaigoKind8.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox9.Text = "" And HaigoKind9.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox10.Text = "" And HaigoKind10.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If
            If ComboBox11.Text = "" And HaigoKind11.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If
            If ComboBox12.Text = "" And HaigoKind12.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox13.Text = "" And HaigoKind13.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox14.Text = "" And HaigoKind14.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox15.Text = "" And HaigoKind15.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            ' From here the kind boxes keep counting while the combos switch to the underscore
            ' names. HaigoKind16 goes with ComboBox15_1, and so on up to HaigoKind20 with
            ' ComboBox15_5.
            If ComboBox15_1.Text = "" And HaigoKind16.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox15_2.Text = "" And HaigoKind17.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox15_3.Text = "" And HaigoKind18.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox15_4.Text = "" And HaigoKind19.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            If ComboBox15_5.Text = "" And HaigoKind20.Text <> "" Then

                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ")
                Exit Sub
            End If

            ' The comparison is done as Double, so "0", "00" and "0.0" all count as zero, here for
            ' the count and below for the price.
            If TextBox20.Text <> "" AndAlso CType(TextBox20.Text, Double) = CType("0", Double) Then

                MessageBox.Show("個数、販売価格には0より大きい数字以外は入力できません", "お知らせ")
                Exit Sub
            End If

            If TextBox26.Text <> "" AndAlso CType(TextBox26.Text, Double) = CType("0", Double) Then

                MessageBox.Show("個数、販売価格には0より大きい数字以外は入力できません", "お知らせ")
                Exit Sub
            End If

            ' An empty TextBox2 does not block the save. The user is asked whether to continue,
            ' and the prompt explains that without the reading in full-width katakana the product
            ' list will not be shown in Japanese syllabary order, and that the reading can be
            ' added later. Choosing No returns with nothing changed.
            If TextBox2.Text = "" Then

                If MsgBox("「セイヒンメイ」を全角カタカナで入力しないと、製品リストが五十音順に表示されんません。このまま登録しますか。" & vbLf & vbLf & "「セイヒンメイ」は、製品を登録した後にも追加できます。", MsgBoxStyle.YesNo, "お知らせ") = MsgBoxResult.No Then
                    Exit Sub

                End If
            End If

            Dim DA5 As Double = 0

            If TextBox5.Text <> "" Then

                DA5 = CType(TextBox5.Text, Double)

            End If

            Dim DA6 As Double = 0

            If TextBox6.Text <> "" Then

                DA6 = CType(TextBox6.Text, Double)

            End If

            Dim DA7 As Double = 0

            If TextBox7.Text <> "" Then

                DA7 = CType(TextBox7.Text, Double)

            End If

            Dim DA8 As Double = 0

            If TextBox8.Text <> "" Then

                DA8 = CType(TextBox8.Text, Double)

            End If

            Dim DA9 As Double = 0

            If TextBox9.Text <> "" Then

                DA9 = CType(TextBox9.Text, Double)

            End If

            Dim DA10 As Double = 0

            If TextBox10.Text <> "" Then

                DA10 = CType(TextBox10.Text, Double)

            End If

            Dim DA11 As Double = 0

            If TextBox11.Text <> "" Then

                DA11 = CType(TextBox11.Text, Double)

            End If

            Dim DA12 As Double = 0

            If TextBox12.Text <> "" Then

                DA12 = CType(TextBox12.Text, Double)

            End If

            Dim DA13 As Double = 0

            If TextBox13.Text <> "" Then

                DA13 = CType(TextBox13.Text, Double)

            End If

            Dim DA14 As Double = 0

            If TextBox14.Text <> "" Then

                DA14 = CType(TextBox14.Text, Double)

            End If

            Dim DA15 As Double = 0

            If TextBox15.Text <> "" Then

                DA15 = CType(TextBox15.Text, Double)

            End If

            Dim DA16 As Double = 0

            If TextBox16.Text <> "" Then

                DA16 = CType(TextBox16.Text, Double)

            End If

            Dim DA17 As Double = 0

            If TextBox17.Text <> "" Then

                DA17 = CType(TextBox17.Text, Double)

            End If

            Dim DA18 As Double = 0

            If TextBox18.Text <> "" Then

                DA18 = CType(TextBox18.Text, Double)

            End If

            Dim DA19 As Double = 0

            If TextBox19.Text <> "" Then

                DA19 = CType(TextBox19.Text, Double)

            End If

            Dim DA191 As Double = 0

            If TextBox19_1.Text <> "" Then

                DA191 = CType(TextBox19_1.Text, Double)

            End If

            Dim DA192 As Double = 0

            If TextBox19_2.Text <> "" Then

                DA192 = CType(TextBox19_2.Text, Double)

            End If

            Dim DA193 As Double = 0

            If TextBox19_3.Text <> "" Then

                DA193 = CType(TextBox19_3.Text, Double)

            End If

            Dim DA194 As Double = 0

            If TextBox19_4.Text <> "" Then

                DA194 = CType(TextBox19_4.Text, Double)

            End If

            Dim DA195 As Double = 0

            If TextBox19_5.Text <> "" Then

                DA195 = CType(TextBox19_5.Text, Double)

            End If

            Dim DA20 As Double = 0

            If TextBox20.Text <> "" Then

                DA20 = CType(TextBox20.Text, Double)

            End If

            Dim DA26 As Double = 0

            If TextBox26.Text <> "" Then

                DA26 = CType(TextBox26.Text, Double)

            End If

        Catch ex As Exception

            ' Any exception from the validation steps lands here. The message is shown and the
            ' handler returns before the directory or File2 is touched.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Dir is created when it is missing, because the ItemsImage paths used below are built on
        ' it.
        If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
            My.Computer.FileSystem.CreateDirectory(Dir)
        End If

        ' GGG collects the complete new file text line by line, and Atta flags that the record was
        ' found. Both are cleared so nothing from an earlier click carries into this one.
        GGG = ""
        Atta = ""

        ' Before any record work, File2 is scanned for a line whose first field equals TextBox21.
        ' When File2 does not exist this check is skipped, and the later open for input raises an
        ' error that its catch reports.
        If My.Computer.FileSystem.FileExists(File2) = True Then


            Try

                FileOpen(3, File2, OpenMode.Input)
                Do While Not EOF(3)
                    PreStrBuff = LineInput(3)

                    ' Only field 0 is compared, and the scan does not stop at the first match;
                    ' Atta simply stays "a". Split on "," returns at least one element even for an
                    ' empty line, so short lines cause no error here.
                    If Split(PreStrBuff, ",")(0) = TextBox21.Text Then

                        Atta = "a"

                    End If

                Loop

                ' When no line matched, the notice says the data has already been deleted and
                ' editing is abandoned. Exit Sub inside the Try still runs the Finally, so file
                ' number 3 is closed.
                If Atta <> "a" Then

                    MsgBox("処理しようとしているデータはすでに削除されています。", , "お知らせ")
                    Exit Sub

                End If

            Catch ex As Exception

                MsgBox(ex.Message)
                Exit Sub
            Finally
                ' File number 3 is closed on every path. This matters because File2 is opened
                ' again below as number 1 and then for output as number 2.
                FileClose(3)
            End Try

        End If


        Try
            ' Haigo collects the ingredient entries and HaigoGoukei the sum of their amounts. Both
            ' are shared fields, so they are reset before the rows are read.
            Haigo = ""
            HaigoGoukei = 0


            If ComboBox1.Text <> "" Then

                ' The combo text is split on commas, and its first two parts are written into the
                ' entry. Text with no comma has no second part, and the IndexOutOfRange error that
                ' follows is caught below and ends the save.
                Dim HaigoAry As String() = Split(ComboBox1.Text, ",")

                ' When part 0 contains JikaGenNameIni, the last JikaAddWord.Length characters of
                ' part 1 are cut off by position, not by matching the text. If part 1 is shorter
                ' than that, Remove throws and the catch ends the save.
                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                ' The same trimming applies for HalfItemNameIni with HalfItemAddWord. If part 0
                ' contains both markers, both suffix lengths are removed one after the other.
                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                ' Each entry has nine "#"-separated subfields: part 0, part 1, the amount as
                ' typed, the kind, then five empty ones. Row 1 is written with no leading "<>",
                ' while every later row prepends one.
                Haigo &= HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"
                ' The amount is converted here without a guard. The pairing checks ensure that a
                ' filled combo always has a non-empty amount that passed IsNumeric.
                HaigoGoukei = HaigoGoukei + CType(TextBox5.Text, Double)

            End If

            ' Rows 2 to 20 repeat the same steps with their own combo, amount box and kind box.
            ' The only difference from row 1 is the leading "<>".
            If ComboBox2.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox2.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                ' Example: with ComboBox1 empty and rows 2 and 3 filled with amounts 30 and 20,
                ' Haigo becomes "<>A#a#30#…<>B#b#20#…" and HaigoGoukei is 50. The leading "<>" is
                ' removed after the loop.
                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox6.Text, Double)

            End If

            If ComboBox3.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox3.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox7.Text, Double)

            End If

            If ComboBox4.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox4.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox8.Text, Double)

            End If

            If ComboBox5.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox5.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox9.Text, Double)

            End If

            If ComboBox6.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox6.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox10.Text, Double)

            End If

            If ComboBox7.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox7.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox11.Text, Double)

            End If


            If ComboBox8.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox8.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox12.Text, Double)

            End If


            If ComboBox9.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox9.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox13.Text, Double)

            End If


            If ComboBox10.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox10.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox14.Text, Double)

            End If


            If ComboBox11.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox11.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox15.Text, Double)

            End If


            If ComboBox12.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox12.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox16.Text, Double)

            End If


            If ComboBox13.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox13.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox17.Text, Double)

            End If


            If ComboBox14.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox14.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox18.Text, Double)

            End If

            ' Row 15 is the last of the plainly numbered combos.
            If ComboBox15.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox15.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox19.Text, Double)

            End If

            ' The last five rows use ComboBox15_1 to ComboBox15_5 with TextBox19_1 to TextBox19_5
            ' and HaigoKind16 to HaigoKind20.
            If ComboBox15_1.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox15_1.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox19_1.Text & "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox19_1.Text, Double)

            End If

            If ComboBox15_2.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox15_2.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox19_2.Text & "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox19_2.Text, Double)

            End If

            If ComboBox15_3.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox15_3.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox19_3.Text & "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox19_3.Text, Double)

            End If


            If ComboBox15_4.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox15_4.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox19_4.Text & "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox19_4.Text, Double)

            End If

            If ComboBox15_5.Text <> "" Then

                Dim HaigoAry As String() = Split(ComboBox15_5.Text, ",")

                If HaigoAry(0).Contains(JikaGenNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - JikaAddWord.Length(), JikaAddWord.Length())
                End If

                If HaigoAry(0).Contains(HalfItemNameIni) Then
                    HaigoAry(1) = HaigoAry(1).Remove(HaigoAry(1).Length() - HalfItemAddWord.Length(), HalfItemAddWord.Length())
                End If

                Haigo &= "<>" & HaigoAry(0) & "#" & HaigoAry(1) & "#" & TextBox19_5.Text & "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"
                HaigoGoukei = HaigoGoukei + CType(TextBox19_5.Text, Double)

            End If

            ' The earlier checks guarantee that TextBox20 is non-empty and non-zero here, so the
            ' per-item amount is always recomputed.
            If TextBox20.Text <> "" And TextBox20.Text <> "0" Then

                ' HaigoGoukeiPerItem is the ingredient total divided by the piece count. A total
                ' of 50 with a count of 4 gives 12.5, which is written as field 6.
                HaigoGoukeiPerItem = CType(HaigoGoukei, Double) / CType(TextBox20.Text, Double)

            End If

            ' Multi-line text must be stored on one line, because LineInput reads File2 one record
            ' per line. CRLF pairs are replaced first so that each becomes a single "<br>".
            TextBox3.Text = Replace(TextBox3.Text, vbNewLine, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbNewLine, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbNewLine, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbNewLine, "<br>")
            ' Only stray CR or LF characters are left at this point. Without the pair pass above,
            ' a CRLF pair would become two "<br>" tags.
            TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")
            TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")

            ' At least one ingredient row is required. With none, the save stops with a notice.
            If Haigo = "" Then

                MsgBox("配合の材料がひとつも入力されていません。" & vbNewLine & vbNewLine & "配合の材料は、ひとつ以上入力されていないと、メニューの登録はできません。", , "お知らせ")
                Exit Sub

            End If

            ' This removes the "<>" left behind when row 1 was empty, so Haigo always starts with
            ' an entry.
            If Haigo <> "" Then

                If Haigo.Substring(0, 2) = "<>" Then

                    Haigo = Haigo.Remove(0, 2)
                End If
            End If

        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try

            ' Field 12 of the record is always written as the fixed value "g".
            PERORG = "g"

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try
            ' File2 is read as file number 1 while the new text is built in GGG. It is opened for
            ' output only after this block closes it, because opening for output empties the file.
            FileOpen(1, File2, OpenMode.Input)


            Do While Not EOF(1)
                StrBuff = LineInput(1)
                ' Each line is split on ",". The copy branch below reads fields 0 to 26, so a line
                ' with fewer fields throws; the catch reports it and File2 is left unwritten.
                Dim Split1 As String() = Split(StrBuff, ",")

                ' Every line whose field 0 equals TextBox21 is rebuilt from the form. All other
                ' lines are copied field by field.
                If Split1(0) = TextBox21.Text Then
                    Dim NewPhotoWidth, NewPhotoHeight, NewPhotoExt As String

                    ' A non-empty TextBox25 means a new photo was picked, and its width, height and
                    ' extension come from TextBox22 to TextBox24. Otherwise fields 7 to 9 of the
                    ' stored record are kept.
                    If TextBox25.Text <> "" Then

                        NewPhotoWidth = TextBox22.Text
                        NewPhotoHeight = TextBox23.Text
                        NewPhotoExt = TextBox24.Text

                    Else
                        NewPhotoWidth = Split1(7)
                        NewPhotoHeight = Split1(8)
                        NewPhotoExt = Split1(9)
                    End If

                    ' When the picture box is empty, the stored image, named from field 0 and the
                    ' old extension in field 9, is removed and the three photo fields are blanked,
                    ' overriding the values chosen above. If no such file exists, the chosen
                    ' values stay.
                    If PictureBox1.Image Is Nothing Then

                        If My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & Split1(0) & Split1(9)) = True Then

                            ' SendToRecycleBin keeps the removed image recoverable. With
                            ' OnlyErrorDialogs and DoNothing, a problem is shown in a dialog and a
                            ' cancel raises no exception.
                            My.Computer.FileSystem.DeleteFile(Dir & "\ItemsImage\" & Split1(0) & Split1(9), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                            NewPhotoWidth = ""
                            NewPhotoHeight = ""
                            NewPhotoExt = ""

                        End If

                    End If

                    ' A path in TextBox25 means a new image is copied in, named field 0 plus the
                    ' extension in TextBox24.
                    If TextBox25.Text <> "" Then

                        ' CopyFile without the overwrite flag fails when the target exists. For
                        ' that reason, a file with the same key and the new extension is sent to
                        ' the recycle bin first.
                        If My.Computer.FileSystem.FileExists(Dir & "\ItemsImage\" & Split1(0) & TextBox24.Text) = True Then

                            My.Computer.FileSystem.DeleteFile(Dir & "\ItemsImage\" & Split1(0) & TextBox24.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)

                        End If

                        ' A failed copy raises into the catch below, which ends the save before
                        ' File2 is rewritten.
                        My.Computer.FileSystem.CopyFile(TextBox25.Text, Dir & "\ItemsImage\" & Split1(0) & TextBox24.Text)

                    End If

                    ' Marginal holds the tax rate as a fraction, and ConsumptionTax holds its text
                    ' form for field 19. Any ComboBox16 text other than "10%" or "8%" leaves 0 and
                    ' an empty string.
                    Dim Marginal As Decimal = 0
                    Dim ConsumptionTax As String = ""

                    If ComboBox16.Text = "10%" Then

                        Marginal = 10 / 100
                        ' Assigning the Decimal to a String gives its text form, "0.1" here and
                        ' "0.08" for 8%.
                        ConsumptionTax = Marginal

                    ElseIf ComboBox16.Text = "8%" Then

                        Marginal = 8 / 100
                        ConsumptionTax = Marginal

                    End If

                    Dim SalesPriceWithoutTax As Decimal = 0
                    Dim SalesperUnitPrice As Decimal = 0
                    Dim SalesPriceWithoutTaxText As String = ""

                    ' Field 18 is filled only when a price was entered. The earlier pair check
                    ' means the rate is then set too.
                    If TextBox26.Text <> "" Then

                        ' Config1 selects how the entered price is read. "税抜き" (excluding tax), or
                        ' an empty value, treats it as pre-tax.
                        If Config1 = "税抜き" Or Config1 = "" Then

                            ' The price is multiplied by 1 plus the rate, so 1000 at 10% gives
                            ' 1100. SalesPriceWithoutTax, and with it field 18, then holds the
                            ' amount with tax added.
                            SalesPriceWithoutTax = CType(TextBox26.Text, Double) + CType(TextBox26.Text, Double) * CType(Marginal, Double)

                        ElseIf Config1 = "税込み" Then

                            ' With "税込み" (including tax), the price is divided by 1 plus the rate,
                            ' so 1000 at 8% gives 925.9259…, rounded below to 925.93. Any other
                            ' Config1 value leaves 0, which is written as "0".
                            SalesPriceWithoutTax = CType(TextBox26.Text, Double) / CType((Marginal + 1), Double)

                        End If

                        ' The value is rounded to two places with halves going away from zero, so
                        ' 925.925 becomes 925.93 rather than 925.92.
                        SalesperUnitPrice = Math.Round(SalesPriceWithoutTax, 2, MidpointRounding.AwayFromZero)
                        ' These two lines convert through the value's text form and back, leaving
                        ' a two-place value such as 925.93 as it is before it becomes field 18's
                        ' text.
                        SalesperUnitPrice = Double.Parse(SalesperUnitPrice)
                        SalesperUnitPrice = Decimal.Parse(SalesperUnitPrice)
                        SalesPriceWithoutTaxText = SalesperUnitPrice

                    Else

                        ' With no price, fields 11 and 18 are both written empty.
                        SalesPriceWithoutTaxText = ""

                    End If

                    ' OptionData becomes field 20 and gathers the seven option text boxes.
                    Dim OptionData As String = ""

                    ' The six multi-line option boxes receive the same newline-to-"<br>"
                    ' conversion as the description fields. TextBox58 is joined as it is.
                    TextBox59.Text = Replace(TextBox59.Text, vbNewLine, "<br>")
                    TextBox60.Text = Replace(TextBox60.Text, vbNewLine, "<br>")
                    TextBox61.Text = Replace(TextBox61.Text, vbNewLine, "<br>")
                    TextBox62.Text = Replace(TextBox62.Text, vbNewLine, "<br>")
                    TextBox63.Text = Replace(TextBox63.Text, vbNewLine, "<br>")
                    TextBox64.Text = Replace(TextBox64.Text, vbNewLine, "<br>")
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

                    ' Each of the seven values is followed by "<>", so field 20 always ends with a
                    ' separator. For example, it is "x<>y<><><><><><>" when only the first two are
                    ' filled.
                    OptionData = TextBox58.Text & "<>" & TextBox59.Text & "<>" & TextBox60.Text & "<>" & TextBox61.Text & "<>" & TextBox62.Text & "<>" & TextBox63.Text & "<>" & TextBox64.Text & "<>"

                    ' The rebuilt record keeps field 0 and writes fields 1 to 20 from the form and
                    ' computed values. Fields 21 to 26 are written empty, and the "削除厳禁" marker is
                    ' field 27, matching the 28-field layout of the copy branch. Whatever fields
                    ' 21 to 26 held before is not carried over.
                    GGG &= Split1(0) & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & Haigo & "," & CType(HaigoGoukeiPerItem, String) & "," & NewPhotoWidth & "," & NewPhotoHeight & "," & NewPhotoExt & "," & CType(HaigoGoukei, String) & "," & TextBox26.Text & "," & PERORG & "," & ComboBox29.Text & "," & TextBox55.Text & "," & TextBox56.Text & "," & TextBox20.Text & "," & TextBox27.Text & "," & SalesPriceWithoutTaxText & "," & ConsumptionTax & "," & OptionData & "," & "," & "," & "," & "," & "," & "," & "削除厳禁" & vbNewLine

                Else
                    ' Other records are copied from fields 0 to 26 and given a fresh "削除厳禁" field
                    ' 27. Anything after field 26 on the old line is dropped.
                    GGG &= Split1(0) & "," & Split1(1) & "," & Split1(2) & "," & Split1(3) & "," & Split1(4) & "," & Split1(5) & "," & Split1(6) & "," & Split1(7) & "," & Split1(8) & "," & Split1(9) & "," & Split1(10) & "," & Split1(11) & "," & Split1(12) & "," & Split1(13) & "," & Split1(14) & "," & Split1(15) & "," & Split1(16) & "," & Split1(17) & "," & Split1(18) & "," & Split1(19) & "," & Split1(20) & "," & Split1(21) & "," & Split1(22) & "," & Split1(23) & "," & Split1(24) & "," & Split1(25) & "," & Split1(26) & "," & "削除厳禁" & vbNewLine
                End If

            Loop

            ' The "<br>" tags are turned back into line breaks so the still-open form shows the
            ' text as typed. This step runs only when the read loop finished without an exception.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbNewLine)
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbNewLine)
            TextBox55.Text = Replace(TextBox55.Text, "<br>", vbNewLine)
            TextBox56.Text = Replace(TextBox56.Text, "<br>", vbNewLine)

            TextBox59.Text = Replace(TextBox59.Text, "<br>", vbNewLine)
            TextBox60.Text = Replace(TextBox60.Text, "<br>", vbNewLine)
            TextBox61.Text = Replace(TextBox61.Text, "<br>", vbNewLine)
            TextBox62.Text = Replace(TextBox62.Text, "<br>", vbNewLine)
            TextBox63.Text = Replace(TextBox63.Text, "<br>", vbNewLine)
            TextBox64.Text = Replace(TextBox64.Text, "<br>", vbNewLine)

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' File number 1 is closed before the output block opens File2 again, including when
            ' the read failed.
            FileClose(1)
        End Try

        Try
            ' OpenMode.Output truncates File2, and GGG then replaces its entire content.
            FileOpen(2, File2, OpenMode.Output)

            ' Every line in GGG already ends with vbNewLine, so Print writes complete records
            ' without adding separators of its own.
            Print(2, GGG)

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            ' Closing file number 2 flushes the new content, on success and after an error alike.
            FileClose(2)
        End Try

        Try


            ' The notice tells the user that the record was modified; it appears only after File2
            ' was written.
            MsgBox("修正しました。", MsgBoxStyle.Information, "お知らせ")

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try

            Dim OID As String = ""

            ' OID rebuilds the "key,name" text used to find the edited item in Form1.ListBox1. It
            ' uses TextBox1 after sanitizing, so the name matches the stored one.
            OID = TextBox21.Text & "," & TextBox1.Text

            ' ListBox3 and ListBox5 on the default Form1 instance are emptied before Item_Load
            ' runs.
            Form1.ListBox3.Items.Clear()
            Form1.ListBox5.Items.Clear()

            Item_Load()

            ' The selection is looked up by the exact OID text.
            Form1.ListBox1.SelectedItem = OID

        Catch ex As Exception
            ' A failure here only shows its message. File2 has already been written, so the edit
            ' is kept.
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
