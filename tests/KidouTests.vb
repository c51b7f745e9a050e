' Drives startup and the start page end to end: the licence and terms gates, the first-run tax
' choice, loading saved views and lists, and the food table download. Each test starts with
' Kotae.Junbi, so folders and captured messages are fresh. Forms come from the default instances
' in Gamen and are driven by raising their protected event methods, and message texts are checked
' through Saigo. Tests that reach the network first call SabaaNiTsunagu, which points the licence
' and food database addresses at one local server.
Imports System.ComponentModel

''' <summary>起動: 主画面、ライセンスと使用許諾の確認、初回の税設定、代わりのサーバー (stubs/)。</summary>
Public Class KidouTests
    ''' <summary>
    ''' Shared by all tests so that the local server starts only once per run; Nothing means it has
    ''' not started yet.
    ''' </summary>
    Private Shared Url As String

    ''' <summary>代わりのサーバーを空いているポートで一度だけ動かし、プログラムの接続先をそこに向けます。</summary>
    Private Shared Sub SabaaNiTsunagu()
        If Url Is Nothing Then
            ' Port 0 asks the system for a free loopback port, and the listener is closed again
            ' before the server is started on that number.
            Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            l.Start()
            Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
            l.Stop()
            Global.stub.Sabaa.Kaishi(port)
            Url = "http://127.0.0.1:" & port
        End If
        ' Reassigned on every call, because a test can point Fooddb_Url at a missing path and then
        ' call this again to restore it.
        Module1.RemoteDatabase = Url & "/licence"
        Module1.Fooddb_Url = Url & "/fooddb"
    End Sub

    <Fact>
    Public Sub MainWindowHasItsTitleAndDataIsUnderTestHome()
        Kotae.Junbi()
        Assert.StartsWith(Environment.GetEnvironmentVariable("HOME"), Module1.Dir.Replace("\", "/"))
        Assert.EndsWith("1.03", Gamen.Form1.Text)
    End Sub

    <Fact>
    Public Sub GateOpensLicenceSendWithoutALicenceAndWithAnExpiredOrBrokenOne()
        Kotae.Junbi()
        ' Covers three cases: no licence file, an expiry one day back, and an unparsable expiry.
        ' In each, showing the main window opens LicenceSend, and closing it disposes the main
        ' window, so the next pass gets a new default instance.
        For Each kigen In {Nothing, CStr(Today.AddDays(-1)), "x"}
            If kigen IsNot Nothing Then Kaku(Module1.licenceFile, "KEY,123456789," & kigen & ",1.03,,,,,")
            Dim f1 = Gamen.Form1
            Hassei(f1, "OnShown", EventArgs.Empty)
            Assert.True(Gamen.LicenceSend.Visible)
            Gamen.LicenceSend.Close()
            Assert.True(f1.IsDisposed)
        Next
    End Sub

    <Fact>
    Public Sub LicenceMenuOpensLicenceSendWhichRefusesKeysAndLeavesTheProgramRunning()
        Kotae.Junbi()
        SabaaNiTsunagu()
        Dim f1 = Gamen.Form1
        Osu(f1.ライセンス登録ToolStripMenuItem)
        Dim ls = Gamen.LicenceSend
        Assert.True(ls.Visible)
        Osu(ls.Button1)
        Assert.Equal("ライセンスキーを入力してください。", Saigo())
        ls.TextBox1.Text = "1y-ABCD-1234"
        Osu(ls.Button1)
        Assert.Equal("一致するライセンスキーがありません。無効なライセンスキーです。", Saigo())
        ' A refused key must not leave a licence file behind. Closing LicenceSend from the menu,
        ' unlike at startup, keeps the main window alive.
        Assert.False(IO.File.Exists(Module1.licenceFile))
        ls.Close()
        Assert.False(f1.IsDisposed)
    End Sub

    <Fact>
    Public Sub AcceptingTheTermsWritesTheAcceptanceFileDownloadsTheFoodTableAndOpensForm26()
        Kotae.Junbi()
        SabaaNiTsunagu()
        ' Junbi left this folder empty, so the non-recursive delete succeeds before the terms
        ' screen runs.
        IO.Directory.Delete(Module1.AppDataDir)
        Dim f1 = Gamen.Form1
        Gamen.SplashScreen1.Show()
        Osu(Gamen.SplashScreen1.Button1)
        Assert.Contains(":*done*:", Yomu(Module1.KyodakuDoneFile))
        ' The first row of the downloaded table has the 38 columns that ingredient rows use.
        Assert.Equal(38, Split(IO.File.ReadAllLines(Module1.File)(0), ",").Length)
        Assert.Contains("1,精白米", f1.ListBox2.Items.Cast(Of String))
        Assert.True(Gamen.Form26.Visible)
        Gamen.Form26.Close()
        Assert.True(f1.IsDisposed)
    End Sub

    <Fact>
    Public Sub FooddbDownloadReportsAFailureAndKeepsAnExistingFile()
        Kotae.Junbi()
        SabaaNiTsunagu()
        Module1.Fooddb_Url = Url & "/nai"
        Module1.Fooddb_Download()
        Assert.StartsWith("食品データベースをダウンロードできませんでした。", Saigo())
        ' A failed download creates no data folder, and a later download does not replace a file
        ' that already exists.
        Assert.False(IO.Directory.Exists(Module1.Dir))
        Kaku(Module1.File, "1,Tomato" & New String(","c, 36))
        Dim mae = Yomu(Module1.File)
        SabaaNiTsunagu()
        Module1.Fooddb_Download()
        Assert.Equal(mae, Yomu(Module1.File))
    End Sub

    <Fact>
    Public Sub Form26SavesTheTaxChoiceKeepingTheOtherSettingsAndFreesTheMainWindow()
        Kotae.Junbi()
        Kaku(Module1.ConfigFile, "", "", "", "a<>b<>c<>")
        Module1.Zei_Settei()
        Dim f26 = Gamen.Form26
        ' Lets Form26 appear; while it is open, the main window stays disabled.
        Application.DoEvents()
        Assert.False(Gamen.Form1.Enabled)
        f26.RadioButton2.Checked = True
        Osu(f26.Button1)
        Assert.False(f26.Visible)
        Module1.ConfigData_Read()
        ' Only the tax setting changes; the fourth line written above survives the save.
        Assert.Equal({"税込み", "a<>b<>c<>"}, {Module1.Config1, Module1.Config4})
        Assert.True(Gamen.Form1.Enabled)
    End Sub

    <Fact>
    Public Sub LoadRestoresTheSavedViewsAndFillsTheListsAndClosingSavesThemBack()
        Kotae.Junbi()
        Kaku(Module1.WhichItemPageFile, "page3,page3,page2,")
        Kaku(Module1.ConfigFile, "税込み")
        Kaku(Module1.File, "2,Salt" & New String(","c, 37), "1,Tomato,,,,,トマト" & New String(","c, 31))
        Kaku(Module1.File6, "JG-1,Sauce,ソース" & New String(","c, 41))
        Kaku(Module1.File7, "TP-1,Salad,サラダ" & New String(","c, 41))
        Kaku(Module1.File2, "5,Curry,カレー" & New String(","c, 25))
        Dim f1 = Gamen.Form1
        Hassei(f1, "OnLoad", EventArgs.Empty)
        Assert.Equal("1-100", f1.ComboBox4.Text)
        ' The checked states of the ten view menus follow the three saved pages.
        Assert.Equal({False, False, True, False, False, False, True, False, True, False},
                     {f1.レシピ原価栄養ToolStripMenuItem, f1.レシピ原価栄養ToolStripMenuItem1, f1.食品表示ラベルToolStripMenuItem, f1.栄養の内訳ToolStripMenuItem,
                      f1.自家製原材料データToolStripMenuItem, f1.原価の内訳ToolStripMenuItem, f1.栄養の内訳ToolStripMenuItem1,
                      f1.単品料理データToolStripMenuItem, f1.原価の内訳ToolStripMenuItem1, f1.栄養の内訳ToolStripMenuItem2}.Select(Function(m) m.Checked))
        Assert.Equal("税込み", Module1.Config1)
        ' Homemade items come first, and Tomato is listed before Salt even though Salt was written
        ' first.
        Assert.Equal({"JG-1,Sauce(自家製)", "1,Tomato", "2,Salt"}, f1.ListBox2.Items.Cast(Of String).ToArray())
        Assert.Equal({"TP-1,Salad(単品)"}, f1.ListBox7.Items.Cast(Of String).ToArray())
        Assert.Equal({"5,Curry"}, f1.ListBox1.Items.Cast(Of String).ToArray())
        Hassei(f1, "OnClosing", New CancelEventArgs())
        Assert.Equal("page3,page3,page2,", Yomu(Module1.WhichItemPageFile))
    End Sub

    <Fact>
    Public Sub StartPageRereadsSettingsAndListsClearsTheSelectionAndNeverMakesTheDataFolder()
        Kotae.Junbi()
        Kaku(Module1.File7, "TP-1,Salad,サラダ" & New String(","c, 41))
        Dim f1 = Gamen.Form1
        Module1.Tanpin_Load()
        f1.ListBox7.SelectedIndex = 0
        Kaku(Module1.File2, "5,Curry,カレー" & New String(","c, 25))
        Kaku(Module1.ConfigFile, "税抜き")
        Osu(f1.Button6)
        Assert.Equal("税抜き", Module1.Config1)
        Assert.Equal(-1, f1.ListBox7.SelectedIndex)
        Assert.Equal({"5,Curry"}, f1.ListBox1.Items.Cast(Of String).ToArray())
        Assert.Contains(Module1.ProName, Yomu(Module1.File14))
        ' With both folders gone, the start page recreates File14 but still does not create the
        ' data folder.
        IO.Directory.Delete(Module1.Dir, True)
        IO.Directory.Delete(Module1.AppDataDir, True)
        Osu(f1.スタート画面RToolStripMenuItem)
        Assert.True(IO.File.Exists(Module1.File14))
        Assert.False(IO.Directory.Exists(Module1.Dir))
        Osu(f1.MenuItem3)
        Assert.True(f1.IsDisposed)
    End Sub
End Class
