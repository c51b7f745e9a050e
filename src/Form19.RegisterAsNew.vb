' Registers a new record from this form when Button38 is clicked. It checks the typed values,
' picks the next free numeric ID, builds one Haigo string from up to twenty ComboBox, amount and
' HaigoKind rows, and appends a single comma-separated line to Module1.File7. The next ID is the
' digits in the first field of File7's last line plus one, then raised past any ID already
' referenced inside field 5 of Module1.File2's lines. ID2, Haigo, PERORG, Write_ID2, StrBuff and
' StrBuff2 are shared values declared outside this handler, and TanpinKeisan is called before the
' line is composed from the Module1.StShow* values. After the write the handler copies an optional
' image, reloads the list through Module1.Tanpin_Load, selects the new entry in Form1.ListBox7 and
' calls Shokika on Form3 and Form7 when they are visible.
Imports 原価計算女王for飲食.Module1

Partial Public Class Form19
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs four Try blocks in order: validation and ID selection, Haigo building with
    ''' TanpinKeisan, appending the record with the image copy, then refreshing other forms. Each
    ''' Catch shows ex.Message and exits, so a failure in one block stops all later blocks; nothing
    ''' is written unless the first two blocks finish.
    ''' </summary>
    Private Sub Button38_Click(sender As Object, e As EventArgs) Handles Button38.Click


        ' Each check in this block ends the handler with Exit Sub on its first failure, so one
        ' click shows at most one message and nothing after it runs.
        Try

            ' The portion count must be a positive integer. \D rejects any non-digit, so "1.5" and
            ' "-2" fail, and ^0+$ rejects "0" or "000". An empty box matches neither pattern and
            ' passes, and "007" also passes.
            If System.Text.RegularExpressions.Regex.IsMatch(TextBox27.Text, "\D") = True Or System.Text.RegularExpressions.Regex.IsMatch(TextBox27.Text, "^0+$") = True Then
                MsgBox("何食分かは、1以上の整数を入力してください。")
                Exit Sub
            End If
            ' The name in TextBox1 and the ComboBox29 value must both be non-empty; each message
            ' is prefixed with Module1.HalfItemName.
            If TextBox1.Text = "" Then
                MsgBox(Module1.HalfItemName & "の名前は必ず入力してください。", , "お知らせ") '商品名は、入力時チェック必ず入力してください。
                Exit Sub
            End If
            If ComboBox29.Text = "" Then
                MsgBox(Module1.HalfItemName & "の分類は必ず入力してください。", , "お知らせ") '必ず分類を入力してください。
                Exit Sub
            End If
            ' Commas, "<>" and "#" are swapped for their full-width forms because the record below
            ' uses "," between fields, "<>" between Haigo entries and "#" inside each entry. Left
            ' as typed, they would shift fields when a line is split again, as the File7 and File2
            ' reads in this handler do with Split.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            TextBox27.Text = Replace(TextBox27.Text, ",", "，")
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")
            ' Only the exact pair "<>" is replaced, so a lone "<" or ">" stays as typed.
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
            TextBox27.Text = Replace(TextBox27.Text, "#", "＃")
            TextBox55.Text = Replace(TextBox55.Text, "#", "＃")
            TextBox56.Text = Replace(TextBox56.Text, "#", "＃")
            ' The twenty HaigoKind boxes get the same three replacements because their text goes
            ' into the fourth "#" subfield of each Haigo entry.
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

            ' izon joins all twenty amount boxes plus TextBox20, so one pass can reject signs,
            ' letters and spaces. Each box is still checked on its own further down.
            Dim izon As String = ""
            izon &= TextBox5.Text
            izon &= TextBox6.Text
            izon &= TextBox7.Text
            izon &= TextBox8.Text
            izon &= TextBox9.Text
            izon &= TextBox10.Text
            izon &= TextBox11.Text
            izon &= TextBox12.Text
            izon &= TextBox13.Text
            izon &= TextBox14.Text
            izon &= TextBox15.Text
            izon &= TextBox16.Text
            izon &= TextBox17.Text
            izon &= TextBox18.Text
            izon &= TextBox19.Text
            izon &= TextBox26.Text
            izon &= TextBox28.Text
            izon &= TextBox30.Text
            izon &= TextBox32.Text
            izon &= TextBox34.Text
            izon &= TextBox20.Text
            ' Both the ASCII and the full-width period are dropped before the digit test so that
            ' decimals pass. For example, "12.5" becomes "125" and passes, while "-3" leaves "-"
            ' and fails. Several periods, as in "1.2.3", also pass this stage and are caught by
            ' the IsNumeric checks below.
            izon = Replace(izon, ".", "")
            izon = Replace(izon, "．", "")
            If izon <> "" Then
                ' Char.IsDigit accepts any Unicode decimal digit, so full-width digits are not
                ' rejected at this stage.
                For Each c As Char In izon.ToCharArray()
                    If False = Char.IsDigit(c) Then
                        MessageBox.Show("配合量などには0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next
            End If

            ' IsNumeric catches what the digit scan lets through, such as "1.2.3" or a lone ".",
            ' and echoes the failing text in the message. Empty boxes are skipped because an
            ' unused row is allowed.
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
            If TextBox26.Text <> "" And IsNumeric(TextBox26.Text) = False Then
                MessageBox.Show(TextBox26.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox28.Text <> "" And IsNumeric(TextBox28.Text) = False Then
                MessageBox.Show(TextBox28.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox30.Text <> "" And IsNumeric(TextBox30.Text) = False Then
                MessageBox.Show(TextBox30.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox32.Text <> "" And IsNumeric(TextBox32.Text) = False Then
                MessageBox.Show(TextBox32.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox34.Text <> "" And IsNumeric(TextBox34.Text) = False Then
                MessageBox.Show(TextBox34.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = False Then
                MessageBox.Show(TextBox20.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' TextBox20 is the one amount box that must be filled. The IsNumeric test above
            ' ensures the CDbl conversion in the range check below succeeds.
            If TextBox20.Text = "" Then
                MessageBox.Show("仕上り重量比は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The accepted range is 1 to 100 inclusive: "1" and "100" pass, while "0.5" and
            ' "100.5" are refused.
            If CDbl(TextBox20.Text) > 100 Or CDbl(TextBox20.Text) < 1 Then
                MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' And binds tighter than Or, so this reads as (name set and amount empty) or (name
            ' empty and amount set), and a row must have both or neither. ComboBox1 pairs with
            ' TextBox5 and so on through ComboBox15 with TextBox19; ComboBox16 to 20 pair with
            ' TextBox26, 28, 30, 32 and 34.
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
            If ComboBox16.Text <> "" And TextBox26.Text = "" Or ComboBox16.Text = "" And TextBox26.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox17.Text <> "" And TextBox28.Text = "" Or ComboBox17.Text = "" And TextBox28.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox18.Text <> "" And TextBox30.Text = "" Or ComboBox18.Text = "" And TextBox30.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox19.Text <> "" And TextBox32.Text = "" Or ComboBox19.Text = "" And TextBox32.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox20.Text <> "" And TextBox34.Text = "" Or ComboBox20.Text = "" And TextBox34.Text <> "" Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            '配合の配合種別が原材料、配合量の入力と整合してない
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
                ' A HaigoKind value is refused on a row whose ComboBox is empty; with the pair
                ' check above, that row's amount box is empty too. The same rule repeats for rows
                ' 2 to 20.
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
            If ComboBox16.Text = "" And HaigoKind16.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox17.Text = "" And HaigoKind17.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox18.Text = "" And HaigoKind18.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox19.Text = "" And HaigoKind19.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox20.Text = "" And HaigoKind20.Text <> "" Then
                MessageBox.Show("配合種別は、原材料と配合量が入力されていないと入力できません", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' An empty TextBox2 does not block registration by itself. The user is asked, and a No
            ' answer ends the handler while Yes continues.
            If TextBox2.Text = "" Then
                If MsgBox("「タンピンリョウリメイ」を全角カタカナで入力しないと、単品料理リストが五十音順に表示されんません。このまま登録しますか。" & vbLf & vbLf & "「タンピンリョウリメイ」は、単品料理を登録した後にも追加できます。", vbYesNo, "お知らせ") = vbNo Then
                    Exit Sub
                End If
            End If


            If TextBox5.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox5.Text
            End If
            If TextBox6.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox6.Text
            End If
            If TextBox7.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox7.Text
            End If
            If TextBox8.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox8.Text
            End If
            If TextBox9.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox9.Text
            End If
            If TextBox10.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox10.Text
            End If
            If TextBox11.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox11.Text
            End If
            If TextBox12.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox12.Text
            End If
            If TextBox13.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox13.Text
            End If
            If TextBox14.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox14.Text
            End If
            If TextBox15.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox15.Text
            End If
            If TextBox16.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox16.Text
            End If
            If TextBox17.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox17.Text
            End If
            If TextBox18.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox18.Text
            End If
            If TextBox19.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox19.Text
            End If
            If TextBox26.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox26.Text
            End If
            If TextBox28.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox28.Text
            End If
            If TextBox30.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox30.Text
            End If
            If TextBox32.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox32.Text
            End If
            If TextBox34.Text <> "" Then
                Dim WariairyouReplace As Double = TextBox34.Text
            End If

            ' Without Module1.File, registration stops with a message before any ID is chosen or
            ' anything is written.
            If My.Computer.FileSystem.FileExists(Module1.File) = False Then
                MsgBox("原材料データファイルが未登録です", , "お知らせ")
                Exit Sub
            End If

            ' BuffID2 holds the digit-only text of an ID, and Read_Array holds the comma-split
            ' fields of one File7 line.
            Dim BuffID2 As String
            Dim Read_Array() As String

            ' ID2 is derived from File7; if that file does not exist, numbering starts at 1.
            If My.Computer.FileSystem.FileExists(Module1.File7) Then

                Try

                    ' File number 1 is freed again in the Finally so the next click can reuse it.
                    ' An exception inside is shown and ends the handler.
                    FileOpen(1, Module1.File7, OpenMode.Input)
                    ' An empty file skips the loop below, leaving ID2 at 1.
                    If EOF(1) = True Then
                        ID2 = 1
                    End If

                    ' ID2 is overwritten on every line, so the surviving value comes from the last
                    ' line of File7 alone. Example: if that line's first field has the digits
                    ' "0042", CDbl gives 42 and ID2 becomes 43.
                    Do Until EOF(1)
                        StrBuff2 = LineInput(1)
                        Read_Array = Split(StrBuff2, ",")
                        Dim foundid2 As String = Read_Array(0)
                        Dim chars() As Char = foundid2.ToCharArray()
                        ' Like "[0-9]" keeps only ASCII digit characters and drops the text prefix
                        ' of the ID. If field 0 holds no digit, CDbl("") throws and the Catch
                        ' below reports it.
                        Dim result() As Char = Array.FindAll(chars, Function(ch) CStr(ch) Like "[0-9]")
                        BuffID2 = New String(result)
                        ID2 = CDbl(BuffID2) + 1
                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(1)
                End Try
            Else
                ' With no File7 yet, the new record gets ID 1.
                ID2 = 1
            End If

' tag2 is the restart point. Whenever the candidate ID2 is found already referenced in File2, ID2
' goes up by one and the whole file is scanned again from its first line, so the loop ends only on
' an ID that no scanned entry uses. Example: if ID2 is 43 and an entry's digits are 43, ID2
' becomes 44 and the scan repeats.
tag2:       If My.Computer.FileSystem.FileExists(Module1.File2) Then

                Try
                    'Initializeが発生する時は、ファイルが空。ファイルが空なのでコードが作成できない
                    FileOpen(52, Module1.File2, OpenMode.Input)
                    ' File number 52 keeps this read apart from file 1 above and from file 2 used
                    ' for the append.
                    Do Until EOF(52)
                        StrBuff = LineInput(52)
                        Dim Read_Array3() As String = Split(StrBuff, ",") 'Read_Array3(5)がhaigo
                        ' Field 5 holds "<>"-separated entries whose subfields are split by "#",
                        ' the same layout this handler builds into Haigo, and only the first
                        ' subfield of each entry is examined. A line with fewer than six fields
                        ' throws on this index and ends the handler through the Catch.
                        If Read_Array3(5) <> "" Then
                            Dim Write_Array3() As String = Split(Read_Array3(5), "<>")
                            For i = 0 To Write_Array3.Length - 1
                                Dim Write_Array4() As String = Split(Write_Array3(i), "#")
                                ' Only entries whose first subfield contains
                                ' Module1.HalfItemNameIni are compared, the same prefix that
                                ' Write_ID2 receives below, so other entries with equal digits are
                                ' ignored.
                                If Write_Array4(0).Contains(Module1.HalfItemNameIni) Then
                                    Dim chars() As Char = Write_Array4(0).ToCharArray()
                                    Dim result() As Char = Array.FindAll(chars, Function(ch) CStr(ch) Like "[0-9]")
                                    Dim BuffID3 As Integer = CInt(New String(result))
                                    ' CInt of the digit text drops leading zeros, so an entry with
                                    ' the digits "0043" counts as 43 and matches ID2 = 43.
                                    If CDbl(ID2) = BuffID3 Then
                                        ID2 = CDbl(ID2) + 1
                                        ' Jumping out of the Try runs its Finally first, so file
                                        ' 52 is closed before tag2 opens it again.
                                        GoTo tag2
                                    End If
                                End If
                            Next
                        End If
                    Loop

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    FileClose(52)
                End Try
            Else
                'ファイルがない場合
            End If


            ' Registration stops with a capacity message once Len(ID2) returns 5, which bounds how
            ' many IDs the handler hands out.
            If Len(ID2) = 5 Then

                MsgBox(Module1.HalfItemName & "登録の容量を超えました", MsgBoxStyle.Information, "お知らせ") '単品料理登録の容量を超えました
                Exit Sub
            End If

        Catch ex As Exception

            ' Any exception raised during validation or numbering ends here, before anything has
            ' been written.
            MsgBox(ex.Message)
            Exit Sub

        End Try

        ' Haigo is reset to empty on each click, so entries from an earlier attempt are not
        ' carried over.
        Try
            Haigo = ""
            If ComboBox1.Text <> "" Then
                ' The ComboBox text is split on ","; part 0 is written as the entry ID and part 1
                ' as its name. Text without a comma makes the haigo1(1) access throw, and the
                ' Catch below ends the handler.
                Dim haigo1() As String = Split(ComboBox1.Text, ",")
                If haigo1(0).Contains(Module1.JikaGenNameIni) Then
                    ' For an ID that contains Module1.JikaGenNameIni, the last JikaAddWord.Length
                    ' characters of the name are removed. Example: an 8-character name with a
                    ' 3-character JikaAddWord keeps its first 5 characters. A name shorter than
                    ' JikaAddWord makes Remove throw.
                    haigo1(1) = haigo1(1).Remove(haigo1(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                ' Each entry is ID#name#amount#HaigoKind followed by five "#", so splitting it on
                ' "#" gives nine subfields with the last five empty. The first entry has no
                ' leading "<>".
                Haigo &= haigo1(0) & "#" & haigo1(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox2.Text <> "" Then
                Dim haigo2() As String = Split(ComboBox2.Text, ",")
                If haigo2(0).Contains(Module1.JikaGenNameIni) Then
                    haigo2(1) = haigo2(1).Remove(haigo2(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                ' Later entries start with "<>", so if ComboBox1 was left empty Haigo begins with
                ' "<>", which is stripped after the rows are built. The amount boxes follow the
                ' same row pairing as the checks above.
                Haigo &= "<>" & haigo2(0) & "#" & haigo2(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox3.Text <> "" Then
                Dim haigo3() As String = Split(ComboBox3.Text, ",")
                If haigo3(0).Contains(Module1.JikaGenNameIni) Then
                    haigo3(1) = haigo3(1).Remove(haigo3(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo3(0) & "#" & haigo3(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox4.Text <> "" Then
                Dim haigo4() As String = Split(ComboBox4.Text, ",")
                If haigo4(0).Contains(Module1.JikaGenNameIni) Then
                    haigo4(1) = haigo4(1).Remove(haigo4(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo4(0) & "#" & haigo4(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox5.Text <> "" Then
                Dim haigo5() As String = Split(ComboBox5.Text, ",")
                If haigo5(0).Contains(Module1.JikaGenNameIni) Then
                    haigo5(1) = haigo5(1).Remove(haigo5(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo5(0) & "#" & haigo5(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox6.Text <> "" Then
                Dim haigo6() As String = Split(ComboBox6.Text, ",")
                If haigo6(0).Contains(Module1.JikaGenNameIni) Then
                    haigo6(1) = haigo6(1).Remove(haigo6(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo6(0) & "#" & haigo6(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox7.Text <> "" Then
                Dim haigo7() As String = Split(ComboBox7.Text, ",")
                If haigo7(0).Contains(Module1.JikaGenNameIni) Then
                    haigo7(1) = haigo7(1).Remove(haigo7(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo7(0) & "#" & haigo7(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox8.Text <> "" Then
                Dim haigo8() As String = Split(ComboBox8.Text, ",")
                If haigo8(0).Contains(Module1.JikaGenNameIni) Then
                    haigo8(1) = haigo8(1).Remove(haigo8(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo8(0) & "#" & haigo8(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox9.Text <> "" Then
                Dim haigo9() As String = Split(ComboBox9.Text, ",")
                If haigo9(0).Contains(Module1.JikaGenNameIni) Then
                    haigo9(1) = haigo9(1).Remove(haigo9(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo9(0) & "#" & haigo9(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox10.Text <> "" Then
                Dim haigo10() As String = Split(ComboBox10.Text, ",")
                If haigo10(0).Contains(Module1.JikaGenNameIni) Then
                    haigo10(1) = haigo10(1).Remove(haigo10(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo10(0) & "#" & haigo10(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox11.Text <> "" Then
                Dim haigo11() As String = Split(ComboBox11.Text, ",")
                If haigo11(0).Contains(Module1.JikaGenNameIni) Then
                    haigo11(1) = haigo11(1).Remove(haigo11(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo11(0) & "#" & haigo11(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox12.Text <> "" Then
                Dim haigo12() As String = Split(ComboBox12.Text, ",")
                If haigo12(0).Contains(Module1.JikaGenNameIni) Then
                    haigo12(1) = haigo12(1).Remove(haigo12(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo12(0) & "#" & haigo12(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox13.Text <> "" Then
                Dim haigo13() As String = Split(ComboBox13.Text, ",")
                If haigo13(0).Contains(Module1.JikaGenNameIni) Then
                    haigo13(1) = haigo13(1).Remove(haigo13(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo13(0) & "#" & haigo13(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox14.Text <> "" Then
                Dim haigo14() As String = Split(ComboBox14.Text, ",")
                If haigo14(0).Contains(Module1.JikaGenNameIni) Then
                    haigo14(1) = haigo14(1).Remove(haigo14(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo14(0) & "#" & haigo14(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox15.Text <> "" Then
                Dim haigo15() As String = Split(ComboBox15.Text, ",")
                If haigo15(0).Contains(Module1.JikaGenNameIni) Then
                    haigo15(1) = haigo15(1).Remove(haigo15(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo15(0) & "#" & haigo15(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox16.Text <> "" Then
                Dim haigo16() As String = Split(ComboBox16.Text, ",")
                If haigo16(0).Contains(Module1.JikaGenNameIni) Then
                    haigo16(1) = haigo16(1).Remove(haigo16(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo16(0) & "#" & haigo16(1) & "#" & TextBox26.Text & "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox17.Text <> "" Then
                Dim haigo17() As String = Split(ComboBox17.Text, ",")
                If haigo17(0).Contains(Module1.JikaGenNameIni) Then
                    haigo17(1) = haigo17(1).Remove(haigo17(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo17(0) & "#" & haigo17(1) & "#" & TextBox28.Text & "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox18.Text <> "" Then
                Dim haigo18() As String = Split(ComboBox18.Text, ",")
                If haigo18(0).Contains(Module1.JikaGenNameIni) Then
                    haigo18(1) = haigo18(1).Remove(haigo18(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo18(0) & "#" & haigo18(1) & "#" & TextBox30.Text & "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox19.Text <> "" Then
                Dim haigo19() As String = Split(ComboBox19.Text, ",")
                If haigo19(0).Contains(Module1.JikaGenNameIni) Then
                    haigo19(1) = haigo19(1).Remove(haigo19(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo19(0) & "#" & haigo19(1) & "#" & TextBox32.Text & "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox20.Text <> "" Then
                Dim haigo20() As String = Split(ComboBox20.Text, ",")
                If haigo20(0).Contains(Module1.JikaGenNameIni) Then
                    haigo20(1) = haigo20(1).Remove(haigo20(1).Length - Module1.JikaAddWord.Length, Module1.JikaAddWord.Length)
                End If
                Haigo &= "<>" & haigo20(0) & "#" & haigo20(1) & "#" & TextBox34.Text & "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"
            End If

            ' The line breaks in TextBox3, 4, 55 and 56 are encoded as "<br>" so each record stays
            ' on one line of File7. CrLf is replaced first so a Windows break becomes one "<br>"
            ' rather than two; the vbCr and vbLf passes then catch any lone break.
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
            ' At least one row must be filled; with no entry, nothing is computed or written.
            If Haigo = "" Then
                MsgBox("配合の材料がひとつも入力されていません。" & vbCrLf & vbCrLf & "配合の材料は、ひとつ以上入力されていないと、メニューの登録はできません。配合(フィリング等)は、ひとつも入力されていなくてもメニューを登録できます", , "お知らせ")

                Exit Sub
            End If
            If Haigo <> "" Then
                ' Example: with only rows 2 and 3 filled, Haigo is "<>A#...<>B#...", and removing
                ' two characters leaves "A#...<>B#...". Haigo is non-empty here, so it holds at
                ' least one entry and Substring(0, 2) has the characters it needs.
                If Haigo.Substring(0, 2) = "<>" Then
                    Haigo = Haigo.Remove(0, 2)
                End If

            End If

            ' PERORG is "%" when RadioButton1 is checked and "g" otherwise; it is written as field
            ' 12 of the record.
            If RadioButton1.Checked = True Then
                PERORG = "%"
            Else
                PERORG = "g"
            End If

            If Haigo <> "" Then
                If TextBox20.Text = "" Then
                    TextBox20.Text = "100"
                End If
                ' TanpinKeisan receives the finished Haigo, the TextBox20 value as a Decimal and
                ' the TextBox27 text. It is called before the record line is composed from the
                ' Module1.StShow* values.
                TanpinKeisan(Haigo, CDec(TextBox20.Text), TextBox27.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' This block writes the record. Its Finally closes file 2 whether or not the write and the
        ' image copy succeed.
        Try

            ' The stored ID is Module1.HalfItemNameIni followed by ID2, so ID2 = 44 gives the
            ' prefix then "44". This is the text from which the File7 and File2 scans above pull
            ' digits.
            Write_ID2 = Module1.HalfItemNameIni
            Write_ID2 &= ID2

            Dim strEijitten As String = ""
            Dim strImageFileName As String = ""
            Dim strImageName As String = ""


            ' Image data comes from the TextBox22 to 25 group when TextBox25 has text, otherwise
            ' from the TextBox51 to 54 group when TextBox54 has text. With neither, the three
            ' image fields are written empty.
            If TextBox25.Text <> "" Then
                strEijitten = TextBox22.Text
                strImageFileName = TextBox23.Text
                strImageName = TextBox24.Text
            ElseIf TextBox54.Text <> "" Then
                strEijitten = TextBox51.Text
                strImageFileName = TextBox52.Text
                strImageName = TextBox53.Text
            End If
            ' Append mode adds one line at the end of File7, the same file whose last line
            ' supplied ID2.
            FileOpen(2, Module1.File7, OpenMode.Append)

            ' Joins twenty-two Module1 values, each followed by "<>", so the string ends with "<>"
            ' and splitting it on "<>" gives 23 parts with the last one empty. Because the values
            ' are joined with "<>" rather than ",", they occupy a single comma field.
            Dim WriteShowGenka1_1portion As String = Module1.StShowGenka1_1portion & "<>" & Module1.StShowGenka1_Nportion & "<>" & Module1.StShowDai2Genka1_1portion & "<>" &
                Module1.StShowDai2Genka1_Nportion & "<>" & Module1.StShowCalory1_1portion & "<>" & Module1.StShowCalory1_Nportion & "<>" & Module1.StShowFat1_1portion & "<>" & Module1.StShowFat1_Nportion & "<>" & Module1.StShowSeni1_1portion & "<>" & Module1.StShowSeni1_Nportion & "<>" &
                Module1.StShowShio1_1portion & "<>" & Module1.StShowShio1_Nportion & "<>" & Module1.StShowTanpaku1_1portion & "<>" & Module1.StShowTanpaku1_Nportion & "<>" & Module1.StShowTansui1_1portion & "<>" & Module1.StShowTansui1_Nportion & "<>" & Module1.StShowYobi11_1portion & "<>" & Module1.StShowYobi11_Nportion & "<>" & Module1.StShowYobi21_1portion & "<>" & Module1.StShowYobi21_Nportion & "<>" & Module1.StShowYobi31_1portion & "<>" & Module1.StShowYobi31_Nportion & "<>"

            ' Writes 44 comma-separated fields: 0 the ID, 1 to 4 TextBox1 to 4, 5 Haigo, 6
            ' TextBox56, 7 to 9 the image strings, 10 StShowGenka1, 12 PERORG, 13 ComboBox29 and
            ' 14 TextBox55. Next come StShow values at 15, 17 and so on to 31, each followed by
            ' "1000" as at 11. Then 33 is TextBox20, 34 StShowDai2Genka1, 35 TextBox27 and 36 the
            ' "<>" string, followed by six empty fields and a fixed last field. Field 0 is what
            ' the File7 scan reads back.
            PrintLine(2, Write_ID2 & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & Haigo & "," & TextBox56.Text & "," & strEijitten & "," & strImageFileName & "," & strImageName & "," & Module1.StShowGenka1 & "," & "1000" & "," & PERORG & "," & ComboBox29.Text & "," & TextBox55.Text & "," &
            Module1.StShowCalory1 & "," & "1000" & "," & Module1.StShowFat1 & "," & "1000" & "," & Module1.StShowSeni1 & "," & "1000" & "," & Module1.StShowShio1 & "," & "1000" & "," & Module1.StShowTanpaku1 & "," & "1000" & "," & Module1.StShowTansui1 & "," & "1000" & "," &
            Module1.StShowYobi11 & "," & "1000" & "," & Module1.StShowYobi21 & "," & "1000" & "," & Module1.StShowYobi31 & "," & "1000" & "," & TextBox20.Text & "," & Module1.StShowDai2Genka1 & "," & TextBox27.Text & "," & WriteShowGenka1_1portion & "," & "," & "," & "," & "," & "," & ",削除厳禁")


            ' Only "<br>" is turned back into CrLf, so a lone CR or LF typed earlier comes back as
            ' CrLf in the boxes. The text written to the file keeps the "<br>" form.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
            TextBox55.Text = Replace(TextBox55.Text, "<br>", vbCrLf)
            TextBox56.Text = Replace(TextBox56.Text, "<br>", vbCrLf)


            ' The image is copied into Dir\TanpinImage under the new ID followed by the image
            ' name. An existing file with that name is first sent to the Recycle Bin because
            ' CopyFile without overwrite throws when the target exists.
            If TextBox25.Text <> "" Then

                If My.Computer.FileSystem.FileExists(Module1.Dir & "\TanpinImage\" & Write_ID2 & TextBox24.Text) Then
                    My.Computer.FileSystem.DeleteFile(Module1.Dir & "\TanpinImage\" & Write_ID2 & TextBox24.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                End If
                ' An error here, such as a missing source path, reaches the Catch after the record
                ' line is already appended. The record stays in File7, but the success message is
                ' skipped.
                My.Computer.FileSystem.CopyFile(TextBox25.Text, Module1.Dir & "\TanpinImage\" & Write_ID2 & TextBox24.Text)

            ElseIf TextBox54.Text <> "" Then

                ' UICancelOption.DoNothing means cancelling the delete dialog does not throw. This
                ' branch also copies only when TextBox54's path exists, so a missing source is
                ' skipped without a message.
                If My.Computer.FileSystem.FileExists(Module1.Dir & "\TanpinImage\" & Write_ID2 & TextBox53.Text) Then
                    My.Computer.FileSystem.DeleteFile(Module1.Dir & "\TanpinImage\" & Write_ID2 & TextBox53.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                End If
                If My.Computer.FileSystem.FileExists(TextBox54.Text) Then
                    My.Computer.FileSystem.CopyFile(TextBox54.Text, Module1.Dir & "\TanpinImage\" & Write_ID2 & TextBox53.Text)
                End If


            End If

            ' This message is reached only when the append and any copy finish without an
            ' exception.
            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")

        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub

        Finally

            ' Closing file 2 here flushes the appended line and frees the number for the next
            ' registration.
            FileClose(2)

        End Try


        '-----一覧などの更新-----
        Try
            ' Senid2 is built from Write_ID2 and TextBox1 after the full-width replacements, so it
            ' matches what was written in fields 0 and 1.
            Dim Senid2 As String = Write_ID2 & "," & TextBox1.Text & HalfItemAddWord

            ' The list is reloaded before the selection so that the newly appended record can be
            ' found in ListBox7.
            Module1.Tanpin_Load()

            ' The list item is selected by the text "ID,name" plus HalfItemAddWord, the form in
            ' which Tanpin_Load builds its items.
            Form1.ListBox7.SelectedItem = Senid2

            ' Form3 and Form7 are reinitialised only when visible; hidden forms are left as they
            ' are.
            If Form3.Visible = True Then
                Form3.Shokika()
            End If
            If Form7.Visible = True Then
                Form7.Shokika()
            End If
        Catch ex As Exception
            ' A failure while refreshing is reported, but by this point the record, and any image,
            ' has already been saved.
            MsgBox(ex.Message)
            Exit Sub

        End Try

    End Sub

End Class
