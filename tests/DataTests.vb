' Exercises the main form's data, settings, print and help menus by clicking them and then
' checking data files, list boxes and Module1 settings. Each test starts with Kotae.Junbi and
' writes its input files with Kaku. It queues dialog answers (Answers for confirmations,
' FileAnswers for chosen paths) before the click that needs them, clicks with Osu, and asserts on
' Saigo, Yomu or Module1. The assembly turns off parallel test runs.
Imports System.IO.Compression

''' <summary>データ・基本設定・印刷・ヘルプのメニュー。</summary>
Public Class DataTests
    Private ReadOnly Property F As Form1
        Get
            Return Gamen.Form1
        End Get
    End Property

    <Fact>
    Public Sub BackupThenRestoreBringsBackTheBackedUpData()
        Kotae.Junbi()
        ' The first backup runs before any data file exists, so it must end with the no-data
        ' message.
        Answers.Enqueue(DialogResult.Yes)
        Osu(F.登録データをバックアップToolStripMenuItem)
        Assert.Equal("登録データがまだありません", Saigo())
        Kaku(Module1.File7, "TP-1,Old,オールド")
        Kaku(Module1.File2, "1,Curry,カレー")
        Kaku(Module1.ConfigFile, "税込み")
        Answers.Enqueue(DialogResult.Yes)
        Osu(F.登録データをバックアップToolStripMenuItem)
        ' File7 is removed and a second backup is taken, so the restore must reproduce this later
        ' backup, which has no File7.
        IO.File.Delete(Module1.File7)
        Answers.Enqueue(DialogResult.Yes)
        Osu(F.登録データをバックアップToolStripMenuItem)
        Assert.Equal("登録データのバックアップを完了しました", Saigo())
        Kaku(Module1.File2, "2,Changed,カエタ")
        Module1.Config1 = "税抜き"
        ' Restoring needs two answers, so both Yes answers are queued before the click.
        Answers.Enqueue(DialogResult.Yes) : Answers.Enqueue(DialogResult.Yes)
        Osu(F.バックアップデータに復元ToolStripMenuItem)
        ' The list shows only the ID and name of each File2 line, so '1,Curry,カレー' appears as
        ' '1,Curry'.
        Assert.Equal({"1,Curry"}, F.ListBox1.Items.Cast(Of String).ToArray())
        Assert.False(IO.File.Exists(Module1.File7))
        Assert.Equal("税込み", Module1.Config1)
    End Sub

    <Fact>
    Public Sub ExportThenImportRoundTripsAndAZipWithoutTheMarkerIsRefused()
        Kotae.Junbi()
        Dim zip = Module1.MyDocumentDir & "/data-export.zip", bad = Module1.MyDocumentDir & "/data-bad.zip"
        For Each z In {zip, bad}
            IO.File.Delete(z)
        Next
        ' The bad zip holds only an empty Item.dat under DirName and lacks the marker that the
        ' import checks for.
        Using a = ZipFile.Open(bad, ZipArchiveMode.Create)
            a.CreateEntry(Module1.DirName & "/Item.dat")
        End Using
        Kaku(Module1.File2, "1,Curry,カレー")
        FileAnswers.Enqueue(zip) : Answers.Enqueue(DialogResult.Yes)
        Osu(F.登録データのエクスポートToolStripMenuItem)
        Kaku(Module1.File2, "2,Changed,カエタ")
        FileAnswers.Enqueue(bad) : Answers.Enqueue(DialogResult.Yes)
        Osu(F.登録データインポートToolStripMenuItem)
        Assert.Equal("インポートできない形式のデータをインポートしようとしたので、インポートは行われませんでした。", Saigo())
        Assert.StartsWith("2,Changed", Yomu(Module1.File2))
        FileAnswers.Enqueue(zip) : Answers.Enqueue(DialogResult.Yes)
        Osu(F.登録データインポートToolStripMenuItem)
        Assert.Equal("選択した新しい登録データをインポートしました。", Saigo())
        Assert.StartsWith("1,Curry", Yomu(Module1.File2))
    End Sub

    <Fact>
    Public Sub DeleteAllLeavesNoDataFolderAndEmptyListsOnlyAfterYes()
        Kotae.Junbi()
        Kaku(Module1.File2, "1,Curry,カレー")
        ' Loading fills ListBox1 first, so the final empty check proves the deletion cleared it.
        Module1.Item_Load()
        Answers.Enqueue(DialogResult.No)
        Osu(F.すべての登録データを削除ToolStripMenuItem)
        Assert.True(IO.File.Exists(Module1.File2))
        Answers.Enqueue(DialogResult.Yes)
        Osu(F.すべての登録データを削除ToolStripMenuItem)
        Assert.False(IO.Directory.Exists(Module1.Dir))
        Assert.Empty(F.ListBox1.Items)
    End Sub

    <Fact>
    Public Sub Form25AndForm29SaveWhatConfigDataReadReadsBackEachKeepingTheOtherSetting()
        Kotae.Junbi()
        ' Config1 comes from the first ConfigFile line and Config4 from the fourth, so the two
        ' blank lines keep 'a<>b<>' in place.
        Kaku(Module1.ConfigFile, "税込み", "", "", "a<>b<>")
        Osu(F.税抜き税込みToolStripMenuItem)
        Assert.True(Gamen.Form25.RadioButton2.Checked)
        Gamen.Form25.RadioButton1.Checked = True
        Osu(Gamen.Form25.Button1)
        Module1.ConfigData_Read()
        Assert.Equal({"税抜き", "a<>b<>"}, {Module1.Config1, Module1.Config4})
        Osu(F.製造者情報ToolStripMenuItem)
        Hassei(Gamen.Form29, "OnShown", EventArgs.Empty)
        Gamen.Form29.TextBox3.Text = "x<>y"
        Osu(Gamen.Form29.Button1)
        Module1.ConfigData_Read()
        ' Worked example: TextBox3 'x<>y' is stored with its <> made full-width and a <> separator
        ' added, so Config4 grows from 'a<>b<>' to 'a<>b<>x＜＞y<>' while Config1 keeps 税抜き.
        Assert.Equal({"税抜き", "a<>b<>x＜＞y<>"}, {Module1.Config1, Module1.Config4})
    End Sub

    <Fact>
    Public Sub PrintItemsReachTheWebBrowserDialogsAndTheListItemShowsItsSelection()
        Kotae.Junbi()
        Kaku(Module1.File, "1,Tomato" & New String(","c, 36))
        Module1.Genzairyo_Load()
        F.ListBox2.SelectedIndex = 0
        ' File3 is deleted so that its presence afterwards proves the clicks wrote the page again.
        IO.File.Delete(Module1.File3)
        Messages.Clear()
        For Each m In {F.印刷ToolStripMenuItem3, F.プレヴューToolStripMenuItem, F.ページ設定ToolStripMenuItem, F.印刷ToolStripMenuItem}
            Osu(m)
        Next
        ' Each of the four print items must yield exactly one message, and each must be the
        ' default NotImplementedException text.
        Assert.Equal(Enumerable.Repeat(New NotImplementedException().Message, 4), Messages)
        Assert.True(IO.File.Exists(Module1.File3))
    End Sub

    <Fact>
    Public Sub Form30ShowsTheVersionAndTheLicenceFileOrThatNoneIsRegistered()
        Kotae.Junbi()
        Osu(F.バージョン更新ToolStripMenuItem)
        Assert.Contains("このパソコンにはライセンスが登録されていません。", Gamen.Form30.Label1.Text)
        Gamen.Form30.Close()
        ' The label shows fields 0, 2 and 3 of the licence line (key, expiry, registered version)
        ' beside the running version 1.03. Field 1 is not shown.
        Kaku(Module1.licenceFile, "OLDKEY,123456789,2001/01/01,1.02,,,,,")
        Osu(F.バージョン更新ToolStripMenuItem)
        Assert.Equal(Module1.ProName & vbCrLf & "バージョン: 1.03" & vbCrLf & vbCrLf & "ライセンスキー: OLDKEY" & vbCrLf & "有効期限: 2001/01/01" & vbCrLf & "登録したバージョン: 1.02", Gamen.Form30.Label1.Text)
        Gamen.Form30.Close()
    End Sub

    <Fact>
    Public Sub VersionInformationShowsNameAndVersion()
        Kotae.Junbi()
        Osu(F.バージョン情報ToolStripMenuItem)
        ' Unlike Form30's label, this message has no colon after バージョン.
        Assert.Equal(Module1.ProName & vbCrLf & "バージョン 1.03", Saigo())
    End Sub
End Class
