Imports System.IO
Imports System.IO.Compression
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one header row plus one row per line of File2 to a CSV the user picks, filling the
    ''' computed columns from what ItemKeisan leaves behind.
    ''' </summary>
    Private Sub メニューの計算値を出力ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles メニューの計算値を出力ToolStripMenuItem.Click
        Try
            ' Without File2 nothing is registered, so the handler returns before any dialog
            ' appears.
            If My.Computer.FileSystem.FileExists(File2) = False Then
                MsgBox("メニューがまだ登録されていません。")
                Exit Sub
            End If
            Dim scFileDlg As New SaveFileDialog()
            scFileDlg.FileName = "メニューの計算値.csv"
            scFileDlg.InitialDirectory = ""
            scFileDlg.Filter =
                "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
            scFileDlg.FilterIndex = 1
            scFileDlg.Title = "保存先のファイルを選択してください"
            scFileDlg.RestoreDirectory = True
            scFileDlg.OverwritePrompt = True
            scFileDlg.CheckPathExists = True

            If scFileDlg.ShowDialog() = DialogResult.OK Then

                ' File number 10 stays open across the whole loop. The Finally block closes it on
                ' every path, including the Exit Sub just below, because Finally runs even when
                ' Try is left early.
                FileOpen(10, File2, OpenMode.Input)
                ' An existing but empty File2 ends the export here, before the progress bar, which
                ' is still hidden, is configured.
                If EOF(10) Then
                    MsgBox("メニューがひとつも登録されてません", MsgBoxStyle.Information, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If
                ' Lines whose third field (the reading) is non-empty go to ComboBox1 and the rest to
                ' ComboBox6. Merged in that order through ComboBox7, the CSV lists the menus with a
                ' reading first, sorted by it (ComboBox1 is Sorted), and the others after, in file order.
                ComboBox1.Items.Clear()
                ComboBox6.Items.Clear()
                Do Until EOF(10)
                    StrBuff = LineInput(10)
                    ' Field 2 holds the reading. A line with fewer than three comma-separated
                    ' fields makes this index throw, and the Catch then shows the message.
                    Dim FoodSplitBuff() As String = Split(StrBuff, ",")
                    If FoodSplitBuff(2) <> "" Then
                        ComboBox1.Items.Add(FoodSplitBuff(2) & "<<<" & StrBuff)
                    Else
                        ComboBox6.Items.Add(FoodSplitBuff(2) & "<<<" & StrBuff)
                    End If
                Loop
                ComboBox7.Items.Clear()
                Dim sItem As String = ""
                For Each sItem In ComboBox1.Items
                    ComboBox7.Items.Add(sItem)
                Next
                For Each sItem In ComboBox6.Items
                    ComboBox7.Items.Add(sItem)
                Next
                ' Counts the menus so the progress bar can have exactly one step per row written.
                Dim ItemCount As Integer = 0
                ComboBox5.Items.Clear()
                For Each sItem In ComboBox7.Items
                    Dim FoodSplitBuff() As String = Split(sItem, "<<<")
                    ComboBox5.Items.Add(FoodSplitBuff(1))
                    ItemCount = ItemCount + 1
                Next

                ToolStripStatusLabel1.Visible = True
                ToolStripStatusLabel1.Text = "処理しています..."
                Application.DoEvents()
                ToolStripProgressBar1.Visible = True
                ' With Minimum and Value at 1 and one PerformStep per menu, the bar fills before
                ' the last step and then stays clamped at Maximum. For example, with 3 menus the
                ' value goes 1→2→3→3.
                ToolStripProgressBar1.Minimum = 1
                ToolStripProgressBar1.Maximum = ItemCount
                ToolStripProgressBar1.Value = 1
                ToolStripProgressBar1.Step = 1

                ' Config1 decides which tax mode gets the leading columns. An empty value counts
                ' as 税抜き, and any other value leaves both labels empty, so the headers lose their
                ' prefix.
                Dim NormalStr As String = ""
                Dim DainiStr As String = ""
                If Config1 = "税抜き" Or Config1 = "" Then
                    NormalStr = "税抜き"
                    DainiStr = "税込み"
                ElseIf Config1 = "税込み" Then
                    NormalStr = "税込み"
                    DainiStr = "税抜き"
                End If
                Dim MojiStr As String = "ID,メニュー名,分類名," & NormalStr & "売価," & DainiStr & "売価," _
                    & "メニュー重量(入力食数),メニュー重量(1食)," _
                    & NormalStr & "メニュー原価(入力食数)," & NormalStr & "メニュー原価(1食)," _
                    & DainiStr & "メニュー原価(入力食数)," & DainiStr & "メニュー原価(1食)," _
                    & NormalStr & "メニュー原価率," & DainiStr & "メニュー原価率," _
                    & "メニュー熱量(入力食数),メニュー熱量(1食),メニュー脂質(入力食数),メニュー脂質(1食),メニュー食物繊維総量(入力食数)," _
                    & "メニュー食物繊維総量(1食),メニュー食塩相当量(入力食数),メニュー食塩相当量(1食),メニューたんぱく質(入力食数)," _
                    & "メニューたんぱく質(1食),メニュー炭水化物(入力食数),メニュー炭水化物(1食),メニュー予備項目1(入力食数),メニュー予備項目1(1食)," _
                    & "メニュー予備項目2(入力食数),メニュー予備項目2(1食),メニュー予備項目3(入力食数),メニュー予備項目3(1食)" & vbCrLf
                For Each sItem In ComboBox5.Items
                    ' Keeps the raw fields of the line for the non-computed columns. The computed
                    ' ones come from ItemKeisan.
                    Dim FoodSplitBuff() As String = Split(sItem, ",")
                    ' ItemKeisan receives the whole raw line. The checks below read the StShow*
                    ' and Show* values it is expected to have set for this menu.
                    Call ItemKeisan(sItem)
                    ' Each of the 24 computed columns follows this rule. If the display string
                    ' contains 計算不可, the cell is left blank; otherwise the St variable is
                    ' overwritten with the matching Show value, so it now holds exactly the text
                    ' written into the row.
                    If StShowGenka1.Contains("計算不可") Then
                        StShowGenka1 = ""
                    Else
                        StShowGenka1 = ShowGenka1
                    End If
                    If StShowGenka2.Contains("計算不可") Then
                        StShowGenka2 = ""
                    Else
                        StShowGenka2 = ShowGenka2
                    End If
                    If StShowDai2Genka1.Contains("計算不可") Then
                        StShowDai2Genka1 = ""
                    Else
                        StShowDai2Genka1 = ShowDai2Genka1
                    End If
                    If StShowDai2Genka2.Contains("計算不可") Then
                        StShowDai2Genka2 = ""
                    Else
                        StShowDai2Genka2 = ShowDai2Genka2
                    End If
                    If StShowGenkaRitsu.Contains("計算不可") Then
                        StShowGenkaRitsu = ""
                    Else
                        StShowGenkaRitsu = ShowGenkaRitsu
                    End If
                    If StShowDai2GenkaRitsu.Contains("計算不可") Then
                        StShowDai2GenkaRitsu = ""
                    Else
                        StShowDai2GenkaRitsu = ShowDai2GenkaRitsu
                    End If
                    If StShowCalory1.Contains("計算不可") Then
                        StShowCalory1 = ""
                    Else
                        StShowCalory1 = ShowCalory1
                    End If
                    If StShowCalory2.Contains("計算不可") Then
                        StShowCalory2 = ""
                    Else
                        StShowCalory2 = ShowCalory2
                    End If
                    If StShowFat1.Contains("計算不可") Then
                        StShowFat1 = ""
                    Else
                        StShowFat1 = ShowFat1
                    End If
                    If StShowFat2.Contains("計算不可") Then
                        StShowFat2 = ""
                    Else
                        StShowFat2 = ShowFat2
                    End If
                    If StShowSeni1.Contains("計算不可") Then
                        StShowSeni1 = ""
                    Else
                        StShowSeni1 = ShowSeni1
                    End If
                    If StShowSeni2.Contains("計算不可") Then
                        StShowSeni2 = ""
                    Else
                        StShowSeni2 = ShowSeni2
                    End If
                    If StShowShio1.Contains("計算不可") Then
                        StShowShio1 = ""
                    Else
                        StShowShio1 = ShowShio1
                    End If
                    If StShowShio2.Contains("計算不可") Then
                        StShowShio2 = ""
                    Else
                        StShowShio2 = ShowShio2
                    End If
                    If StShowTanpaku1.Contains("計算不可") Then
                        StShowTanpaku1 = ""
                    Else
                        StShowTanpaku1 = ShowTanpaku1
                    End If
                    If StShowTanpaku2.Contains("計算不可") Then
                        StShowTanpaku2 = ""
                    Else
                        StShowTanpaku2 = ShowTanpaku2
                    End If
                    If StShowTansui1.Contains("計算不可") Then
                        StShowTansui1 = ""
                    Else
                        StShowTansui1 = ShowTansui1
                    End If
                    If StShowTansui2.Contains("計算不可") Then
                        StShowTansui2 = ""
                    Else
                        StShowTansui2 = ShowTansui2
                    End If
                    If StShowYobi11.Contains("計算不可") Then
                        StShowYobi11 = ""
                    Else
                        StShowYobi11 = ShowYobi11
                    End If
                    If StShowYobi12.Contains("計算不可") Then
                        StShowYobi12 = ""
                    Else
                        StShowYobi12 = ShowYobi12
                    End If
                    If StShowYobi21.Contains("計算不可") Then
                        StShowYobi21 = ""
                    Else
                        StShowYobi21 = ShowYobi21
                    End If
                    If StShowYobi22.Contains("計算不可") Then
                        StShowYobi22 = ""
                    Else
                        StShowYobi22 = ShowYobi22
                    End If
                    If StShowYobi31.Contains("計算不可") Then
                        StShowYobi31 = ""
                    Else
                        StShowYobi31 = ShowYobi31
                    End If
                    If StShowYobi32.Contains("計算不可") Then
                        StShowYobi32 = ""
                    Else
                        StShowYobi32 = ShowYobi32
                    End If
                    ' Maps raw fields to columns: 0 → ID, 1 → name, 13 → category, 11 and 18 → the
                    ' two selling prices, 10 and 6 → the two weights. The 24 computed values
                    ' follow in header order.
                    MojiStr = MojiStr & FoodSplitBuff(0) & "," & FoodSplitBuff(1) & "," & FoodSplitBuff(13) & "," & FoodSplitBuff(11) _
                        & "," & FoodSplitBuff(18) & "," & FoodSplitBuff(10) & "," & FoodSplitBuff(6) _
                        & "," & StShowGenka1 & "," & StShowGenka2 & "," & StShowDai2Genka1 & "," & StShowDai2Genka2 & "," & StShowGenkaRitsu & "," & StShowDai2GenkaRitsu _
                        & "," & StShowCalory1 & "," & StShowCalory2 & "," & StShowFat1 & "," & StShowFat2 & "," & StShowSeni1 & "," & StShowSeni2 _
                        & "," & StShowShio1 & "," & StShowShio2 & "," & StShowTanpaku1 & "," & StShowTanpaku2 & "," & StShowTansui1 & "," & StShowTansui2 _
                        & "," & StShowYobi11 & "," & StShowYobi12 & "," & StShowYobi21 & "," & StShowYobi22 & "," & StShowYobi31 & "," & StShowYobi32 & vbCrLf
                    ' Advances once per written row, matching the ItemCount maximum set above.
                    ToolStripProgressBar1.PerformStep()
                Next
                ' The whole CSV is built in memory and written at once. Passing False to
                ' StreamWriter replaces any existing file, which the dialog's OverwritePrompt has
                ' already confirmed.
                Dim usEncoding = Encoding.GetEncoding("sjis")
                Dim writer1 As StreamWriter
                writer1 = New StreamWriter(scFileDlg.FileName, False, usEncoding)
                writer1.Write(MojiStr)
                writer1.Close()

                ToolStripProgressBar1.Visible = False
                ToolStripStatusLabel1.Text = "処理が完了しました。"
                MsgBox("メニューの計算データをcsvファイルに書き出しました。", MsgBoxStyle.Information, "お知らせ")
            End If
        Catch ex As Exception
            ' Any failure during reading, computing or writing ends up here. The progress UI is
            ' reset, and the Finally still closes file 10.
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""
        Finally
            FileClose(10)
        End Try


    End Sub

    ''' <summary>
    ''' Zips the whole data folder Dir into a file the user names. The progress bar moves through
    ''' fixed milestones out of 10, with half-second pauses between them.
    ''' </summary>
    Private Sub 登録データのエクスポートToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 登録データのエクスポートToolStripMenuItem.Click


        Try
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 0
            ToolStripProgressBar1.Maximum = 10
            ToolStripProgressBar1.Value = 0
            Dim scFileDlg As New SaveFileDialog()
            ' ExpFile is the suggested file name. The title shows ExpFileName so the user knows
            ' the default can be renamed.
            scFileDlg.FileName = ExpFile
            scFileDlg.InitialDirectory = ""
            scFileDlg.Filter =
                "ZIPファイル(*.zip)|*.zip|すべてのファイル(*.*)|*.*"
            scFileDlg.FilterIndex = 1
            scFileDlg.Title = "エクスポート先の場所とファイル名を指定してください。ファイル名は、デフォルトで「" & ExpFileName & "」となっていますが、分かりやすい名前に変更しても構いません。"
            scFileDlg.RestoreDirectory = True
            scFileDlg.OverwritePrompt = True
            scFileDlg.CheckPathExists = True
            If scFileDlg.ShowDialog() = DialogResult.OK Then
                If MessageBox.Show("登録データを選択したZIPファイルにエクスポートしてもよろしいですか？" & vbCrLf & vbCrLf & "このコマンドを実行すると、現在の登録データが指定したZIPファイルに圧縮されてエクスポートされます。",
                                       "エクスポートの確認",
                                       MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Information) = DialogResult.Yes Then
                    ToolStripStatusLabel1.Text = "処理中です..."
                    ToolStripProgressBar1.Value = 2
                    System.Threading.Thread.Sleep(500)
                    ' Makes sure the file DataNmae exists in Dir before zipping. The import
                    ' accepts an archive only if it has DirName/DataNmae or DirName/GKJI1.02.dat,
                    ' so an export that has neither would be refused later.
                    If My.Computer.FileSystem.FileExists(Dir & "\" & DataNmae) = False Then
                        FileOpen(200, Dir & "\" & DataNmae, OpenMode.Output)
                        PrintLine(200, "Done")
                        FileClose(200)
                    End If
                    ToolStripProgressBar1.Value = 4
                    System.Threading.Thread.Sleep(500)
                    ' ZipFile.CreateFromDirectory throws if the destination file already exists.
                    ' Overwriting was confirmed in the dialog, so the old file is sent to the
                    ' recycle bin first.
                    If My.Computer.FileSystem.FileExists(scFileDlg.FileName) Then
                        My.Computer.FileSystem.DeleteFile(
                          scFileDlg.FileName, FileIO.UIOption.OnlyErrorDialogs,
                         FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                    End If
                    ToolStripProgressBar1.Value = 5
                    System.Threading.Thread.Sleep(500)
                    ToolStripStatusLabel1.Text = "処理中です...時間がかかる場合があります。お待ちください"
                    Application.DoEvents()
                    ' Form31 is shown and painted with DoEvents before compression starts, because
                    ' CreateFromDirectory blocks the UI thread until it finishes. Disabling Me
                    ' stops input to the main form during that time.
                    Form31.Show()
                    Form31.Activate()
                    Application.DoEvents()
                    Me.Enabled = False
                    ZipFile.CreateFromDirectory(Dir, scFileDlg.FileName, CompressionLevel.Optimal, True, System.Text.Encoding.GetEncoding("shift_jis"))
                    Me.Enabled = True
                    Form31.Close()
                    ToolStripProgressBar1.Value = 10
                    ToolStripStatusLabel1.Text = "完了しました。"
                    MsgBox("登録データを" & scFileDlg.FileName & "にエクスポートしました。", MsgBoxStyle.Information, "お知らせ")
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                Else
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If
            Else
                ToolStripProgressBar1.Visible = False
                ToolStripStatusLabel1.Text = ""
            End If

        Catch ex As Exception
            ' Re-enables the form in case the exception came from the compression, after
            ' Me.Enabled was set to False.
            Me.Enabled = True
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the data folder with the contents of a chosen zip, but only after the archive
    ''' passes the entry check below.
    ''' </summary>
    Private Sub 登録データインポートToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 登録データインポートToolStripMenuItem.Click

        Try
            ToolStripProgressBar1.Visible = True
            ToolStripProgressBar1.Minimum = 0
            ToolStripProgressBar1.Maximum = 10
            ToolStripProgressBar1.Value = 0
            Dim scFileDlg As New OpenFileDialog()
            scFileDlg.FileName = ""
            scFileDlg.InitialDirectory = ""
            scFileDlg.Filter =
                "ZIPファイル(*.zip)|*.zip|すべてのファイル(*.*)|*.*"
            scFileDlg.FilterIndex = 1
            scFileDlg.Title = "インポートするファイルを選択して、「開く」をクリックしてください。" & "インポートする前に必ず登録データのバックアップを取っておいてください。"
            scFileDlg.RestoreDirectory = True
            scFileDlg.CheckFileExists = True
            scFileDlg.CheckPathExists = True
            If scFileDlg.ShowDialog() = DialogResult.OK Then
                If MessageBox.Show("選択した登録データをインポートしてもよろしいですか？" & vbCrLf & vbCrLf & "このコマンドを実行すると、現在の登録データは、選択したインポート用の新しい登録データに置き換えられ、" & "元に戻すことはできません。" & vbCrLf & vbCrLf _
                                       & "万が一のために、必ず現在の登録データをバックアップしてからインポートしてください。",
                                       "削除の確認",
                                       MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Information) = DialogResult.Yes Then
                    ToolStripStatusLabel1.Text = "処理中です..."
                    ToolStripProgressBar1.Value = 2
                    System.Threading.Thread.Sleep(500)
                    Dim ImportOK As Boolean = False
                    ' The archive is opened read-only just to inspect its entries. Exit Sub inside
                    ' Using still disposes it before the handler returns.
                    Using za As ZipArchive = ZipFile.OpenRead(scFileDlg.FileName)

                        ' Entry names use "/" and the DirName prefix, which matches how the export
                        ' lays out entries when it includes the base folder.
                        Dim DataEnt As ZipArchiveEntry = za.GetEntry(DirName & "/" & DataNmae)
                        Dim IniEnt As ZipArchiveEntry = za.GetEntry(DirName & "/GKJI1.02.dat")
                        ' Either marker file is enough. Or evaluates both sides, which does no
                        ' harm here because both are plain Nothing checks.
                        If (DataEnt IsNot Nothing) Or (IniEnt IsNot Nothing) Then
                            ImportOK = True

                        Else
                            MsgBox("インポートできない形式のデータをインポートしようとしたので、インポートは行われませんでした。")
                            ToolStripProgressBar1.Visible = False
                            ToolStripStatusLabel1.Text = ""
                            Exit Sub
                        End If
                    End Using

                    ToolStripProgressBar1.Value = 4
                    System.Threading.Thread.Sleep(500)
                    If ImportOK = True Then
                        ' The current folder is sent to the recycle bin before extracting, because
                        ' ExtractToDirectory throws when a file it would write already exists.
                        If My.Computer.FileSystem.DirectoryExists(Dir) Then
                            My.Computer.FileSystem.DeleteDirectory(
                          Dir, FileIO.UIOption.OnlyErrorDialogs,
                         FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
                        End If
                        ToolStripProgressBar1.Value = 5
                        System.Threading.Thread.Sleep(500)
                        ToolStripStatusLabel1.Text = "処理中です...時間がかかる場合があります。お待ちください"
                        Application.DoEvents()
                        ' The entries carry the DirName prefix, so extracting into MyDocumentDir
                        ' recreates a DirName folder there. It uses the same Shift-JIS name
                        ' encoding as the export.
                        ZipFile.ExtractToDirectory(scFileDlg.FileName, MyDocumentDir, System.Text.Encoding.GetEncoding("shift_jis"))
                        ToolStripProgressBar1.Value = 6
                        System.Threading.Thread.Sleep(500)
                        Me.Enabled = True
                        ' Form24 is closed, and ShikiGamen runs only after extraction, so it works
                        ' on the newly imported files.
                        Call Form24.Close()
                        Call ShikiGamen()
                        ToolStripStatusLabel1.Text = "完了しました。"
                        ToolStripProgressBar1.Value = 10
                        MsgBox("選択した新しい登録データをインポートしました。", MsgBoxStyle.Information, "お知らせ")
                        ToolStripProgressBar1.Visible = False
                        ToolStripStatusLabel1.Text = ""

                    End If
                Else
                    ToolStripProgressBar1.Visible = False
                    ToolStripStatusLabel1.Text = ""
                    Exit Sub
                End If
            Else
                ToolStripProgressBar1.Visible = False
                ToolStripStatusLabel1.Text = ""
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = ""
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected home-made ingredient, refusing plain ingredients, which belong to a
    ''' different menu command.
    ''' </summary>
    Private Sub 自家製原材料の削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 自家製原材料の削除ToolStripMenuItem.Click
        Try
            ' SelectedItem is Nothing when nothing is selected. VB's string comparison treats
            ' Nothing as equal to "", so this guard also covers no selection.
            If ListBox2.SelectedItem = "" Then
                MsgBox("自家製原材料が選択されていません。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
            Dim NameBuff() As String = Split(ListBox2.SelectedItem, ",")
            ' The first field must contain the JikaGenNameIni marker. Entries without it are plain
            ' ingredients, and the user is sent to the other command.
            If NameBuff(0).Contains(JikaGenNameIni) = False Then
                MsgBox("原材料は「原材料の削除」から削除してください。", MsgBoxStyle.Information, "お知らせ")
                Exit Sub
            End If
            ' Only the name field, the text before the first comma, is passed to JikaGenSakujo.
            Call JikaGenSakujo(NameBuff(0))
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub バージョン更新ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン更新ToolStripMenuItem.Click
        Try
            ' Show followed by Activate brings Form30's default instance to the front if it is
            ' already open.
            Form30.Show()
            Form30.Activate()
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub 削除原材料使用メニューToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除原材料使用メニューToolStripMenuItem.Click
        ' The check is left entirely to Item_Load_Include_Deled_Check. This handler only forwards
        ' the click.
        Call Item_Load_Include_Deled_Check()
    End Sub

    Private Sub 削除原材料使用自家原ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除原材料使用自家原ToolStripMenuItem.Click
        ' Same pattern as above, delegating to Genzairyo_Load_Include_Deled_Check.
        Call Genzairyo_Load_Include_Deled_Check()
    End Sub

    ''' <summary>
    ''' One handler serves both the button and the menu entry, so both open Form3 the same way.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, 商品の登録ToolStripMenuItem1.Click
        Form3.Show()
        Form3.Activate()
    End Sub

    Private Sub 商品の修正削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 商品の修正削除ToolStripMenuItem.Click, 訂正削除ToolStripMenuItem.Click
        ' Nothing and "" compare equal here, so having no selection in ListBox1 also stops the
        ' handler before Form7 is reopened.
        If ListBox1.SelectedItem = "" Then
            MsgBox("メニューが選択されていません", vbInformation, "お知らせ")
            Return
        End If
        ' 閉じてから開くと、Form7_Shown が今選んでいるメニューを読み込みます。
        Form7.Close()
        Form7.Show()
        Form7.Activate()
    End Sub

    Private Sub 削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 削除ToolStripMenuItem.Click
        If ListBox1.SelectedItem = "" Then
            MsgBox("メニューが選択されていません。", vbInformation, "お知らせ")
            Exit Sub
        End If
        ' The selected line's first comma-separated field is the key passed to ItemSakujo. Any
        ' confirmation and the actual deletion happen there.
        Call ItemSakujo(Split(ListBox1.SelectedItem, ",")(0))
    End Sub
End Class
