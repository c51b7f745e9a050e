''' <summary>
''' 全フォームで共有する変数と手続き。データはマイドキュメントの DirName フォルダ (Dir) に、
''' ライセンス・使用許諾・表示用ページは AppDataDir に置きます。
''' </summary>
Public Module Module1

    ' フォルダ
    Public MyDocumentDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    Public DirName As String = "GKJIData"
    Public Dir As String = MyDocumentDir & "\" & DirName
    Public AppDataDir As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & DirName
    Public BackUpDir As String = MyDocumentDir & "\" & DirName & "_BackUp"

    ' データファイル (Dir の中)
    Public File As String = Dir & "\Genzairyo.dat"
    Public File2 As String = Dir & "\Item.dat"
    Public File6 As String = Dir & "\JikaGen.dat"
    Public File7 As String = Dir & "\Tanpin.dat"
    Public ConfigFile As String = Dir & "\Config.dat"
    Public WhichItemPageFile As String = Dir & "\WhichItemPage.dat"
    Public DataNmae As String = "GKJI1.03.dat"

    ' 表示用ページ (AppDataDir の中)
    Public File3 As String = AppDataDir & "\Genzairyo.html"
    Public File4 As String = AppDataDir & "\Item.html"
    Public File5 As String = AppDataDir & "\GenzairyoIchiran.html"
    Public File8 As String = AppDataDir & "\JikaGen.html"
    Public File9 As String = AppDataDir & "\Tanpin.html"
    Public File10 As String = AppDataDir & "\JikaGenIchiran.html"
    Public File11 As String = AppDataDir & "\TanpinIchiran.html"
    Public File12 As String = AppDataDir & "\ItemIchiran.html"
    Public File13 As String = AppDataDir & "\ItemIchiranGenka.html"
    Public File14 As String = AppDataDir & "\Start.html"

    ' ライセンス・使用許諾
    Public licenceFile As String = AppDataDir & "\licence.dat"
    Public KyodakuDoneFile As String = AppDataDir & "\Kyodaku.dat"

    ' エクスポート
    Public ExpFileName As String = DirName & ".zip"
    Public ExpFile As String = ExpFileName

    ' 設定 (Config1 = 税抜き・税込み、Config4 = 製造者情報 a<>b<>c<>)
    Public Config1 As String = ""
    Public Config2 As String = ""
    Public Config3 As String = ""
    Public Config4 As String = ""

    ' 製品
    Public ProName As String = GetType(Module1).Namespace
    Public NewProVersion As String = "1.03"

    ' サーバーとウェブページ (app.config の appSettings)
    Public RemoteDatabase As String = System.Configuration.ConfigurationManager.AppSettings("RemoteDatabase")
    Public Fooddb_Url As String = System.Configuration.ConfigurationManager.AppSettings("Fooddb_Url")
    Public Manual_Url As String = System.Configuration.ConfigurationManager.AppSettings("Manual_Url")
    Public Bl_Url As String = System.Configuration.ConfigurationManager.AppSettings("Bl_Url")
    Public Site_Url As String = System.Configuration.ConfigurationManager.AppSettings("Site_Url")
    Public HtId As String = System.Configuration.ConfigurationManager.AppSettings("HtId")
    Public HtPass As String = System.Configuration.ConfigurationManager.AppSettings("HtPass")

    ' 名前・IDの頭文字・一覧で名前の後に付ける語
    Public Const GenName As String = "原材料"
    Public Const JikaGenName As String = "自家製原材料"
    Public Const JikaGenNameIni As String = "JG-"
    Public Const JikaAddWord As String = "(自家製)"
    Public Const HalfItemName As String = "単品料理"
    Public Const HalfItemNameIni As String = "TP-"
    Public Const HalfItemAddWord As String = "(単品)"
    Public Const OneUnit As String = "つ"

    ' 分野
    Public GenBunrui As String() = {"穀類", "いも及びでん粉類", "砂糖及び甘味類", "豆類", "種実類", "野菜類", "果実類", "きのこ類", "藻類", "魚介類", "肉類", "卵類", "乳類", "油脂類", "菓子類", "し好飲料類", "調味料及び香辛料類", "調理済み流通食品類", "その他"}
    Public TanpinBunrui As String() = {"主菜", "副菜", "主食", "汁物", "ソース・たれ", "デザート", "その他"}
    Public ItemBunrui As String() = {"定食", "一品料理", "ご飯・麺類", "サラダ", "スープ", "デザート", "ドリンク", "その他"}

    ' 計算結果の表示用文字列 (JikaGenKeisan・TanpinKeisan・ItemKeisan が設定します)
    Public StShowGenka1 As String = "", StShowGenka2 As String = "", StShowDai2Genka1 As String = "", StShowDai2Genka2 As String = "", StShowCalory1 As String = "", StShowCalory2 As String = "", StShowFat1 As String = "", StShowFat2 As String = ""
    Public StShowSeni1 As String = "", StShowSeni2 As String = "", StShowShio1 As String = "", StShowShio2 As String = "", StShowTanpaku1 As String = "", StShowTanpaku2 As String = "", StShowTansui1 As String = "", StShowTansui2 As String = ""
    Public StShowYobi11 As String = "", StShowYobi12 As String = "", StShowYobi21 As String = "", StShowYobi22 As String = "", StShowYobi31 As String = "", StShowYobi32 As String = "", StShowGenkaRitsu As String = "", StShowDai2GenkaRitsu As String = ""
    ' ItemKeisan の数値 (計算不可のときは "")
    Public ShowGenka1 As String = "", ShowGenka2 As String = "", ShowDai2Genka1 As String = "", ShowDai2Genka2 As String = "", ShowCalory1 As String = "", ShowCalory2 As String = "", ShowFat1 As String = "", ShowFat2 As String = "", ShowSeni1 As String = "", ShowSeni2 As String = "", ShowShio1 As String = "", ShowShio2 As String = ""
    Public ShowTanpaku1 As String = "", ShowTanpaku2 As String = "", ShowTansui1 As String = "", ShowTansui2 As String = "", ShowYobi11 As String = "", ShowYobi12 As String = "", ShowYobi21 As String = "", ShowYobi22 As String = "", ShowYobi31 As String = "", ShowYobi32 As String = "", ShowGenkaRitsu As String = "", ShowDai2GenkaRitsu As String = ""
    ' TanpinKeisan の1食分と入力食数分
    Public StShowGenka1_1portion As String = "", StShowDai2Genka1_1portion As String = "", StShowCalory1_1portion As String = "", StShowFat1_1portion As String = "", StShowSeni1_1portion As String = "", StShowShio1_1portion As String = ""
    Public StShowTanpaku1_1portion As String = "", StShowTansui1_1portion As String = "", StShowYobi11_1portion As String = "", StShowYobi21_1portion As String = "", StShowYobi31_1portion As String = ""
    Public StShowGenka1_Nportion As String = "", StShowDai2Genka1_Nportion As String = "", StShowCalory1_Nportion As String = "", StShowFat1_Nportion As String = "", StShowSeni1_Nportion As String = "", StShowShio1_Nportion As String = ""
    Public StShowTanpaku1_Nportion As String = "", StShowTansui1_Nportion As String = "", StShowYobi11_Nportion As String = "", StShowYobi21_Nportion As String = "", StShowYobi31_Nportion As String = ""
    '----- 一覧の読み込み -----

    ''' <summary>
    ''' 主画面の原材料一覧 (ListBox2) を File と File6 から作り直します。読み仮名のある行を読み仮名順に先に、
    ''' ない行を後に並べます。自家製原材料の名前には JikaAddWord を付けます。
    ''' </summary>
    Public Sub Genzairyo_Load()
        Form1.ListBox4.Items.Clear()
        Form1.ListBox6.Items.Clear()
        Ichiran_Yomikomi(File, 6, Form1.ListBox4, Form1.ListBox6)
        Ichiran_Yomikomi(File6, 2, Form1.ListBox4, Form1.ListBox6)
        Ichiran_Tsukuru(Form1.ListBox2, Form1.ListBox4, Form1.ListBox6)
    End Sub

    ''' <summary>
    ''' データファイルの各行を「読み仮名,ID,名前」にして、読み仮名のある行は並べ替える一覧 (Sorted)、
    ''' ない行はもう一方の一覧に入れます。ファイルがなければ何もしません。
    ''' </summary>
    Private Sub Ichiran_Yomikomi(ByVal DataFile As String, ByVal YomiCol As Integer, ByVal Sorted As ListBox, ByVal Others As ListBox)
        If Not My.Computer.FileSystem.FileExists(DataFile) Then Exit Sub
        Dim n As Integer = FreeFile()
        FileOpen(n, DataFile, OpenMode.Input)
        Try
            Do Until EOF(n)
                Dim csvS() As String = Split(LineInput(n), ",")
                If csvS.Length > YomiCol Then
                    If csvS(YomiCol) <> "" Then
                        Sorted.Items.Add(csvS(YomiCol) & "," & csvS(0) & "," & csvS(1))
                    Else
                        Others.Items.Add(csvS(YomiCol) & "," & csvS(0) & "," & csvS(1))
                    End If
                End If
            Loop
        Finally
            FileClose(n)
        End Try
    End Sub

    ''' <summary>
    ''' 読み仮名を落として「ID,名前」を一覧に入れます (自家製原材料は JikaAddWord、単品料理は HalfItemAddWord 付き)。
    ''' </summary>
    Private Sub Ichiran_Tsukuru(ByVal Ichiran As ListBox, ByVal Sorted As ListBox, ByVal Others As ListBox)
        Ichiran.Items.Clear()
        For Each Buff As ListBox In {Sorted, Others}
            For Each ItmStr As String In Buff.Items
                Dim ItmStrA() As String = Split(ItmStr, ",")
                If ItmStrA(1).Contains(JikaGenNameIni) Then
                    Ichiran.Items.Add(ItmStrA(1) & "," & ItmStrA(2) & JikaAddWord)
                ElseIf ItmStrA(1).Contains(HalfItemNameIni) Then
                    Ichiran.Items.Add(ItmStrA(1) & "," & ItmStrA(2) & HalfItemAddWord)
                Else
                    Ichiran.Items.Add(ItmStrA(1) & "," & ItmStrA(2))
                End If
            Next
        Next
    End Sub

    Public Sub Genzairyo_Load_Include_Deled_Check()
    End Sub

    ''' <summary>
    ''' 主画面の単品料理一覧 (ListBox7) を File7 から作り直します (名前に HalfItemAddWord を付けます)。
    ''' </summary>
    Public Sub Tanpin_Load()
        Form1.ListBox8.Items.Clear()
        Form1.ListBox9.Items.Clear()
        Ichiran_Yomikomi(File7, 2, Form1.ListBox8, Form1.ListBox9)
        Ichiran_Tsukuru(Form1.ListBox7, Form1.ListBox8, Form1.ListBox9)
    End Sub

    Public Sub Tanpin_Load_Include_Deled_Check()
    End Sub

    ''' <summary>
    ''' 主画面のメニュー一覧 (ListBox1) を File2 から「ID,名前」で作り直します。
    ''' </summary>
    Public Sub Item_Load()
        Form1.ListBox3.Items.Clear()
        Form1.ListBox5.Items.Clear()
        Ichiran_Yomikomi(File2, 2, Form1.ListBox3, Form1.ListBox5)
        Ichiran_Tsukuru(Form1.ListBox1, Form1.ListBox3, Form1.ListBox5)
    End Sub

    ''' <summary>
    ''' メニュー一覧 (ListBox1) を読み直し、配合に削除された原材料・自家製原材料・単品料理があるメニュー
    ''' (ItemKeisan の ListBox10 の行で名前に (削除済) が付くもの) に ▼ を付けて、その数を知らせます。
    ''' </summary>
    Public Sub Item_Load_Include_Deled_Check()
        Try
            Item_Load()
            Dim Kazu As Integer = 0
            If My.Computer.FileSystem.FileExists(File2) Then
                Dim n As Integer = FreeFile()
                FileOpen(n, File2, OpenMode.Input)
                Try
                    Do Until EOF(n)
                        Dim ItemLine As String = LineInput(n)
                        ItemKeisan(ItemLine)
                        If Form1.ListBox10.Items.Cast(Of String).Any(Function(s) Split(s, ",")(2).Contains("(削除済)")) Then
                            Dim i As Integer = Form1.ListBox1.Items.IndexOf(Split(ItemLine, ",")(0) & "," & Split(ItemLine, ",")(1))
                            Form1.ListBox1.Items(i) &= "▼"
                            Kazu += 1
                        End If
                    Loop
                Finally
                    FileClose(n)
                End Try
            End If
            If Kazu = 0 Then
                MsgBox("削除された原材料・自家製原材料・単品料理を使用しているメニューはありません。", vbInformation, "お知らせ")
            Else
                MsgBox("削除された原材料・自家製原材料・単品料理を使用しているメニューが" & Kazu & OneUnit & "あります。メニュー一覧の▼の付いたメニューです。", vbInformation, "お知らせ")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '----- 計算 -----

    Public Sub JikaGenKeisan(ByVal Haigo As String, ByVal Ratio As String)
    End Sub

    Public Sub TanpinKeisan(ByVal Haigo As String, ByVal Ratio As String, ByVal Portions As String)
    End Sub

    Public Sub TanpinKeisan_WhenJikaGenChanged(ByVal JikaGenID As String)
    End Sub

    Public Sub ItemKeisan(ByVal ItemLine As String)
    End Sub

    '----- 削除 -----

    Public Sub GenzairyoSakujo(ByVal ID As String)
    End Sub

    Public Sub JikaGenSakujo(ByVal ID As String)
    End Sub

    Public Sub TanpinSakujo(ByVal ID As String)
    End Sub

    Public Sub ItemSakujo(ByVal ID As String)
    End Sub

    '----- 設定・起動 -----

    ''' <summary>
    ''' 設定ファイル (1行目 Config1 … 4行目 Config4) を読みます。ないときは Config1 が "" のまま
    ''' (初回の税設定がまだ)。製造者情報が空なら "<><><>" にします。
    ''' </summary>
    Public Sub ConfigData_Read()
        Dim Conf() As String = {"", "", "", ""}
        If My.Computer.FileSystem.FileExists(ConfigFile) Then
            Dim n As Integer = FreeFile()
            FileOpen(n, ConfigFile, OpenMode.Input)
            Try
                For i As Integer = 0 To 3
                    If EOF(n) Then Exit For
                    Conf(i) = LineInput(n)
                Next
            Finally
                FileClose(n)
            End Try
        End If
        Config1 = Conf(0)
        Config2 = Conf(1)
        Config3 = Conf(2)
        Config4 = Conf(3)
        If Config4 = "" Then Config4 = "<><><>"
    End Sub

    ''' <summary>
    ''' Config1～Config4 を設定ファイルに書きます。データフォルダがなければ作ります。
    ''' </summary>
    Public Sub ConfigData_Write()
        If Not My.Computer.FileSystem.DirectoryExists(Dir) Then
            My.Computer.FileSystem.CreateDirectory(Dir)
        End If
        Dim n As Integer = FreeFile()
        FileOpen(n, ConfigFile, OpenMode.Output)
        Try
            PrintLine(n, Config1)
            PrintLine(n, Config2)
            PrintLine(n, Config3)
            PrintLine(n, Config4)
        Finally
            FileClose(n)
        End Try
    End Sub

    Public Sub Kyodaku_Kakunin()
    End Sub

    Public Sub Zei_Settei()
    End Sub

    Public Sub Fooddb_Download()
    End Sub

    Public Sub ShikiGamen()
    End Sub

End Module
