''' <summary>
''' 原材料の登録と修正。ID が空なら新しく登録し、ID があれば File のその行を読み込んで書き直します。
''' </summary>
Public Class Form2

    ''' <summary>修正する原材料のID (Form1 が Show の前に入れます)。空なら登録です。</summary>
    Public ID As String = ""
    ''' <summary>
    ''' Stays Nothing for a new entry, which the image-deletion check in Button1_Click relies on.
    ''' </summary>
    Dim Kyu() As String             '修正前の行
    ''' <summary>
    ''' Set only when a file is picked in the dialog and cleared by Button4, so a non-empty value
    ''' means a new image is waiting to be copied on save.
    ''' </summary>
    Dim GazouFile As String = ""    '選んだ画像ファイル
    Dim Gazou() As String = {"", "", ""}   '画像の幅・高さ・拡張子 (7～9列)

    ' 画面の欄と、それを入れる File の列番号。5番目 (TextBox5) からは数値の欄です。
    ReadOnly Retsu() As Integer = {1, 6, 10, 17, 2, 3, 4, 5, 11, 12, 13, 14, 15, 16, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28}
    ''' <summary>
    ''' Each control's position in this array pairs it with the column number at the same position
    ''' in Retsu, so both must be reordered together.
    ''' </summary>
    Private Function Ran() As Control()
        Return {TextBox1, TextBox2, TextBox3, ComboBox29, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TextBox13, TextBox14,
                TextBox15, TextBox16, TextBox17, TextBox18, TextBox19, TextBox20, TextBox21, TextBox22, TextBox23, TextBox24, TextBox25}
    End Function

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ComboBox29.Items.AddRange(GenBunrui)
            ComboBox1.SelectedIndex = 0
            ' A new entry stops here and keeps the empty fields and the default tax rate.
            If ID = "" Then Exit Sub

            Me.Text = "原材料の修正"
            Button1.Text = "修正(&S)"
            Kyu = Split(Gyou_Yomu(File).Find(Function(l) Split(l, ",")(0) = ID), ",")
            For i As Integer = 0 To Retsu.Length - 1
                ' Saved line breaks are stored as <br>, so they are turned back into real line
                ' breaks for display.
                Ran()(i).Text = Replace(Kyu(Retsu(i)), "<br>", vbCrLf)
            Next
            If Kyu(30) <> "" Then ComboBox1.Text = CDbl(Kyu(30)) * 100 & "%"
            Gazou = {Kyu(7), Kyu(8), Kyu(9)}
            ' Image files are named by ID plus the stored extension, for example "12" and ".jpg"
            ' give IngImage\12.jpg.
            If Kyu(9) <> "" And My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & ID & Kyu(9)) Then
                Gazou_Hyouji(Dir & "\IngImage\" & ID & Kyu(9))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Gazou_Hyouji(ByVal Path As String)
        ' Loading through a MemoryStream avoids the file lock that Image.FromFile keeps, so the
        ' old image can still be deleted or overwritten on save.
        PictureBox1.Image = System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(Path)))
    End Sub

    '登録・修正
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If TextBox1.Text = "" Then
                MsgBox("原材料の名前は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            If ComboBox29.Text = "" Then
                MsgBox("原材料の分類は必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            ' 数値の欄は 0 以上の半角数字 (小数点ひとつまで) だけ
            For Each t As Control In Ran().Skip(4)
                ' Like rejects any character other than digits and dots, such as "-" or "+", and
                ' IsNumeric then rejects strings like "1.2.3".
                If t.Text <> "" And (t.Text Like "*[!0-9.]*" Or Not IsNumeric(t.Text)) Then
                    MsgBox(t.Text & "は、0以上の数字ではありません。", , "お知らせ")
                    Exit Sub
                End If
            Next

            If TextBox25.Text = "" Then
                MsgBox("歩留まりは、必ず入力してください。", , "お知らせ")
                Exit Sub
            End If

            If CDbl(TextBox25.Text) > 100 Or CDbl(TextBox25.Text) < 1 Then
                MsgBox("歩留まりは、1以上100以下の数字でなくてはなりません。", , "お知らせ")
                Exit Sub
            End If

            If TextBox2.Text = "" Then
                If MsgBox("「ゲンザイリョウメイ」を全角カタカナで入力しないと、原材料リストが五十音順に表示されません。このまま登録しますか。" & vbLf & vbLf & "「ゲンザイリョウメイ」は、原材料を登録した後にも追加できます。", MsgBoxStyle.YesNo, "お知らせ") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' 「,」「<>」「#」は全角に、改行は <br> にして、一行 38 列にします。
            Dim f(37) As String
            For i As Integer = 0 To Retsu.Length - 1
                ' CRLF is replaced before lone CR and LF, so a Windows line break becomes one <br>
                ' and not two.
                f(Retsu(i)) = Replace(Replace(Replace(Replace(Replace(Replace(Ran()(i).Text, ",", "，"), "<>", "＜＞"), "#", "＃"), vbCrLf, "<br>"), vbCr, "<br>"), vbLf, "<br>")
            Next
            f(7) = Gazou(0)
            f(8) = Gazou(1)
            f(9) = Gazou(2)
            ' "8%" becomes 0.08.
            f(30) = CDbl(Replace(ComboBox1.Text, "%", "")) / 100

            ' 29列はもう一方の税の価格 (税抜き・未設定なら税込み価格、税込みなら税抜き価格)、31・32列は可食部の価格。
            ' Form3 の販売価格と同じく小数第2位に丸めます。
            If f(2) <> "" Then
                If Config1 = "税込み" Then
                    ' With a tax-included price of 108 and a rate of 0.08, this gives 108 / 1.08 =
                    ' 100.
                    f(29) = Marume(CDbl(f(2)) / (CDbl(f(30)) + 1))
                Else
                    ' A tax-excluded price of 100 at 0.08 gives 100 + 8 = 108.
                    f(29) = Marume(CDbl(f(2)) + CDbl(f(2)) * CDbl(f(30)))
                End If
                ' Column 28 is the yield percentage from TextBox25, so a price of 100 at 80 gives
                ' 100 / 0.8 = 125.
                f(31) = Marume(CDbl(f(2)) / (CDbl(f(28)) / 100))
                f(32) = Marume(CDbl(f(29)) / (CDbl(f(28)) / 100))
            End If

            ' 新しいIDは最後の行のID + 1
            Dim Gyou As List(Of String) = Gyou_Yomu(File)
            Dim Write_ID As String = ID
            If Write_ID = "" Then
                ' If the last row's ID is 12, the new ID is 13.
                Write_ID = If(Gyou.Count = 0, 1, Val(Split(Gyou(Gyou.Count - 1), ",")(0)) + 1)
            End If
            f(0) = Write_ID
            Dim n As Integer = Gyou.FindIndex(Function(l) Split(l, ",")(0) = Write_ID)
            If ID = "" Then
                Gyou.Add(Join(f, ","))
            ElseIf n < 0 Then
                MsgBox("処理しようとしているデータはすでに削除されています。", , "お知らせ")
                Exit Sub
            Else
                Gyou(n) = Join(f, ",")
            End If
            Gyou_Kaku(File, Gyou)

            ' 画像を消したか選び直したときは前の画像を消し、選んだ画像を IngImage にコピーします。
            If Kyu IsNot Nothing AndAlso (PictureBox1.Image Is Nothing Or GazouFile <> "") AndAlso My.Computer.FileSystem.FileExists(Dir & "\IngImage\" & ID & Kyu(9)) Then
                My.Computer.FileSystem.DeleteFile(Dir & "\IngImage\" & ID & Kyu(9))
            End If
            If GazouFile <> "" Then
                My.Computer.FileSystem.CopyFile(GazouFile, Dir & "\IngImage\" & Write_ID & Gazou(2), True)
            End If
            ' 名前を変えたときは、配合 (ID#名前#…) の名前も書き換えます (Form13 の自家製原材料と同じ)。
            If ID <> "" AndAlso Kyu(1) <> f(1) Then
                For Each DataFile As String In {File6, File7, File2}
                    If My.Computer.FileSystem.FileExists(DataFile) Then
                        ' The match requires a leading "," or "<>", so ID 12 does not also rewrite
                        ' entries for ID 112.
                        Gyou_Kaku(DataFile, Gyou_Yomu(DataFile).ConvertAll(Function(l) Replace(Replace(l, "," & ID & "#" & Kyu(1) & "#", "," & ID & "#" & f(1) & "#"), "<>" & ID & "#" & Kyu(1) & "#", "<>" & ID & "#" & f(1) & "#")))
                    End If
                Next
            End If
            ' Saving again from the same window then compares names and image columns against what
            ' was just written.
            If ID <> "" Then Kyu = f

            MsgBox(If(ID = "", "登録しました。", "修正しました。"), MsgBoxStyle.Information, "お知らせ")
            Genzairyo_Saiyomikomi()
            ' The item text must be the ID and name joined by a comma.
            Form1.ListBox2.SelectedItem = Write_ID & "," & f(1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function Marume(ByVal Kingaku As Decimal) As String
        ' 12.345 rounds to 12.35, and converting through Double drops trailing zeros, so 12.50 is
        ' written as "12.5".
        Return CStr(CDbl(Math.Round(Kingaku, 2, MidpointRounding.AwayFromZero)))
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Try
            ' The image is loaded before GazouFile is set, so a file that cannot be read leaves
            ' the previous choice in place.
            Gazou_Hyouji(OpenFileDialog1.FileName)
            GazouFile = OpenFileDialog1.FileName
            Gazou = {CStr(PictureBox1.Image.Width), CStr(PictureBox1.Image.Height), IO.Path.GetExtension(GazouFile)}
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '閉じる
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    '画像ファイルの削除
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' With the picture cleared and no file chosen, the next save deletes the stored image and
        ' blanks columns 7 to 9.
        PictureBox1.Image = Nothing
        GazouFile = ""
        Gazou = {"", "", ""}
    End Sub
End Class
