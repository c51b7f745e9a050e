' Registers a new home-made ingredient from this form as one comma-separated line appended to
' File6. The handler runs in four guarded stages. The first validates the entries, replaces
' characters that would break the record format, and picks an unused ID by reading File6, File2
' and File7. The second builds the Haigo blend string and calls JikaGenKeisan. The third writes
' the record and copies an optional image into Dir\IngImage, and the last reloads the ingredient
' list and refreshes Form18, Form19, Form3 and Form7 when they are visible.
Imports System.IO
Imports System.Windows
Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the first two Try blocks ends in Exit Sub on any exception, so the append to File6
    ''' is reached only after every check, the ID search and the blend building have all succeeded.
    ''' An error in the last block only shows a message, because the record has already been written
    ''' by then.
    ''' </summary>
    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click

        ' These StShow values are written into the record further down. Clearing them here keeps
        ' values from an earlier registration out of this record unless they are set again before
        ' the write.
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

        Try
            ' The name and the category are the only two fields that must be filled before
            ' anything else is checked.
            If TextBox1.Text = "" Then
                MsgBox("自家製原材料の名前は必ず入力してください。", vbOKOnly, "お知らせ")
                Exit Sub
            End If
            If ComboBox29.Text = "" Then
                MsgBox("自家製原材料の分類は必ず入力してください。", vbOKOnly, "お知らせ")
                Exit Sub
            End If

            ' The record uses "," between fields, "<>" between blend entries and "#" between the
            ' parts of an entry, so typed text gets the full-width forms instead. For example,
            ' "a,b#c" becomes "a，b＃c" and can no longer split a field when the line is read back.
            TextBox1.Text = Replace(TextBox1.Text, ",", "，")
            TextBox2.Text = Replace(TextBox2.Text, ",", "，")
            TextBox3.Text = Replace(TextBox3.Text, ",", "，")
            TextBox4.Text = Replace(TextBox4.Text, ",", "，")
            TextBox55.Text = Replace(TextBox55.Text, ",", "，")
            TextBox56.Text = Replace(TextBox56.Text, ",", "，")

            TextBox1.Text = Replace(TextBox1.Text, "<>", "＜＞")
            TextBox2.Text = Replace(TextBox2.Text, "<>", "＜＞")
            TextBox3.Text = Replace(TextBox3.Text, "<>", "＜＞")
            TextBox4.Text = Replace(TextBox4.Text, "<>", "＜＞")
            TextBox55.Text = Replace(TextBox55.Text, "<>", "＜＞")
            TextBox56.Text = Replace(TextBox56.Text, "<>", "＜＞")

            TextBox1.Text = Replace(TextBox1.Text, "#", "＃")
            TextBox2.Text = Replace(TextBox2.Text, "#", "＃")
            TextBox3.Text = Replace(TextBox3.Text, "#", "＃")
            TextBox4.Text = Replace(TextBox4.Text, "#", "＃")
            TextBox55.Text = Replace(TextBox55.Text, "#", "＃")
            TextBox56.Text = Replace(TextBox56.Text, "#", "＃")

            ' The blend-kind boxes go into the Haigo string as the fourth part of each entry, so
            ' they need the same three replacements as the text boxes above.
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
            ' Slots 16 to 20 get the same three replacements in the same order, nested into one
            ' expression per control.
            For Each hk As Control In New Control() {HaigoKind16, HaigoKind17, HaigoKind18, HaigoKind19, HaigoKind20}
                hk.Text = Replace(Replace(Replace(hk.Text, ",", "，"), "<>", "＜＞"), "#", "＃")
            Next

            ' All twenty amount boxes are joined into one string so a single pass can reject any
            ' character that is not a digit.
            Dim St As String = ""

            St += TextBox5.Text
            St += TextBox6.Text
            St += TextBox7.Text
            St += TextBox8.Text
            St += TextBox9.Text
            St += TextBox10.Text
            St += TextBox11.Text
            St += TextBox12.Text
            St += TextBox13.Text
            St += TextBox14.Text
            St += TextBox15.Text
            St += TextBox16.Text
            St += TextBox17.Text
            St += TextBox18.Text
            St += TextBox19.Text
            St += TextBox20.Text
            St += TextBox27.Text
            St += TextBox29.Text
            St += TextBox31.Text
            St += TextBox33.Text
            St += TextBox35.Text

            ' Half-width and full-width dots are removed first, so decimals pass this check. For
            ' example, "12.5" becomes "125" and passes, while "-3" fails on the minus sign and
            ' "1e3" fails on the "e". An input such as "1.2.3" also passes here and is left for
            ' the per-box IsNumeric checks below.
            St = Replace(St, ".", "")
            St = Replace(St, "．", "")

            If St <> "" Then

                Dim CHARARR As Char() = St.ToCharArray()

                For Each CH As Char In CHARARR
                    ' Char.IsDigit accepts any Unicode decimal digit, including full-width ones,
                    ' so this check alone does not guarantee a value that can be converted. The
                    ' IsNumeric checks that follow cover each box separately.
                    If Char.IsDigit(CH) = False Then
                        System.Windows.Forms.MessageBox.Show("配合量などには0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next
            End If

            ' Each amount box is checked on its own with IsNumeric, and the message names the
            ' exact text that failed. An empty box is allowed here; whether it may be empty is
            ' decided by the pairing checks further down.
            If TextBox5.Text <> "" And IsNumeric(TextBox5.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox5.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox6.Text <> "" And IsNumeric(TextBox6.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox6.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox7.Text <> "" And IsNumeric(TextBox7.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox7.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox8.Text <> "" And IsNumeric(TextBox8.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox8.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox9.Text <> "" And IsNumeric(TextBox9.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox9.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox10.Text <> "" And IsNumeric(TextBox10.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox10.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox11.Text <> "" And IsNumeric(TextBox11.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox11.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox12.Text <> "" And IsNumeric(TextBox12.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox12.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox13.Text <> "" And IsNumeric(TextBox13.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox13.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox14.Text <> "" And IsNumeric(TextBox14.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox14.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If TextBox15.Text <> "" And IsNumeric(TextBox15.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox15.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox16.Text <> "" And IsNumeric(TextBox16.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox16.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox17.Text <> "" And IsNumeric(TextBox17.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox17.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox18.Text <> "" And IsNumeric(TextBox18.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox18.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox19.Text <> "" And IsNumeric(TextBox19.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox19.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox20.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox27.Text <> "" And IsNumeric(TextBox27.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox27.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox29.Text <> "" And IsNumeric(TextBox29.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox29.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox31.Text <> "" And IsNumeric(TextBox31.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox31.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox33.Text <> "" And IsNumeric(TextBox33.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox33.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If TextBox35.Text <> "" And IsNumeric(TextBox35.Text) = False Then
                System.Windows.Forms.MessageBox.Show(TextBox35.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The finished-weight ratio in TextBox20 is the one amount that must always be given.
            If TextBox20.Text = "" Then
                System.Windows.Forms.MessageBox.Show("仕上り重量比は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' The text is compared with numbers through implicit conversion, so the accepted range
            ' is 1 to 100 inclusive. For example, "100" passes, while "0.5" and "101" are
            ' rejected.
            If TextBox20.Text > 100 Or TextBox20.Text < 1 Then
                System.Windows.Forms.MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' And binds tighter than Or, so this condition is true exactly when one side of the
            ' pair is filled and the other is empty. ComboBox1 to ComboBox15 pair with TextBox5 to
            ' TextBox19, and ComboBox16 to ComboBox20 pair with TextBox27, 29, 31, 33 and 35.
            If ComboBox1.Text <> "" And TextBox5.Text = "" Or ComboBox1.Text = "" And TextBox5.Text <> "" Then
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

            If ComboBox16.Text <> "" And TextBox27.Text = "" Or ComboBox16.Text = "" And TextBox27.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox17.Text <> "" And TextBox29.Text = "" Or ComboBox17.Text = "" And TextBox29.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox18.Text <> "" And TextBox31.Text = "" Or ComboBox18.Text = "" And TextBox31.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox19.Text <> "" And TextBox33.Text = "" Or ComboBox19.Text = "" And TextBox33.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If
            If ComboBox20.Text <> "" And TextBox35.Text = "" Or ComboBox20.Text = "" And TextBox35.Text <> "" Then
                System.Windows.Forms.MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' A blend kind is refused on a row whose ingredient is empty. Together with the
            ' pairing check above, this means a filled kind always sits next to a filled
            ' ingredient and amount.
            If ComboBox1.Text = "" And HaigoKind1.Text <> "" Then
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

            ' An empty reading only triggers a Yes/No prompt. The prompt warns that the list will
            ' not sort in kana order, and answering No cancels the registration.
            If TextBox2.Text = "" Then
                If MsgBox("「ジカセイゲンザイリョウメイ」を全角カタカナで入力しないと、自家製原材料リストが五十音順に表示されんません。このまま登録しますか。" & vbLf & vbLf & "「ジカセイゲンザイリョウメイ」は、自家製原材料を登録した後にも追加できます。", vbYesNo, "お知らせ") = vbNo Then
                    Exit Sub
                End If
            End If

            If TextBox5.Text <> "" Then
                Dim St5 As Double = CDbl(TextBox5.Text)
            End If
            If TextBox6.Text <> "" Then
                Dim St6 As Double = CDbl(TextBox6.Text)
            End If
            If TextBox7.Text <> "" Then
                Dim St7 As Double = CDbl(TextBox7.Text)
            End If
            If TextBox8.Text <> "" Then
                Dim St8 As Double = CDbl(TextBox8.Text)
            End If
            If TextBox9.Text <> "" Then
                Dim St9 As Double = CDbl(TextBox9.Text)
            End If
            If TextBox10.Text <> "" Then
                Dim St10 As Double = CDbl(TextBox10.Text)
            End If
            If TextBox11.Text <> "" Then
                Dim St11 As Double = CDbl(TextBox11.Text)
            End If
            If TextBox12.Text <> "" Then
                Dim St12 As Double = CDbl(TextBox12.Text)
            End If
            If TextBox13.Text <> "" Then
                Dim St13 As Double = CDbl(TextBox13.Text)
            End If
            If TextBox14.Text <> "" Then
                Dim St14 As Double = CDbl(TextBox14.Text)
            End If
            If TextBox15.Text <> "" Then
                Dim St15 As Double = CDbl(TextBox15.Text)
            End If
            If TextBox16.Text <> "" Then
                Dim St16 As Double = CDbl(TextBox16.Text)
            End If
            If TextBox17.Text <> "" Then
                Dim St17 As Double = CDbl(TextBox17.Text)
            End If
            If TextBox18.Text <> "" Then
                Dim St18 As Double = CDbl(TextBox18.Text)
            End If
            If TextBox19.Text <> "" Then
                Dim St19 As Double = CDbl(TextBox19.Text)
            End If

            ' Registration stops when File does not exist, while a missing Dir is simply created.
            If My.Computer.FileSystem.FileExists(File) = False Then
                MsgBox("原材料データファイルが未登録です", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If

            If My.Computer.FileSystem.DirectoryExists(Dir) = False Then
                My.Computer.FileSystem.CreateDirectory(Dir)
            End If

            ' The next ID comes from the first field of every line in File6. Only its digits are
            ' kept, and the last line read decides the result. For example, a last line starting
            ' "AB0007," gives "0007", so ID2 becomes 8. A missing or empty file gives 1.
            If My.Computer.FileSystem.FileExists(File6) = True Then
                Try
                    FileOpen(1, File6, OpenMode.Input)
                    If EOF(1) Then
                        ID2 = 1
                    Else
                        Do Until EOF(1)
                            StrBuff2 = LineInput(1)
                            Dim StArr4 As String() = Split(StrBuff2, ",")
                            Dim IDNUM1 As String = StArr4(0)
                            Dim CHARARR As Char() = IDNUM1.ToCharArray()
                            ' A first field with no digits, including a blank line, leaves an
                            ' empty string. CDbl then throws, and the handler shows the message
                            ' and stops.
                            Dim IDNUM4 As String = New String(Array.FindAll(CHARARR, Function(ch) ch Like "[0-9]"))
                            ID2 = CDbl(IDNUM4) + 1
                        Loop
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    ' File number 1 is closed in Finally, so it is released on success and on the
                    ' Exit Sub in the Catch alike.
                    FileClose(1)
                End Try
            Else
                ID2 = 1
            End If

' Execution jumps back here whenever the candidate ID is found in use. Both File2 and File7 are
' then scanned again from their first line, and the search ends only after a full pass over both
' files finds no match.
check:

            If My.Computer.FileSystem.FileExists(File2) = True Then
                Try
                    FileOpen(52, File2, OpenMode.Input)
                    Do Until EOF(52)
                        StrBuff = LineInput(52)
                        Dim StArr As String() = Split(StrBuff, ",")
                        ' Field index 5 is where this handler itself places Haigo in the line it
                        ' writes. Here that field is split into entries on "<>", and each entry is
                        ' split into parts on "#".
                        If StArr(5) <> "" Then
                            Dim StArr9 As String() = Split(StArr(5), "<>")
                            For tp = 0 To StArr9.Length - 1
                                Dim StArr10 As String() = Split(StArr9(tp), "#")
                                ' Only entries whose first part contains JikaGenNameIni are
                                ' compared. Their digits are extracted and checked against ID2.
                                ' For example, with ID2 at 12, an entry whose first part contains
                                ' JikaGenNameIni and the digits 12 moves ID2 to 13 and restarts
                                ' the scan.
                                If StArr10(0).Contains(JikaGenNameIni) = True Then
                                    Dim CHARARR7 As Char() = StArr10(0).ToCharArray()
                                    Dim JOINT7 As Integer = New String(Array.FindAll(CHARARR7, Function(ch) ch Like "[0-9]"))
                                    If ID2 = JOINT7 Then
                                        ID2 += 1
                                        ' Leaving the Try with GoTo still runs the Finally, so
                                        ' file number 52 is closed before the scan reopens it.
                                        GoTo check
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

            ' File7 gets the same check as File2, so a new ID must be absent from the entries of
            ' both files. A bump here also restarts the File2 scan.
            If My.Computer.FileSystem.FileExists(File7) = True Then
                Try
                    FileOpen(72, File7, OpenMode.Input)
                    Do Until EOF(72)
                        StrBuff = LineInput(72)
                        Dim StArr As String() = Split(StrBuff, ",")
                        If StArr(5) <> "" Then
                            Dim StArr9 As String() = Split(StArr(5), "<>")
                            For tp = 0 To StArr9.Length - 1
                                Dim StArr10 As String() = Split(StArr9(tp), "#")
                                If StArr10(0).Contains(JikaGenNameIni) = True Then
                                    Dim CHARARR7 As Char() = StArr10(0).ToCharArray()
                                    Dim JOINT7 As Integer = New String(Array.FindAll(CHARARR7, Function(ch) ch Like "[0-9]"))
                                    If ID2 = JOINT7 Then
                                        ID2 += 1
                                        GoTo check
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

            ' Registration is refused when Len(ID2) equals 5, with a message that the capacity has
            ' been exceeded.
            If Len(ID2) = 5 Then
                MsgBox(JikaGenName & "登録の容量を超えました", vbInformation, "お知らせ")
                Exit Sub
            End If

            '自家製原材料配合取り出し
        Catch ex As Exception
            ' Any unexpected error during validation or the ID search ends here, and nothing has
            ' been written yet.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try


            ' Haigo is rebuilt from scratch on every click. Each filled row adds the first two
            ' comma-separated parts of the combo text, the amount, the blend kind and then five
            ' empty "#" parts. That makes nine "#"-separated parts per entry, with entries joined
            ' by "<>".
            Haigo = ""

            If ComboBox1.Text <> "" Then
                ' A combo text without a comma has no StArr11(1), so the index error falls into
                ' this block's Catch and the registration stops.
                Dim StArr11 As String() = Split(ComboBox1.Text, ",")
                Haigo += StArr11(0) & "#" & StArr11(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox2.Text <> "" Then
                Dim StArr12 As String() = Split(ComboBox2.Text, ",")
                Haigo += "<>" & StArr12(0) & "#" & StArr12(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox3.Text <> "" Then
                Dim StArr13 As String() = Split(ComboBox3.Text, ",")
                Haigo += "<>" & StArr13(0) & "#" & StArr13(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox4.Text <> "" Then
                Dim StArr14 As String() = Split(ComboBox4.Text, ",")
                Haigo += "<>" & StArr14(0) & "#" & StArr14(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox5.Text <> "" Then
                Dim StArr15 As String() = Split(ComboBox5.Text, ",")
                Haigo += "<>" & StArr15(0) & "#" & StArr15(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox6.Text <> "" Then
                Dim StArr16 As String() = Split(ComboBox6.Text, ",")
                Haigo += "<>" & StArr16(0) & "#" & StArr16(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox7.Text <> "" Then
                Dim StArr17 As String() = Split(ComboBox7.Text, ",")
                Haigo += "<>" & StArr17(0) & "#" & StArr17(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox8.Text <> "" Then
                Dim StArr18 As String() = Split(ComboBox8.Text, ",")
                Haigo += "<>" & StArr18(0) & "#" & StArr18(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox9.Text <> "" Then
                Dim StArr19 As String() = Split(ComboBox9.Text, ",")
                Haigo += "<>" & StArr19(0) & "#" & StArr19(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox10.Text <> "" Then
                Dim StArr20 As String() = Split(ComboBox10.Text, ",")
                Haigo += "<>" & StArr20(0) & "#" & StArr20(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox11.Text <> "" Then
                Dim StArr21 As String() = Split(ComboBox11.Text, ",")
                Haigo += "<>" & StArr21(0) & "#" & StArr21(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox12.Text <> "" Then
                Dim StArr22 As String() = Split(ComboBox12.Text, ",")
                Haigo += "<>" & StArr22(0) & "#" & StArr22(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox13.Text <> "" Then
                Dim StArr23 As String() = Split(ComboBox13.Text, ",")
                Haigo += "<>" & StArr23(0) & "#" & StArr23(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox14.Text <> "" Then
                Dim StArr24 As String() = Split(ComboBox14.Text, ",")
                Haigo += "<>" & StArr24(0) & "#" & StArr24(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox15.Text <> "" Then
                Dim StArr25 As String() = Split(ComboBox15.Text, ",")
                Haigo += "<>" & StArr25(0) & "#" & StArr25(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox16.Text <> "" Then
                Dim StArr26 As String() = Split(ComboBox16.Text, ",")
                Haigo += "<>" & StArr26(0) & "#" & StArr26(1) & "#" & TextBox27.Text & "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox17.Text <> "" Then
                Dim StArr27 As String() = Split(ComboBox17.Text, ",")
                Haigo += "<>" & StArr27(0) & "#" & StArr27(1) & "#" & TextBox29.Text & "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox18.Text <> "" Then
                Dim StArr28 As String() = Split(ComboBox18.Text, ",")
                Haigo += "<>" & StArr28(0) & "#" & StArr28(1) & "#" & TextBox31.Text & "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox19.Text <> "" Then
                Dim StArr29 As String() = Split(ComboBox19.Text, ",")
                Haigo += "<>" & StArr29(0) & "#" & StArr29(1) & "#" & TextBox33.Text & "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"
            End If
            If ComboBox20.Text <> "" Then
                Dim StArr30 As String() = Split(ComboBox20.Text, ",")
                Haigo += "<>" & StArr30(0) & "#" & StArr30(1) & "#" & TextBox35.Text & "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"
            End If

            ' Line breaks in the four multi-line boxes become "<br>" so the record stays on one
            ' line. CRLF is replaced first so that a pair yields one "<br>" and not two, and only
            ' then are lone CR and LF replaced. For example, "a" & vbCrLf & "b" becomes "a<br>b".
            TextBox3.Text = Replace(TextBox3.Text, vbCrLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbCrLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbCrLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbCrLf, "<br>")
            TextBox3.Text = Replace(TextBox3.Text, "" & vbCr, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, "" & vbCr, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, "" & vbCr, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, "" & vbCr, "<br>")
            TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
            TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
            TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
            TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")

            ' A blend with no rows filled is rejected here.
            If Haigo = "" Then
                MsgBox(JikaGenName & "の材料がひとつも入力されていません。" & vbCrLf & vbCrLf & "配合の材料は、ひとつ以上入力されていないと、メニューの登録はできません。配合(フィリング等)は、ひとつも入力されていなくてもメニューを登録できます", vbOKOnly, "お知らせ")
                Exit Sub
            Else
                If Haigo <> "" Then
                    ' Every entry after the first filled slot is prefixed with "<>". When
                    ' ComboBox1 is empty, Haigo therefore starts with a separator that has to be
                    ' removed. For example, with only row 3 filled, "<>X#Y#5#..." becomes
                    ' "X#Y#5#...".
                    If Haigo.Substring(0, 2) = "<>" Then
                        Haigo = Haigo.Remove(0, 2)
                    End If
                End If
            End If

            ' The unit marker written into the record is "%" when RadioButton1 is checked, and "g"
            ' in every other case.
            If RadioButton1.Checked = True Then
                PERORG = "%"
            Else
                PERORG = "g"
            End If

            If Haigo <> "" Then

                If TextBox20.Text = "" Then
                    TextBox20.Text = "100"
                End If

                ' JikaGenKeisan receives the finished Haigo string and the weight-ratio text. It
                ' runs before the record is built, so the StShow values read by the write below
                ' are the ones present after this call.
                JikaGenKeisan(Haigo, TextBox20.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try

            ' The written ID is formed from JikaGenNameIni and ID2. The same value also names the
            ' copied image file and starts the list text that is selected at the end.
            Write_ID2 = JikaGenNameIni
            Write_ID2 += ID2

            Dim StWk25 As String = ""
            Dim StWk26 As String = ""
            Dim StWk27 As String = ""

            ' Image details come from TextBox22 to TextBox24 when TextBox25 holds a path, and
            ' otherwise from TextBox51 to TextBox53 when TextBox54 does. With neither path given,
            ' the three fields are written empty.
            If TextBox25.Text <> "" Then
                StWk25 = TextBox22.Text
                StWk26 = TextBox23.Text
                StWk27 = TextBox24.Text
            ElseIf TextBox54.Text <> "" Then
                StWk25 = TextBox51.Text
                StWk26 = TextBox52.Text
                StWk27 = TextBox53.Text
            End If

            ' File number 2 is opened for appending, so existing records stay untouched. The
            ' Finally below closes it on success and on error.
            FileOpen(2, File6, OpenMode.Append)

            ' Field order is fixed: ID, name, reading, two texts, Haigo at index 5, TextBox56,
            ' three image fields, cost, the unit marker, the category and TextBox55. Next come the
            ' nutrient values, each followed by a literal 1000, then the weight ratio,
            ' StShowDai2Genka1, eight empty fields and a final "削除厳禁" field. Readers that split
            ' the line on commas depend on these positions, as the index-5 reads above do.
            PrintLine(2, Write_ID2 & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & Haigo & "," & TextBox56.Text & "," & StWk25 & "," & StWk26 & "," & StWk27 & "," & StShowGenka1 & ",1000," & PERORG & "," & ComboBox29.Text & "," & TextBox55.Text & "," & StShowCalory1 & ",1000," & StShowFat1 & ",1000," & StShowSeni1 & ",1000," & StShowShio1 & ",1000," & StShowTanpaku1 & ",1000," & StShowTansui1 & ",1000," & StShowYobi11 & ",1000," & StShowYobi21 & ",1000," & StShowYobi31 & ",1000," & TextBox20.Text & "," & StShowDai2Genka1 & "," & "," & "," & "," & "," & "," & "," & "," & ",削除厳禁")

            ' The "<br>" markers are turned back into CRLF so the boxes show normal line breaks
            ' again. This happens only after the write succeeds.
            TextBox3.Text = Replace(TextBox3.Text, "<br>", vbCrLf)
            TextBox4.Text = Replace(TextBox4.Text, "<br>", vbCrLf)
            TextBox55.Text = Replace(TextBox55.Text, "<br>", vbCrLf)
            TextBox56.Text = Replace(TextBox56.Text, "<br>", vbCrLf)

            If TextBox25.Text <> "" Then
                ' My.Computer.FileSystem.CopyFile without an overwrite flag throws when the target
                ' exists. Any image already stored under this ID and extension is therefore sent
                ' to the Recycle Bin first.
                If My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & Write_ID2 & TextBox24.Text) = True Then
                    My.Computer.FileSystem.DeleteFile(Dir & "\IngImage\" & Write_ID2 & TextBox24.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                End If
                My.Computer.FileSystem.CopyFile(TextBox25.Text, Dir & "\IngImage\" & Write_ID2 & TextBox24.Text)
            ElseIf TextBox54.Text <> "" Then
                If My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & Write_ID2 & TextBox53.Text) = True Then
                    My.Computer.FileSystem.DeleteFile(Dir & "\IngImage\" & Write_ID2 & TextBox53.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                End If
                ' In this branch the copy runs only when the source path in TextBox54 exists. The
                ' TextBox25 branch copies without that check, so a missing source there surfaces
                ' as an error message.
                If My.Computer.FileSystem.FileExists((TextBox54.Text)) = True Then
                    My.Computer.FileSystem.CopyFile(TextBox54.Text, Dir & "\IngImage\" & Write_ID2 & TextBox53.Text)
                End If
            End If

            MsgBox("登録しました。", MsgBoxStyle.Information, "お知らせ")

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            FileClose(2)
        End Try

        Try

            ' CheckStr is built in the same "ID,name" form plus JikaAddWord and is used to select
            ' the new entry in Form1.ListBox2.
            Dim CheckStr As String = Write_ID2 & "," & TextBox1.Text & JikaAddWord

            ' Genzairyo_Load is called before the selection, so the selection is made against the
            ' list as it stands after that call.
            Genzairyo_Load()

            Form1.ListBox2.SelectedItem = CheckStr
            ' Shokika is called only on forms that are currently visible. Hidden forms are left as
            ' they are.
            If Form18.Visible = True Then
                Form18.Shokika()
            End If
            If Form19.Visible = True Then
                Form19.Shokika()
            End If
            If Form3.Visible = True Then
                Form3.Shokika()
            End If
            If Form7.Visible = True Then
                Form7.Shokika()
            End If


        Catch ex As Exception
            ' By this point the record and the image are already saved. An error while refreshing
            ' the screens is reported, but the registration is not undone.
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
