' Registers a new house-made ingredient from this form's inputs as one comma-separated line
' appended to the file named by File6. Button1_Click works in stages: it checks required fields
' and numeric amounts, replaces the separator characters that the record format uses, and picks an
' ID that is one past the ID on File6's last line and not already referenced by a blend entry in
' File2 or File7. It then builds the blend list from the twenty ingredient rows and passes it,
' with the finished-weight ratio, to JikaGenKeisan. After that it writes the record, copies an
' optional image, and refreshes Form1's list and whichever of Form18, Form19, Form3 and Form7 are
' visible. Each stage has its own Try, so an exception shows its message and ends the handler,
' except in the final refresh stage, which runs after the record is already written.
Partial Public Class Form12
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any failed check shows a message and returns before anything is written, and the record file
    ''' is opened for append only after the checks, the ID search and the blend calculation have all
    ''' succeeded. Rows 1 to 15 pair ComboBox1-15 with TextBox5-19 and HaigoKind1-15. Rows 16 to 20
    ''' pair ComboBox16-20 with TextBox26, 28, 30, 32 and 34 and with HaigoKind16-20.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim AAAA As Double
        Dim BBBB As Double
        ' The clearing happens before any check, so a run that stops early still leaves these
        ' empty. Apart from the Genka2, Calory2, Fat2, Seni2 and Shio2 ones, they are written into
        ' the record after JikaGenKeisan has run. StShowDai2Genka1 is also written but is not
        ' cleared here.
        StShowGenka1 = ""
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
        StShowYobi11 = ""
        StShowYobi21 = ""
        StShowYobi31 = ""

        ' This block covers validation and ID assignment. An exception not handled by an inner
        ' Try, such as a failed conversion, shows its message at the end of the block and stops
        ' the handler before the blend list is built.
        Try

            ' The ingredient name is required; whitespace alone counts as filled because only the
            ' empty string is refused.
            If TextBox1.Text = "" Then
                MsgBox("自家製原材料の名前は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' The classification text is required, and it is written into the record unchanged.
            If ComboBox29.Text = "" Then
                MsgBox("自家製原材料の分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' Commas, "<>" and "#" are the three separators of the stored data: record fields are
            ' split on ",", blend entries on "<>" and the parts of an entry on "#", as the File2
            ' and File7 scans below show. Replacing them with full-width forms keeps user text
            ' from adding fields. The result is written back into the controls, so the user sees
            ' the full-width characters even if a later check stops the registration.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            TextBox50.Text = Replace(TextBox50.Text, ",", "，")
            TextBox51.Text = Replace(TextBox51.Text, ",", "，")

            ' Each pass is independent and runs after the comma pass. For example "a,<b>#" becomes
            ' "a，<b>＃", because "<" and ">" count as a separator only when they are next to each
            ' other.
            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox50.Text = Replace(TextBox50.Text, "<>", "＜＞")
            TextBox51.Text = Replace(TextBox51.Text, "<>", "＜＞")

            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")
            TextBox50.Text = Replace(TextBox50.Text, "#", "＃")
            TextBox51.Text = Replace(TextBox51.Text, "#", "＃")

            ' The kind texts go into the fourth "#" part of each blend entry, so they need the
            ' same three replacements as the header text boxes.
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

            ' Rows 16 to 20 get the same three replacements in one nested call, innermost first:
            ' commas, then "<>", then "#".
            For Each hk As Control In New Control() {HaigoKind16, HaigoKind17, HaigoKind18, HaigoKind19, HaigoKind20}
                hk.Text = Replace(Replace(Replace(hk.Text, ",", "，"), "<>", "＜＞"), "#", "＃")
            Next


            ' Joining all the amount boxes lets one loop test every character at once; empty boxes
            ' add nothing to the string.
            Dim ALLHAIGO As String = ""
            ALLHAIGO = ALLHAIGO & TextBox5.Text
            ALLHAIGO = ALLHAIGO & TextBox6.Text
            ALLHAIGO = ALLHAIGO & TextBox7.Text
            ALLHAIGO = ALLHAIGO & TextBox8.Text
            ALLHAIGO = ALLHAIGO & TextBox9.Text
            ALLHAIGO = ALLHAIGO & TextBox10.Text
            ALLHAIGO = ALLHAIGO & TextBox11.Text
            ALLHAIGO = ALLHAIGO & TextBox12.Text
            ALLHAIGO = ALLHAIGO & TextBox13.Text
            ALLHAIGO = ALLHAIGO & TextBox14.Text
            ALLHAIGO = ALLHAIGO & TextBox15.Text
            ALLHAIGO = ALLHAIGO & TextBox16.Text
            ALLHAIGO = ALLHAIGO & TextBox17.Text
            ALLHAIGO = ALLHAIGO & TextBox18.Text
            ALLHAIGO = ALLHAIGO & TextBox19.Text
            ALLHAIGO = ALLHAIGO & TextBox20.Text
            ALLHAIGO = ALLHAIGO & TextBox26.Text
            ALLHAIGO = ALLHAIGO & TextBox28.Text
            ALLHAIGO = ALLHAIGO & TextBox30.Text
            ALLHAIGO = ALLHAIGO & TextBox32.Text
            ALLHAIGO = ALLHAIGO & TextBox34.Text

            ' Half- and full-width decimal points are stripped so that only digits should remain.
            ' A minus sign or a letter is rejected, so amounts must be zero or positive. This
            ' string holds the amounts of rows 1 to 20 plus the finished-weight ratio in
            ' TextBox20.
            ALLHAIGO = Replace(ALLHAIGO, ".", "")
            ALLHAIGO = Replace(ALLHAIGO, "．", "")

            ' When every joined box is empty the loop is skipped. An empty TextBox20 is caught
            ' later by its own required check.
            If ALLHAIGO <> "" Then

                ' Any character that is not a digit stops the handler, for example the comma in
                ' "1,000", the letter in "1e3" or a space. Char.IsDigit accepts any Unicode
                ' decimal digit, not only ASCII 0 to 9.
                For i = 0 To ALLHAIGO.Length - 1
                    Dim c As Char = ALLHAIGO.Chars(i)
                    If Char.IsDigit(c) = False Then
                        MessageBox.Show("配合量などには0以上の数字以外は入力できません。", "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                        Exit Sub

                    End If
                Next

            End If

            ' The digit loop cannot tell how many decimal points a value had, so each box is also
            ' checked on its own. For example, "1.2.3" passes the loop as "123", but IsNumeric
            ' refuses it here. An empty box is allowed at this point; whether it must be filled is
            ' decided by the pair checks below.
            If TextBox5.Text <> "" And Not IsNumeric(TextBox5.Text) Then
                MessageBox.Show((TextBox5.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox6.Text <> "" And Not IsNumeric(TextBox6.Text) Then
                MessageBox.Show((TextBox6.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox7.Text <> "" And Not IsNumeric(TextBox7.Text) Then
                MessageBox.Show((TextBox7.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox8.Text <> "" And Not IsNumeric(TextBox8.Text) Then
                MessageBox.Show((TextBox8.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox9.Text <> "" And Not IsNumeric(TextBox9.Text) Then
                MessageBox.Show((TextBox9.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox10.Text <> "" And Not IsNumeric(TextBox10.Text) Then
                MessageBox.Show((TextBox10.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox11.Text <> "" And Not IsNumeric(TextBox11.Text) Then
                MessageBox.Show((TextBox11.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox12.Text <> "" And Not IsNumeric(TextBox12.Text) Then
                MessageBox.Show((TextBox12.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox13.Text <> "" And Not IsNumeric(TextBox13.Text) Then
                MessageBox.Show((TextBox13.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox14.Text <> "" And Not IsNumeric(TextBox14.Text) Then
                MessageBox.Show((TextBox14.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox15.Text <> "" And Not IsNumeric(TextBox15.Text) Then
                MessageBox.Show((TextBox15.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox16.Text <> "" And Not IsNumeric(TextBox16.Text) Then
                MessageBox.Show((TextBox16.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If


            If TextBox17.Text <> "" And Not IsNumeric(TextBox17.Text) Then
                MessageBox.Show((TextBox17.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox18.Text <> "" And Not IsNumeric(TextBox18.Text) Then
                MessageBox.Show((TextBox18.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox19.Text <> "" And Not IsNumeric(TextBox19.Text) Then
                MessageBox.Show((TextBox19.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            ' TextBox20 holds the finished-weight ratio. Its form is checked here, and its
            ' presence and range are checked just below.
            If TextBox20.Text <> "" And Not IsNumeric(TextBox20.Text) Then
                MessageBox.Show((TextBox20.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            ' This is the same form check for the amount boxes of rows 16 to 20; the first bad box
            ' found stops the handler.
            For Each am As Control In New Control() {TextBox26, TextBox28, TextBox30, TextBox32, TextBox34}
                If am.Text <> "" And Not IsNumeric(am.Text) Then
                    MessageBox.Show((am.Text & "は、数字ではありません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                    Exit Sub
                End If
            Next

            ' The ratio is the only amount that must always be filled, whatever rows are used.
            If TextBox20.Text = "" Then
                MessageBox.Show(("仕上り重量比は、必ず入力してください。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The range is inclusive: "1" and "100" pass, while "0.5" and "100.5" are refused. Or
            ' evaluates both CDbl calls.
            If CDbl(TextBox20.Text) > 100 Or CDbl(TextBox20.Text) < 1 Then
                MessageBox.Show(("仕上り重量比は、1以上100以下の数字でなくてはなりません。"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            ' And binds tighter than Or, so this reads (combo set And amount empty) Or (combo
            ' empty And amount set), which is true when exactly one of the two is filled. For
            ' example, a chosen ingredient with no amount gives (True And True) Or (False And
            ' False) = True and stops. Both filled or both empty give False and pass.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox2.Text <> "" And TextBox6.Text = "" Or ComboBox2.Text = "" And TextBox6.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox3.Text <> "" And TextBox7.Text = "" Or ComboBox3.Text = "" And TextBox7.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox4.Text <> "" And TextBox8.Text = "" Or ComboBox4.Text = "" And TextBox8.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox5.Text <> "" And TextBox9.Text = "" Or ComboBox5.Text = "" And TextBox9.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox6.Text <> "" And TextBox10.Text = "" Or ComboBox6.Text = "" And TextBox10.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox7.Text <> "" And TextBox11.Text = "" Or ComboBox7.Text = "" And TextBox11.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox8.Text <> "" And TextBox12.Text = "" Or ComboBox8.Text = "" And TextBox12.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox9.Text <> "" And TextBox13.Text = "" Or ComboBox9.Text = "" And TextBox13.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox10.Text <> "" And TextBox14.Text = "" Or ComboBox10.Text = "" And TextBox14.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox11.Text <> "" And TextBox15.Text = "" Or ComboBox11.Text = "" And TextBox15.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox12.Text <> "" And TextBox16.Text = "" Or ComboBox12.Text = "" And TextBox16.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox13.Text <> "" And TextBox17.Text = "" Or ComboBox13.Text = "" And TextBox17.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox14.Text <> "" And TextBox18.Text = "" Or ComboBox14.Text = "" And TextBox18.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox15.Text <> "" And TextBox19.Text = "" Or ComboBox15.Text = "" And TextBox19.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            ' From row 16 the amount boxes are TextBox26, 28, 30, 32 and 34, not consecutive
            ' numbers. These pairings must stay in step with the amount checks above and the blend
            ' entries below.
            If ComboBox16.Text <> "" And TextBox26.Text = "" Or ComboBox16.Text = "" And TextBox26.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox17.Text <> "" And TextBox28.Text = "" Or ComboBox17.Text = "" And TextBox28.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox18.Text <> "" And TextBox30.Text = "" Or ComboBox18.Text = "" And TextBox30.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox19.Text <> "" And TextBox32.Text = "" Or ComboBox19.Text = "" And TextBox32.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox20.Text <> "" And TextBox34.Text = "" Or ComboBox20.Text = "" And TextBox34.Text <> "" Then
                MessageBox.Show(("材料とその配合量は必ずペアで入力してください"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            ' A kind may be given only on a row that has an ingredient, and because the pair check
            ' already ran, that row also has an amount. A row with an ingredient and no kind is
            ' allowed; its kind part is left empty in the entry.
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox2.Text = "" And HaigoKind2.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox3.Text = "" And HaigoKind3.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox4.Text = "" And HaigoKind4.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox5.Text = "" And HaigoKind5.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox6.Text = "" And HaigoKind6.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox7.Text = "" And HaigoKind7.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox8.Text = "" And HaigoKind8.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox9.Text = "" And HaigoKind9.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox10.Text = "" And HaigoKind10.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox11.Text = "" And HaigoKind11.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox12.Text = "" And HaigoKind12.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox13.Text = "" And HaigoKind13.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox14.Text = "" And HaigoKind14.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox15.Text = "" And HaigoKind15.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox16.Text = "" And HaigoKind16.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox17.Text = "" And HaigoKind17.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox18.Text = "" And HaigoKind18.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            If ComboBox19.Text = "" And HaigoKind19.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If


            If ComboBox20.Text = "" And HaigoKind20.Text <> "" Then
                MessageBox.Show(("配合種別は、原材料と配合量が入力されていないと入力できません"), "お知らせ", System.Windows.Forms.MessageBoxButtons.OK)
                Exit Sub
            End If

            ' When the reading in TextBox2 is empty, the user is asked whether to go on, because
            ' the message says the list is ordered by that reading. No returns; Yes continues with
            ' the field empty.
            If TextBox2.Text = "" Then
                If MsgBox("「ジカセイゲンザイリョウメイ」を全角カタカナで入力しないと、自家製原材料リストが五十音順に表示されんません。このまま登録しますか。" & vbLf & vbLf & "「ジカセイゲンザイリョウメイ」は、自家製原材料を登録した後にも追加できます。", MsgBoxStyle.YesNo, "お知らせ") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            If TextBox5.Text <> "" Then
                AAAA = CDbl(TextBox5.Text)
            Else
                AAAA = 0
            End If
            If TextBox6.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox6.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox7.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox7.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox8.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox8.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox9.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox9.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox10.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox10.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox11.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox11.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox12.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox12.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox13.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox13.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox14.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox14.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox15.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox15.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox16.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox16.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox17.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox17.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox18.Text <> "" Then
                AAAA = AAAA + CDbl(TextBox18.Text)
            Else
                AAAA = AAAA
            End If
            If TextBox19.Text <> "" Then
                BBBB = AAAA + CDbl(TextBox19.Text)
            Else
                BBBB = AAAA
            End If


            ' The file named by File must exist before registering, and the handler stops when it
            ' is missing. It is not opened here.
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox("原材料データファイルが未登録です", , "お知らせ")
                Exit Sub
            End If

            ' The folder named by Dir is created when missing. The image copy below targets its
            ' IngImage subfolder.
            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                '指定したフォルダがない場合
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If

            Dim strs2 As String
            ' The next ID comes from File6, the file the new record is appended to. Every line is
            ' read and ID2 is overwritten each time, so the result is one more than the number on
            ' the last line, not on the largest one. For example, a last line whose first field
            ' has the digits 0012 gives 12 + 1 = 13.
            If My.Computer.FileSystem.FileExists(File6) = True Then
                Try

                    FileOpen(1, File6, OpenMode.Input)
                    ' An empty file gives ID2 = 1, and the loop body never runs.
                    If EOF(1) Then
                        ID2 = 1
                    End If
                    Do Until EOF(1)
                        StrBuff2 = LineInput(1)
                        Dim s = Split(StrBuff2, ",")
                        Dim c As Char() = s(0).ToCharArray()
                        ' Only characters matching [0-9] are kept, so any letters in the first
                        ' field are dropped. A first field with no digits, as on a blank line,
                        ' leaves an empty string; CDbl then throws and the Catch below stops the
                        ' handler.
                        strs2 = New String(Array.FindAll(c, Function(ch) ch Like "[0-9]"))
                        ID2 = CDbl(strs2) + 1
                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub

                Finally
                    ' Finally closes file number 1 on every path, including the Exit Sub in the
                    ' Catch.
                    FileClose(1)

                End Try
            Else
                ' When there is no ID file yet, numbering starts at 1.
                ID2 = 1
            End If

        ' Restart point of the collision check. Each time ID2 is found in use, it grows by one and
        ' the scan of both files starts again from File2. The loop therefore ends with the first
        ' value at or above the starting ID that no matching blend entry in either file uses.
        Label207:

            If My.Computer.FileSystem.FileExists(File2) = True Then
                Try

                    ' Only field index 5 of each line, the blend list, is read, the same position
                    ' where this handler writes Haigo. A line with fewer than six fields throws on
                    ' strs4(5), and the Catch stops the handler.
                    FileOpen(52, File2, OpenMode.Input)
                    Do Until EOF(52)
                        StrBuff = LineInput(52)
                        Dim strs4 = Split(StrBuff, ",")
                        If strs4(5) <> "" Then
                            ' Each blend entry is split on "#". Its first part sits where this
                            ' handler puts the first comma part of the chosen combo item.
                            Dim strs5 = Split(strs4(5), "<>")
                            For s As Integer = 0 To strs5.Length - 1
                                Dim strs6 = Split(strs5(s), "#")
                                ' Only entries whose first part contains JikaGenNameIni are
                                ' compared, and their digits, extracted as for File6, give the
                                ' number. For example, with ID2 = 13, an entry whose first part
                                ' holds the prefix and the digits 13 is a match.
                                If strs6(0).Contains(JikaGenNameIni) Then
                                    Dim c As Char() = strs6(0).ToCharArray()
                                    Dim Dai21 As String = New String(Array.FindAll(c, Function(ch) ch Like "[0-9]"))
                                    Dim Dai2 As Integer = CInt(Dai21)
                                    ' On a match ID2 is bumped, for example from 13 to 14, and
                                    ' control jumps back to Label207. Leaving the Try by GoTo
                                    ' still runs Finally, so file 52 is closed before it is opened
                                    ' again.
                                    If CDbl(ID2) = Dai2 Then
                                        ID2 = CDbl(ID2) + 1
                                        GoTo Label207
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
            End If

            ' File7 is scanned the same way with file number 72. A match here also jumps to
            ' Label207, so File2 is checked again for the new value before File7 is read again.
            If My.Computer.FileSystem.FileExists(File7) = True Then
                Try

                    FileOpen(72, File7, OpenMode.Input)
                    Do Until EOF(72)
                        StrBuff = LineInput(72)
                        Dim strs4 = Split(StrBuff, ",")
                        If strs4(5) <> "" Then
                            Dim strs5 = Split(strs4(5), "<>")
                            For s As Integer = 0 To strs5.Length - 1
                                Dim strs6 = Split(strs5(s), "#")
                                If strs6(0).Contains(JikaGenNameIni) Then
                                    Dim c As Char() = strs6(0).ToCharArray()
                                    Dim Dai21 As String = New String(Array.FindAll(c, Function(ch) ch Like "[0-9]"))
                                    Dim Dai2 As Integer = CInt(Dai21)
                                    If CDbl(ID2) = Dai2 Then
                                        ID2 = CDbl(ID2) + 1
                                        GoTo Label207
                                    End If
                                End If

                            Next

                        End If
                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub

                Finally
                    FileClose(72)

                End Try
            End If

            If Len(ID2) = 5 Then
                MsgBox(JikaGenName & "登録の容量を超えました", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

        Catch ex As Exception
            ' Any other exception during validation or ID assignment ends the handler here, before
            ' anything has been written.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        '配合の文字列を作る
        Try
            ' Each filled row adds one entry, and entries are joined by "<>". Each entry has nine
            ' "#" parts: the first two comma parts of the combo text, the amount, the kind, then
            ' five empty parts. For example, row 1 with combo text "A,B", amount 20 and no kind
            ' gives "A#B#20######".
            Haigo = ""
            If ComboBox1.Text <> "" Then
                Dim Cbox1 As String()
                ' Only Cbox(0) and Cbox(1) are used, and a combo text without a comma has no
                ' Cbox(1); that throws and is caught below. The combo texts are split here rather
                ' than sanitized, so their commas are expected.
                Cbox1 = Split(ComboBox1.Text, ",")
                Haigo &= Cbox1(0) & "#" & Cbox1(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox2.Text <> "" Then
                Dim Cbox2 As String()
                Cbox2 = Split(ComboBox2.Text, ",")
                ' From row 2 on, each entry starts with "<>", which leaves a leading separator
                ' when row 1 is empty. That separator is removed further down.
                Haigo &= "<>" & Cbox2(0) & "#" & Cbox2(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox3.Text <> "" Then
                Dim Cbox3 As String()
                Cbox3 = Split(ComboBox3.Text, ",")
                Haigo &= "<>" & Cbox3(0) & "#" & Cbox3(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox4.Text <> "" Then
                Dim Cbox4 As String()
                Cbox4 = Split(ComboBox4.Text, ",")
                Haigo &= "<>" & Cbox4(0) & "#" & Cbox4(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox5.Text <> "" Then
                Dim Cbox5 As String()
                Cbox5 = Split(ComboBox5.Text, ",")
                Haigo &= "<>" & Cbox5(0) & "#" & Cbox5(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox6.Text <> "" Then
                Dim Cbox6 As String()
                Cbox6 = Split(ComboBox6.Text, ",")
                Haigo &= "<>" & Cbox6(0) & "#" & Cbox6(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox7.Text <> "" Then
                Dim Cbox7 As String()
                Cbox7 = Split(ComboBox7.Text, ",")
                Haigo &= "<>" & Cbox7(0) & "#" & Cbox7(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox8.Text <> "" Then
                Dim Cbox8 As String()
                Cbox8 = Split(ComboBox8.Text, ",")
                Haigo &= "<>" & Cbox8(0) & "#" & Cbox8(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox9.Text <> "" Then
                Dim Cbox9 As String()
                Cbox9 = Split(ComboBox9.Text, ",")
                Haigo &= "<>" & Cbox9(0) & "#" & Cbox9(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox10.Text <> "" Then
                Dim Cbox10 As String()
                Cbox10 = Split(ComboBox10.Text, ",")
                Haigo &= "<>" & Cbox10(0) & "#" & Cbox10(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox11.Text <> "" Then
                Dim Cbox11 As String()
                Cbox11 = Split(ComboBox11.Text, ",")
                Haigo &= "<>" & Cbox11(0) & "#" & Cbox11(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox12.Text <> "" Then
                Dim Cbox12 As String()
                Cbox12 = Split(ComboBox12.Text, ",")
                Haigo &= "<>" & Cbox12(0) & "#" & Cbox12(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox13.Text <> "" Then
                Dim Cbox13 As String()
                Cbox13 = Split(ComboBox13.Text, ",")
                Haigo &= "<>" & Cbox13(0) & "#" & Cbox13(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox14.Text <> "" Then
                Dim Cbox14 As String()
                Cbox14 = Split(ComboBox14.Text, ",")
                Haigo &= "<>" & Cbox14(0) & "#" & Cbox14(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox15.Text <> "" Then
                Dim Cbox15 As String()
                Cbox15 = Split(ComboBox15.Text, ",")
                Haigo &= "<>" & Cbox15(0) & "#" & Cbox15(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox16.Text <> "" Then
                Dim Cbox16 As String()
                Cbox16 = Split(ComboBox16.Text, ",")
                Haigo &= "<>" & Cbox16(0) & "#" & Cbox16(1) & "#" & TextBox26.Text & "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox17.Text <> "" Then
                Dim Cbox17 As String()
                Cbox17 = Split(ComboBox17.Text, ",")
                Haigo &= "<>" & Cbox17(0) & "#" & Cbox17(1) & "#" & TextBox28.Text & "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox18.Text <> "" Then
                Dim Cbox18 As String()
                Cbox18 = Split(ComboBox18.Text, ",")
                Haigo &= "<>" & Cbox18(0) & "#" & Cbox18(1) & "#" & TextBox30.Text & "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox19.Text <> "" Then
                Dim Cbox19 As String()
                Cbox19 = Split(ComboBox19.Text, ",")
                Haigo &= "<>" & Cbox19(0) & "#" & Cbox19(1) & "#" & TextBox32.Text & "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"
            End If

            If ComboBox20.Text <> "" Then
                Dim Cbox20 As String()
                Cbox20 = Split(ComboBox20.Text, ",")
                Haigo &= "<>" & Cbox20(0) & "#" & Cbox20(1) & "#" & TextBox34.Text & "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"
            End If

            ' Each record must fit on one line because it is read back with LineInput, so line
            ' breaks in the four multi-line boxes become "<br>". vbCrLf is replaced first so that
            ' a CR LF pair turns into one "<br>" and not two. The lone vbCr and vbLf passes then
            ' catch any remaining breaks.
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

            ' Rows without an ingredient add nothing, so an empty Haigo means no row was filled;
            ' registration needs at least one.
            If Haigo = "" Then
                MsgBox(JikaGenName & "の材料がひとつも入力されていません。" & vbCrLf & vbCrLf & "配合の材料は、ひとつ以上入力されていないと、メニューの登録はできません。", , "お知らせ")
                Exit Sub
            End If

            If Haigo <> "" Then
                ' Only the first two characters are removed. For example, rows 2 and 3 filled give
                ' "<>X…<>Y…", which becomes "X…<>Y…". When row 1 is filled, Haigo starts with its
                ' entry and is left as it is.
                If Haigo.Substring(0, 2) = "<>" Then
                    Haigo = Haigo.Remove(0, 2)
                End If
            End If

            ' PERORG goes into the record right after the first fixed "1000" field: "%" when
            ' RadioButton1 is checked, otherwise "g".
            If RadioButton1.Checked = True Then
                PERORG = "%"
            Else
                PERORG = "g"
            End If


            If Haigo <> "" Then
                If TextBox20.Text = "" Then
                    TextBox20.Text = "100"
                End If
                ' JikaGenKeisan receives the finished blend list and the ratio as a Decimal. It
                ' runs before the record is written, and the StShow values as they stand after
                ' this call are the ones the record receives. An exception from it shows its
                ' message, and nothing is written.
                JikaGenKeisan(Haigo, CDec(TextBox20.Text))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try
            ' Write_ID2 is formed from JikaGenNameIni, the same text the collision scans look for,
            ' and from ID2. It is both the record's first field and the stem of the image file
            ' name.
            Write_ID2 = JikaGenNameIni
            Write_ID2 += ID2
            ' Append leaves the existing records in File6 untouched. The new line goes at the end,
            ' which makes it the line the next registration's ID search reads last.
            FileOpen(2, File6, OpenMode.Append)
            ' Readers of File6 depend on this field order. Index 0 is the ID, 1 to 4 are TextBox1
            ' to TextBox4, and index 5 is the blend list that the scans above read from File2 and
            ' File7. Then come TextBox51, TextBox22 to TextBox24, StShowGenka1, a fixed 1000,
            ' PERORG, the classification and TextBox50, followed by each other StShow value with a
            ' fixed 1000 after it. The ratio, StShowDai2Genka1, eight empty fields and a closing
            ' marker field end the line.
            PrintLine(2, Write_ID2 & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & Haigo & "," & TextBox51.Text & "," & TextBox22.Text & "," & TextBox23.Text & "," & TextBox24.Text & "," & StShowGenka1 & "," & "1000," & PERORG & "," & ComboBox29.Text & "," & TextBox50.Text & "," & StShowCalory1 & "," & "1000," & StShowFat1 & "," & "1000," & StShowSeni1 & "," & "1000," & StShowShio1 & "," & "1000," & StShowTanpaku1 & "," & "1000," & StShowTansui1 & "," & "1000," & StShowYobi11 & "," & "1000," & StShowYobi21 & "," & "1000," & StShowYobi31 & "," & "1000," & TextBox20.Text & "," & StShowDai2Genka1 & "," & "," & "," & "," & "," & "," & "," & "," & ",削除厳禁")
            ' The boxes get real line breaks back, and every break, whatever its original form,
            ' now shows as vbCrLf.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
            TextBox50.Text = Replace(TextBox50.Text, "<br>", vbCrLf)
            TextBox51.Text = Replace(TextBox51.Text, "<br>", vbCrLf)

            ' TextBox21 holds the source image path, and an empty box means no image. The copy is
            ' named Write_ID2 followed by the text of TextBox24, inside Dir\IngImage.
            If TextBox21.Text <> "" Then
                If My.Computer.FileSystem.FileExists((Dir & "\IngImage\" & Write_ID2 & TextBox24.Text)) Then
                    ' An existing file with that name is sent to the Recycle Bin first, because
                    ' this CopyFile overload does not overwrite and would throw.
                    My.Computer.FileSystem.DeleteFile((Dir & "\IngImage\" & Write_ID2 & TextBox24.Text), Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                End If
                My.Computer.FileSystem.CopyFile(TextBox21.Text, (Dir & "\IngImage\" & Write_ID2 & TextBox24.Text))
            End If
            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")


        Catch ex As Exception
            ' If the append or the image copy fails, the message is shown and the handler stops
            ' before the list is refreshed. When the image copy is what failed, the record line
            ' has already been written.
            MsgBox(ex.Message)
            Exit Sub

        Finally
            ' File number 2 is closed only here, after the image copy, on both success and
            ' failure.
            FileClose(2)

        End Try

        Try

            Dim W1 As String
            ' W1 rebuilds the list item text for the new record: ID, a comma, the name, then
            ' JikaAddWord. It is assigned to Form1.ListBox2.SelectedItem after Genzairyo_Load
            ' runs.
            W1 = (Write_ID2 & "," & TextBox1.Text) & JikaAddWord
            Genzairyo_Load()
            Form1.ListBox2.SelectedItem = (W1)

            ' Only forms that are showing get Shokika. Each check is independent, so any
            ' combination of the four may be refreshed.
            If Form18.Visible Then
                Form18.Shokika()

            End If

            If Form19.Visible Then
                Form19.Shokika()

            End If

            If Form3.Visible Then
                Form3.Shokika()

            End If

            If Form7.Visible Then
                Form7.Shokika()

            End If

        Catch ex As Exception
            ' Errors while refreshing are only reported, because the record has already been
            ' written by this point.
            MsgBox(ex.Message)

        End Try

    End Sub

End Class
