' Saves the edits made on this form to one home-made ingredient record. Button1_Click validates
' the inputs and rewrites the record in File6. When the ingredient's name changed, it also renames
' the ingredient's references in File2 and File7, where those files exist. The work runs in
' stages, each wrapped in its own Try; a stage that fails shows the exception message and ends the
' handler before the later stages run. The record is found by the identifier in TextBox21 and
' rebuilt from the form's controls, the ingredient string Haigo, the unit PERORG and the StShow
' values left after JikaGenKeisan. Module-level fields such as GGG, Atta, Haigo, PERORG and
' StrBuff carry data between the steps, and TanpinKeisan_WhenJikaGenChanged, Genzairyo_Load and
' the Shokika methods of visible forms refresh the rest of the program afterwards.
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: clear the StShow results, validate every input, escape separator
    ''' characters, confirm the record still exists, build Haigo, rewrite File6, propagate a name
    ''' change, then refresh. File6 is not written until every validation and the full read of the
    ''' file have succeeded.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click


        ' The StShow values are written into the saved record later. Clearing them here means a
        ' value left over from an earlier save cannot reach this record unless it is set again
        ' during this run, which can only happen in the JikaGenKeisan call made in between.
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
            ' The name (TextBox1) and the classification (ComboBox29) are the two required fields.
            ' Both are checked before any text box is modified, so a rejection here changes
            ' nothing.
            If TextBox1.Text = "" Then
                MsgBox("自家製原材料の名前は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If


            If ComboBox29.Text = "" Then
                MsgBox("自家製原材料の分類は必ず入力してください。", MsgBoxStyle.OkOnly, "お知らせ")
                Exit Sub
            End If


            ' Records are lines of comma-separated fields, Haigo entries are joined by "<>", and
            ' their sub-fields are joined by "#". Half-width commas, "<>" and "#" in free text are
            ' therefore turned into full-width forms; left as they are, they would shift fields
            ' when the line is split again. Example: "Salt, fine" is saved as "Salt，fine". These
            ' replacements update the text boxes themselves, so the text stays converted even if a
            ' later check rejects the save.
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


            ' The same three replacements are applied to the twenty HaigoKind boxes, whose text
            ' becomes the fourth "#"-separated sub-field of each Haigo entry.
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

            ' Joins all twenty quantity boxes plus TextBox20, the finished weight ratio, into one
            ' string so that a single character scan can check them together.
            Dim HaigoRyoString As String
            HaigoRyoString = ""

            HaigoRyoString = HaigoRyoString & TextBox5.Text
            HaigoRyoString = HaigoRyoString & TextBox6.Text
            HaigoRyoString = HaigoRyoString & TextBox7.Text
            HaigoRyoString = HaigoRyoString & TextBox8.Text
            HaigoRyoString = HaigoRyoString & TextBox9.Text
            HaigoRyoString = HaigoRyoString & TextBox10.Text
            HaigoRyoString = HaigoRyoString & TextBox11.Text
            HaigoRyoString = HaigoRyoString & TextBox12.Text
            HaigoRyoString = HaigoRyoString & TextBox13.Text
            HaigoRyoString = HaigoRyoString & TextBox14.Text
            HaigoRyoString = HaigoRyoString & TextBox15.Text
            HaigoRyoString = HaigoRyoString & TextBox16.Text
            HaigoRyoString = HaigoRyoString & TextBox17.Text
            HaigoRyoString = HaigoRyoString & TextBox18.Text
            HaigoRyoString = HaigoRyoString & TextBox19.Text
            HaigoRyoString = HaigoRyoString & TextBox20.Text
            HaigoRyoString = HaigoRyoString & TextBox27.Text
            HaigoRyoString = HaigoRyoString & TextBox29.Text
            HaigoRyoString = HaigoRyoString & TextBox31.Text
            HaigoRyoString = HaigoRyoString & TextBox33.Text
            HaigoRyoString = HaigoRyoString & TextBox35.Text

            ' Both half-width and full-width periods are dropped before the scan. A decimal such
            ' as "12.5" becomes "125" and passes, while a minus sign, space or letter does not.
            ' When every box is empty the scan is skipped.
            HaigoRyoString = Replace(HaigoRyoString, ".", "")
            HaigoRyoString = Replace(HaigoRyoString, "．", "")

            If HaigoRyoString <> "" Then
                Dim str As Char() = HaigoRyoString.ToCharArray()
                Dim ss As Integer
                For ss = 0 To str.Length - 1
                    ' 半角数字      or 全角    
                    If Char.IsDigit(str(ss)) = False Then
                        ' Char.IsDigit is true for any Unicode decimal digit, so full-width digits
                        ' pass as well; the first other character ends the handler.
                        MessageBox.Show("配合量(%)などには0以上の数字以外は入力できません。", "お知らせ", MessageBoxButtons.OK)
                        Exit Sub
                    End If
                Next
            End If

            ' This second pass covers TextBox5 through TextBox20. IsNumeric rejects strings that
            ' survived the digit scan but are still not numbers, such as "1.2.3". An empty box is
            ' allowed here; the pairing checks below decide whether it must be filled.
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

            If TextBox20.Text <> "" And IsNumeric(TextBox20.Text) = False Then
                MessageBox.Show(TextBox20.Text & "は、数字ではありません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' TextBox20 is the finished weight ratio, and unlike the quantity boxes it must always
            ' be filled.
            If TextBox20.Text = "" Then
                MessageBox.Show("仕上り重量比は、必ず入力してください。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Comparing the text with numbers makes VB convert it to a number, which succeeds
            ' because it passed IsNumeric above. The accepted range is 1 to 100 inclusive: "1" and
            ' "100" pass, while "0" and "150" are rejected.
            If TextBox20.Text > 100 Or TextBox20.Text < 1 Then
                MessageBox.Show("仕上り重量比は、1以上100以下の数字でなくてはなりません。", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' ComboBox1 to ComboBox15 pair with TextBox5 to TextBox19, and ComboBox16 to
            ' ComboBox20 pair with TextBox27, 29, 31, 33 and 35. A slot is valid when both its
            ' controls are filled or both are empty, so a blank slot between filled ones is
            ' allowed. TextBox20 belongs to no pair.
            If (ComboBox1.Text <> "" And TextBox5.Text = "") Or (ComboBox1.Text = "" And TextBox5.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox2.Text <> "" And TextBox6.Text = "") Or (ComboBox2.Text = "" And TextBox6.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox3.Text <> "" And TextBox7.Text = "") Or (ComboBox3.Text = "" And TextBox7.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox4.Text <> "" And TextBox8.Text = "") Or (ComboBox4.Text = "" And TextBox8.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox5.Text <> "" And TextBox9.Text = "") Or (ComboBox5.Text = "" And TextBox9.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox6.Text <> "" And TextBox10.Text = "") Or (ComboBox6.Text = "" And TextBox10.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            If (ComboBox7.Text <> "" And TextBox11.Text = "") Or (ComboBox7.Text = "" And TextBox11.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox8.Text <> "" And TextBox12.Text = "") Or (ComboBox8.Text = "" And TextBox12.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox9.Text <> "" And TextBox13.Text = "") Or (ComboBox9.Text = "" And TextBox13.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox10.Text <> "" And TextBox14.Text = "") Or (ComboBox10.Text = "" And TextBox14.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If


            If (ComboBox11.Text <> "" And TextBox15.Text = "") Or (ComboBox11.Text = "" And TextBox15.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox12.Text <> "" And TextBox16.Text = "") Or (ComboBox12.Text = "" And TextBox16.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox13.Text <> "" And TextBox17.Text = "") Or (ComboBox13.Text = "" And TextBox17.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox14.Text <> "" And TextBox18.Text = "") Or (ComboBox14.Text = "" And TextBox18.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox15.Text <> "" And TextBox19.Text = "") Or (ComboBox15.Text = "" And TextBox19.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox16.Text <> "" And TextBox27.Text = "") Or (ComboBox16.Text = "" And TextBox27.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox17.Text <> "" And TextBox29.Text = "") Or (ComboBox17.Text = "" And TextBox29.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox18.Text <> "" And TextBox31.Text = "") Or (ComboBox18.Text = "" And TextBox31.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox19.Text <> "" And TextBox33.Text = "") Or (ComboBox19.Text = "" And TextBox33.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            If (ComboBox20.Text <> "" And TextBox35.Text = "") Or (ComboBox20.Text = "" And TextBox35.Text <> "") Then
                MessageBox.Show("材料とその配合量は必ずペアで入力してください", "お知らせ", MessageBoxButtons.OK)
                Exit Sub
            End If

            ' A HaigoKind entry is accepted only in a slot whose material is chosen. Combined with
            ' the pairing check, such a slot also has its quantity.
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

            ' A missing reading in TextBox2 does not block the save, but the user can still stop
            ' here by answering No, and nothing has been written to disk yet.
            If TextBox2.Text = "" Then
                If MsgBox("「ジカセイゲンザイリョウメイ」を全角カタカナで入力しないと、自家製原材料リストが五十音順に表示されんません。このまま登録しますか。" _
& vbLf & vbLf & "「ジカセイゲンザイリョウメイ」は、自家製原材料を登録した後にも追加できます。", vbYesNo, "お知らせ") = vbNo Then
                    Exit Sub
                End If
            End If

            ' Converting each filled quantity from TextBox5 to TextBox19 to Double raises an
            ' exception for text that cannot be converted. The Catch below then shows the message
            ' and ends the handler.
            If TextBox5.Text <> "" Then
                Dim JI1 As Double
                JI1 = TextBox5.Text
            End If

            If TextBox6.Text <> "" Then
                Dim JI2 As Double
                JI2 = TextBox6.Text
            End If

            If TextBox7.Text <> "" Then
                Dim JI3 As Double
                JI3 = TextBox7.Text
            End If

            If TextBox8.Text <> "" Then
                Dim JI4 As Double
                JI4 = TextBox8.Text
            End If

            If TextBox9.Text <> "" Then
                Dim JI5 As Double
                JI5 = TextBox9.Text
            End If

            If TextBox10.Text <> "" Then
                Dim JI6 As Double
                JI6 = TextBox10.Text
            End If

            If TextBox11.Text <> "" Then
                Dim JI7 As Double
                JI7 = TextBox11.Text
            End If

            If TextBox12.Text <> "" Then
                Dim JI8 As Double
                JI8 = TextBox12.Text
            End If

            If TextBox13.Text <> "" Then
                Dim JI9 As Double
                JI9 = TextBox13.Text
            End If

            If TextBox14.Text <> "" Then
                Dim JI10 As Double
                JI10 = TextBox14.Text
            End If

            If TextBox15.Text <> "" Then
                Dim JI11 As Double
                JI11 = TextBox15.Text
            End If

            If TextBox16.Text <> "" Then
                Dim JI12 As Double
                JI12 = TextBox16.Text
            End If

            If TextBox17.Text <> "" Then
                Dim JI13 As Double
                JI13 = TextBox17.Text
            End If

            If TextBox18.Text <> "" Then
                Dim JI14 As Double
                JI14 = TextBox18.Text
            End If

            If TextBox19.Text <> "" Then
                Dim JI15 As Double
                JI15 = TextBox19.Text
            End If

        Catch ex As Exception
            ' Any exception in the validation stage lands here and stops the save before any file
            ' is read.
            MsgBox(ex.Message)
            Exit Sub

        End Try


        Try   '単品ファイルの録異動があった後で、「データファイルに、すでに存在しているはずのデータが存在していない状況」が発生するので、そのチェックを入れる。

            ' GGG will hold the complete new content of File6, and Atta marks whether the record
            ' was found. Both are module-level, so they are reset at the start of each run.
            GGG = ""
            Atta = ""

            ' When File6 does not exist, every remaining step of the handler is skipped without a
            ' message; the matching End If sits just before the final Catch.
            If My.Computer.FileSystem.FileExists(File6) = True Then


                Try

                    ' File number 3 is used only for this existence check and differs from the
                    ' numbers opened later in the handler. The loop keeps reading to the end of
                    ' the file even after a match.
                    FileOpen(3, File6, OpenMode.Input)

                    Do Until EOF(3)

                        PreStrBuff = LineInput(3)

                        If Split(PreStrBuff, ",")(0) = TextBox21.Text Then  '先に読み込み専用でファイルを開き、データベースにある配列番号の数だけループし、その中に一致するデータが存在していることが確認されればフラグを立てて、やっと本当に書き込む。

                            Atta = "a"
                        End If


                    Loop

                    ' Example: if the record was removed elsewhere, so that no line starts with
                    ' TextBox21's value, Atta stays empty and the handler stops here.
                    If Atta <> "a" Then

                        MsgBox("処理しようとしているデータはすでに削除されています。", MsgBoxStyle.OkOnly, "お知らせ")
                        Exit Sub

                    End If

                Catch ex As Exception

                    MsgBox(ex.Message)
                    Exit Sub

                Finally

                    ' Runs after the Exit Sub calls above as well, so file 3 is closed on every
                    ' path out of this check.
                    FileClose(3)

                End Try


            Try

                ' Haigo is rebuilt from scratch from the twenty slots in slot order. Each filled
                ' slot contributes "id#name#quantity#kind" followed by five more "#", giving nine
                ' "#"-separated sub-fields, and slots are joined with "<>".
                Haigo = ""
                If ComboBox1.Text <> "" Then
                    Dim SPP1() As String
                    ' The combo text is split on commas, and its first two parts become the id and
                    ' the name. A text without a comma makes index 1 out of range, which the Catch
                    ' at the end of this stage reports.
                    SPP1 = Split(ComboBox1.Text, ",")
                    Haigo = Haigo & SPP1(0) & "#" & SPP1(1) & "#" & TextBox5.Text & "#" & HaigoKind1.Text & "#" & "#" & "#" & "#" & "#" '<>が先頭に必要　最初から存在する変数なので　注意。
                End If

                If ComboBox2.Text <> "" Then
                    Dim SPP2() As String
                    SPP2 = Split(ComboBox2.Text, ",")
                    ' Every slot after the first adds a leading "<>", so when slot 1 is empty the
                    ' string starts with "<>", which is stripped after the loop. Example: only
                    ' slot 2 filled with "12,Flour", quantity "50" and no kind gives
                    ' "<>12#Flour#50######", which is saved as "12#Flour#50######".
                    Haigo = Haigo & "<>" & SPP2(0) & "#" & SPP2(1) & "#" & TextBox6.Text & "#" & HaigoKind2.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox3.Text <> "" Then
                    Dim SPP3() As String
                    SPP3 = Split(ComboBox3.Text, ",")
                    Haigo = Haigo & "<>" & SPP3(0) & "#" & SPP3(1) & "#" & TextBox7.Text & "#" & HaigoKind3.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox4.Text <> "" Then
                    Dim SPP4() As String
                    SPP4 = Split(ComboBox4.Text, ",")
                    Haigo = Haigo & "<>" & SPP4(0) & "#" & SPP4(1) & "#" & TextBox8.Text & "#" & HaigoKind4.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox5.Text <> "" Then
                    Dim SPP5() As String
                    SPP5 = Split(ComboBox5.Text, ",")
                    Haigo = Haigo & "<>" & SPP5(0) & "#" & SPP5(1) & "#" & TextBox9.Text & "#" & HaigoKind5.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox6.Text <> "" Then
                    Dim SPP6() As String
                    SPP6 = Split(ComboBox6.Text, ",")
                    Haigo = Haigo & "<>" & SPP6(0) & "#" & SPP6(1) & "#" & TextBox10.Text & "#" & HaigoKind6.Text & "#" & "#" & "#" & "#" & "#"
                End If


                If ComboBox7.Text <> "" Then
                    Dim SPP7() As String
                    SPP7 = Split(ComboBox7.Text, ",")
                    Haigo = Haigo & "<>" & SPP7(0) & "#" & SPP7(1) & "#" & TextBox11.Text & "#" & HaigoKind7.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox8.Text <> "" Then
                    Dim SPP8() As String
                    SPP8 = Split(ComboBox8.Text, ",")
                    Haigo = Haigo & "<>" & SPP8(0) & "#" & SPP8(1) & "#" & TextBox12.Text & "#" & HaigoKind8.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox9.Text <> "" Then
                    Dim SPP9() As String
                    SPP9 = Split(ComboBox9.Text, ",")
                    Haigo = Haigo & "<>" & SPP9(0) & "#" & SPP9(1) & "#" & TextBox13.Text & "#" & HaigoKind9.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox10.Text <> "" Then
                    Dim SPP10() As String
                    SPP10 = Split(ComboBox10.Text, ",")
                    Haigo = Haigo & "<>" & SPP10(0) & "#" & SPP10(1) & "#" & TextBox14.Text & "#" & HaigoKind10.Text & "#" & "#" & "#" & "#" & "#"
                End If


                If ComboBox11.Text <> "" Then
                    Dim SPP11() As String
                    SPP11 = Split(ComboBox11.Text, ",")
                    Haigo = Haigo & "<>" & SPP11(0) & "#" & SPP11(1) & "#" & TextBox15.Text & "#" & HaigoKind11.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox12.Text <> "" Then
                    Dim SPP12() As String
                    SPP12 = Split(ComboBox12.Text, ",")
                    Haigo = Haigo & "<>" & SPP12(0) & "#" & SPP12(1) & "#" & TextBox16.Text & "#" & HaigoKind12.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox13.Text <> "" Then
                    Dim SPP13() As String
                    SPP13 = Split(ComboBox13.Text, ",")
                    Haigo = Haigo & "<>" & SPP13(0) & "#" & SPP13(1) & "#" & TextBox17.Text & "#" & HaigoKind13.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox14.Text <> "" Then
                    Dim SPP14() As String
                    SPP14 = Split(ComboBox14.Text, ",")
                    Haigo = Haigo & "<>" & SPP14(0) & "#" & SPP14(1) & "#" & TextBox18.Text & "#" & HaigoKind14.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox15.Text <> "" Then
                    Dim SPP15() As String
                    SPP15 = Split(ComboBox15.Text, ",")
                    Haigo = Haigo & "<>" & SPP15(0) & "#" & SPP15(1) & "#" & TextBox19.Text & "#" & HaigoKind15.Text & "#" & "#" & "#" & "#" & "#"
                End If


                '以下はメニュー　ここから

                If ComboBox16.Text <> "" Then
                    ' Slots 16 to 20 follow the same format, taking their quantities from
                    ' TextBox27, 29, 31, 33 and 35.
                    Dim SPP16() As String
                    SPP16 = Split(ComboBox16.Text, ",")
                    Haigo = Haigo & "<>" & SPP16(0) & "#" & SPP16(1) & "#" & TextBox27.Text & "#" & HaigoKind16.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox17.Text <> "" Then
                    Dim SPP17() As String
                    SPP17 = Split(ComboBox17.Text, ",")
                    Haigo = Haigo & "<>" & SPP17(0) & "#" & SPP17(1) & "#" & TextBox29.Text & "#" & HaigoKind17.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox18.Text <> "" Then
                    Dim SPP18() As String
                    SPP18 = Split(ComboBox18.Text, ",")
                    Haigo = Haigo & "<>" & SPP18(0) & "#" & SPP18(1) & "#" & TextBox31.Text & "#" & HaigoKind18.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox19.Text <> "" Then
                    Dim SPP19() As String
                    SPP19 = Split(ComboBox19.Text, ",")
                    Haigo = Haigo & "<>" & SPP19(0) & "#" & SPP19(1) & "#" & TextBox33.Text & "#" & HaigoKind19.Text & "#" & "#" & "#" & "#" & "#"
                End If

                If ComboBox20.Text <> "" Then
                    Dim SPP20() As String
                    SPP20 = Split(ComboBox20.Text, ",")
                    Haigo = Haigo & "<>" & SPP20(0) & "#" & SPP20(1) & "#" & TextBox35.Text & "#" & HaigoKind20.Text & "#" & "#" & "#" & "#" & "#"
                End If

                '以上はメニュー　ここまで

                TextBox3.Text = Replace(TextBox3.Text, ControlChars.CrLf, "<br>")
                ' Records are read back one line each with LineInput, so line breaks in the four
                ' multi-line boxes are encoded as "<br>". CrLf is replaced first so that it yields
                ' one "<br>" rather than two; the lone Cr and lone Lf passes then catch any breaks
                ' that remain.
                TextBox4.Text = Replace(TextBox4.Text, ControlChars.CrLf, "<br>")
                TextBox55.Text = Replace(TextBox55.Text, ControlChars.CrLf, "<br>")
                TextBox56.Text = Replace(TextBox56.Text, ControlChars.CrLf, "<br>")

                TextBox3.Text = Replace(TextBox3.Text, vbCr, "<br>")
                TextBox4.Text = Replace(TextBox4.Text, vbCr, "<br>")
                TextBox55.Text = Replace(TextBox55.Text, vbCr, "<br>")
                TextBox56.Text = Replace(TextBox56.Text, vbCr, "<br>")

                TextBox3.Text = Replace(TextBox3.Text, vbLf, "<br>")
                TextBox4.Text = Replace(TextBox4.Text, vbLf, "<br>")
                TextBox55.Text = Replace(TextBox55.Text, vbLf, "<br>")
                TextBox56.Text = Replace(TextBox56.Text, vbLf, "<br>")


                ' An edit must leave at least one material in the mix. With every slot empty the
                ' save is refused and File6 is left untouched.
                If Haigo = "" Then

                    MsgBox("配合(生地)の材料がひとつも入力されていません。" & ControlChars.CrLf & ControlChars.CrLf & "配合(生地)の材料は、ひとつ以上入力されていないと、メニューの登録はできません。", MsgBoxStyle.OkOnly, "お知らせ")
                    Exit Sub

                End If


                ' A leading "<>" can appear only when slot 1 is empty.
                If Haigo <> "" AndAlso Haigo.Substring(0, 2) = "<>" Then
                    Haigo = Haigo.Remove(0, 2)
                End If


            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub

            End Try

            Try
                ' PERORG is "%" for RadioButton1, "g" for RadioButton2, and empty when neither is
                ' checked; it is saved as field 12 of the record.
                If RadioButton1.Checked = True Then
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

            ' flagA becomes "yes" when the stored name differs from the new one. KeepA and KeepJI
            ' keep the stored id and name so that references in File2 and File7 can be found by
            ' their old text.
            Dim flagA As String = "no"
            Dim KeepA As String = ""
            Dim KeepJI As String = ""
            Dim KeepMenu As String = ""
            Dim KeepTanpin As String = ""

            Try
                ' The second full read of File6 copies every line into GGG and replaces the
                ' matching line with the edited record. GGG is written back only after the whole
                ' file has been read without error.
                FileOpen(1, File6, OpenMode.Input)

                Do Until EOF(1)

                    StrBuff = LineInput(1)

                    Dim SStrBuff As String() = Nothing
                    SStrBuff = Split(StrBuff, ",")

                    ' If several lines share the identifier, each is rewritten with the same
                    ' edited data, and KeepA and KeepJI end up holding the values of the last
                    ' match.
                    If SStrBuff(0) = TextBox21.Text Then

                        ' Haigo was checked to be non-empty above, so this branch runs for every
                        ' matching line.
                        If Haigo <> "" Then

                            If TextBox20.Text = "" Then  '空欄(非表示)の場合は、仕上り重量比が100％の状態のと等しい。
                                TextBox20.Text = "100"
                            End If

                            ' CDec turns the ratio into Decimal. The StShow values written into
                            ' the record below are whatever remains after this call; any it leaves
                            ' unset stay empty because of the reset at the top.
                            JikaGenKeisan(Haigo, CDec(TextBox20.Text))

                        End If

                        Dim StrBuffstrDL As String
                        Dim StrBuffREGDate As String
                        Dim StrBuffstrJAN As String

                        '変更後の写真が空欄ならば、変更前の写真を消す。
                        If TextBox25.Text <> "" Then
                            ' A new photo path in TextBox25 means the three photo fields come from
                            ' TextBox22 to TextBox24; otherwise the stored fields 7, 8 and 9 are
                            ' kept.
                            StrBuffstrDL = TextBox22.Text
                            StrBuffREGDate = TextBox23.Text
                            StrBuffstrJAN = TextBox24.Text
                        Else
                            StrBuffstrDL = SStrBuff(7)
                            StrBuffREGDate = SStrBuff(8)
                            StrBuffstrJAN = SStrBuff(9)
                        End If

                        ' This step applies when the picture box is empty and an image named by
                        ' the record id followed by stored field 9 exists under Dir\IngImage. That
                        ' file is sent to the recycle bin with only error dialogs, and the three
                        ' photo fields are cleared so the record no longer names it. If no such
                        ' file exists, the fields chosen above are kept.
                        If PictureBox1.Image Is Nothing = True Then
                            If My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & SStrBuff(0) & SStrBuff(9)) Then
                                My.Computer.FileSystem.DeleteFile(Dir & "\IngImage\" & SStrBuff(0) & SStrBuff(9), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)

                                StrBuffstrDL = ""
                                StrBuffREGDate = ""
                                StrBuffstrJAN = ""
                            End If
                        End If

                        If TextBox25.Text <> "" Then
                            If My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & SStrBuff(0) & TextBox24.Text) Then  '以前同じJANコードのものが登録されていたことがある可能性あり　削除して上書き保存と考える。
                                My.Computer.FileSystem.DeleteFile(Dir & "\IngImage\" & SStrBuff(0) & TextBox24.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                            End If
                            ' CopyFile without an overwrite argument fails when the target already
                            ' exists, which is why any file of that name is removed first.
                            My.Computer.FileSystem.CopyFile(TextBox25.Text, Dir & "\IngImage\" & SStrBuff(0) & TextBox24.Text)
                        End If

                        ' The edited line has 44 comma-separated fields: 0 id, 1 name, 2 reading,
                        ' 3 and 4 multi-line text, 5 Haigo, 6 TextBox56, 7 to 9 the photo fields,
                        ' 10 StShowGenka1, 11 "1000", 12 PERORG, 13 classification and 14
                        ' TextBox55. Odd fields 15 to 31 hold the other StShow values, each
                        ' followed by the literal "1000". Field 33 is the finished weight ratio,
                        ' 34 is StShowDai2Genka1, 35 to 42 are empty, and 43 is the fixed marker
                        ' text.
                        GGG = GGG & SStrBuff(0) & "," & TextBox1.Text & "," & TextBox2.Text & "," & TextBox3.Text & "," & TextBox4.Text & "," & Haigo & "," & TextBox56.Text & "," & StrBuffstrDL & "," & StrBuffREGDate & "," & StrBuffstrJAN & "," & StShowGenka1 & "," & "1000" & "," & PERORG & "," & ComboBox29.Text & "," & TextBox55.Text & "," & StShowCalory1 & "," & "1000" & "," & StShowFat1 & "," & "1000" & "," & StShowSeni1 & "," & "1000" & "," & StShowShio1 & "," & "1000" & "," & StShowTanpaku1 & "," & "1000" & "," & StShowTansui1 & "," & "1000" & "," & StShowYobi11 & "," & "1000" & "," & StShowYobi21 & "," & "1000" & "," & StShowYobi31 & "," & "1000" & "," & TextBox20.Text & "," & StShowDai2Genka1 & "," & "," & "," & "," & "," & "," & "," & "," & ",削除厳禁" & vbNewLine

                        KeepA = SStrBuff(0)
                        KeepJI = SStrBuff(1)
                        If KeepJI <> TextBox1.Text Then
                            flagA = "yes"
                        End If
                    Else
                        ' Other lines are copied field by field from 0 to 42, and the marker is
                        ' appended again. A line with fewer than 43 fields raises an index error;
                        ' the Catch then ends the handler and File6 is left as it was.
                        GGG = GGG & SStrBuff(0) & "," & SStrBuff(1) & "," & SStrBuff(2) & "," & SStrBuff(3) & "," & SStrBuff(4) & "," & SStrBuff(5) & "," & SStrBuff(6) & "," & SStrBuff(7) & "," & SStrBuff(8) & "," & SStrBuff(9) & "," & SStrBuff(10) & "," & SStrBuff(11) & "," & SStrBuff(12) & "," & SStrBuff(13) & "," & SStrBuff(14) & "," & SStrBuff(15) & "," & SStrBuff(16) & "," & SStrBuff(17) & "," & SStrBuff(18) & "," & SStrBuff(19) & "," & SStrBuff(20) & "," & SStrBuff(21) & "," & SStrBuff(22) & "," & SStrBuff(23) & "," & SStrBuff(24) & "," & SStrBuff(25) & "," & SStrBuff(26) & "," & SStrBuff(27) & "," & SStrBuff(28) & "," & SStrBuff(29) & "," & SStrBuff(30) & "," & SStrBuff(31) & "," & SStrBuff(32) & "," & SStrBuff(33) & "," & SStrBuff(34) & "," & SStrBuff(35) & "," & SStrBuff(36) & "," & SStrBuff(37) & "," & SStrBuff(38) & "," & SStrBuff(39) & "," & SStrBuff(40) & "," & SStrBuff(41) & "," & SStrBuff(42) & ",削除厳禁" & vbNewLine
                    End If
                Loop

                ' The "<br>" encoding is needed only inside the file line, so once the record is
                ' built the four boxes show real line breaks again.
                TextBox3.Text = Replace(TextBox3.Text, "<br>", vbNewLine)
                TextBox4.Text = Replace(TextBox4.Text, "<br>", vbNewLine)
                TextBox55.Text = Replace(TextBox55.Text, "<br>", vbNewLine)
                TextBox56.Text = Replace(TextBox56.Text, "<br>", vbNewLine)

            Catch ex As Exception

                MsgBox(ex.Message)
                Exit Sub

            Finally

                ' Closing in Finally releases file 1 before File6 is reopened for output as file
                ' 2.
                FileClose(1)

            End Try


            Try
                ' OpenMode.Output truncates File6 and replaces its content with GGG in a single
                ' Print call. Print adds no line terminator of its own, so the file's line breaks
                ' are exactly the vbNewLine after each record.
                FileOpen(2, File6, OpenMode.Output)
                Print(2, GGG)
            Catch ex As Exception

                MsgBox(ex.Message)
                Exit Sub

            Finally

                FileClose(2)

            End Try

            '書き込み作業が終わったら、次にメニュー一覧表もデータが存在すれば書き換える。

            Dim KeepR As String = ""

            ' File2 is rewritten only when it exists and the name actually changed, so an
            ' unchanged name leaves both File2 and File7 untouched.
            If My.Computer.FileSystem.FileExists(File2) = True And flagA = "yes" Then

                Try

                    ' File2 is read completely into KeepMenu before it is reopened for output,
                    ' because opening it for output truncates it.
                    FileOpen(7, File2, OpenMode.Input)

                    Do Until EOF(7)

                        StrBuff = LineInput(7)

                        ' Every occurrence of "oldId#oldName" on the line is replaced with
                        ' "id#newName". Because TextBox21 matched KeepA, only the name part
                        ' changes: with id "5", old name "Custard" and new name "Vanilla custard",
                        ' "5#Custard" becomes "5#Vanilla custard". The pair is matched as plain
                        ' text anywhere in the line.
                        StrBuff = Replace(StrBuff, KeepA & "#" & KeepJI, TextBox21.Text & "#" & TextBox1.Text)
                        ' Lines are rejoined with CrLf, so the rewritten file ends with one line
                        ' break after its last line.
                        KeepMenu = KeepMenu & StrBuff & ControlChars.CrLf

                    Loop

                Catch ex As Exception

                    MsgBox(ex.Message)
                    Exit Sub

                Finally

                    FileClose(7)

                End Try

                Try

                    '変更後のデータベースが完成した。
                    FileOpen(6, File2, OpenMode.Output)
                    Print(6, KeepMenu)
                    ' KeepR collects the label of each file rewritten, for the notice shown
                    ' afterwards.
                    KeepR = KeepR & "メニュー "

                Catch ex As Exception

                    MsgBox(ex.Message)
                    Exit Sub

                Finally

                    FileClose(6)

                End Try
            End If

            '最後に、単品ファイルの場合もしかり。
            If My.Computer.FileSystem.FileExists(File7) = True And flagA = "yes" Then

                Try

                    ' The same rename pass is applied to File7, using its own file numbers 72 and
                    ' 62.
                    FileOpen(72, File7, OpenMode.Input)

                    Do Until EOF(72)

                        StrBuff = LineInput(72)

                        StrBuff = Replace(StrBuff, KeepA & "#" & KeepJI, TextBox21.Text & "#" & TextBox1.Text)
                        KeepTanpin = KeepTanpin & StrBuff & ControlChars.CrLf

                    Loop

                Catch ex As Exception

                    MsgBox(ex.Message)
                    Exit Sub

                Finally

                    FileClose(72)

                End Try

                Try

                    '変更後のデータベースが完成した。
                    FileOpen(62, File7, OpenMode.Output)
                    Print(62, KeepTanpin)
                    KeepR = KeepR & "単品料理 "

                Catch ex As Exception

                    MsgBox(ex.Message)
                    Exit Sub

                Finally

                    FileClose(62)

                End Try
            End If

            Try
                ' The notice names every file that was rewritten; it shows both labels when File2
                ' and File7 exist and the name changed.
                If KeepR <> "" Then
                    MsgBox("自家製原材料名が変更されましたので、すでに登録されている" & KeepR & "で、この自家製原材料が使用されているものについては、当該自家製原材料名をすべて書き換えました。", MsgBoxStyle.Information, "お知らせ")
                End If

                TanpinKeisan_WhenJikaGenChanged(TextBox21.Text)  'TextBox21こそが前の名前を表すが、単品計算中の文字列がTextBox21.Textを含むものは再計算される。

            Catch ex As Exception

                MsgBox(ex.Message)
                Exit Sub

            End Try

            Try

                MsgBox("修正しました。", MsgBoxStyle.Information, "お知らせ")

                ' The list text for the edited entry is built from the id, the new name and
                ' JikaAddWord, and it is used to reselect the entry in Form1.ListBox2. The
                ' selection is set after Genzairyo_Load, since that call reloads the list.
                Dim StrSelect As String = TextBox21.Text & "," & TextBox1.Text & JikaAddWord

                Genzairyo_Load()

                Form1.ListBox2.SelectedItem = StrSelect


                ' Shokika is called only on the forms currently visible; hidden ones are left
                ' alone.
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

                MsgBox(ex.Message)
                Exit Sub

            End Try

            End If

        Catch ex As Exception
            ' Catches whatever escapes the stages above and shows its message; as this is the end
            ' of the handler, nothing further runs.
            MsgBox(ex.Message)
        End Try


    End Sub 'Fin


End Class
