''' <summary>
''' 全フォームで共有する変数と手続き。データはマイドキュメントの DirName フォルダ (Dir) に、
''' ライセンス・使用許諾・表示用ページは AppDataDir に置きます。
''' </summary>
Public Module Module1

    ' フォルダ
    Public MyDocumentDir As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
    Public DirName As String = "GKJIData"
    ''' <summary>
    ''' Module fields are initialised in declaration order, so MyDocumentDir and DirName must stay
    ''' above this line; every path built from Dir below depends on it as well.
    ''' </summary>
    Public Dir As String = MyDocumentDir & "\" & DirName
    ''' <summary>
    ''' Display pages, the licence and the acceptance marker go under the roaming ApplicationData
    ''' folder with the same DirName, kept apart from the data in Dir.
    ''' </summary>
    Public AppDataDir As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & DirName
    ''' <summary>
    ''' The backup folder sits beside the data folder, with _BackUp appended, not inside it.
    ''' </summary>
    Public BackUpDir As String = MyDocumentDir & "\" & DirName & "_BackUp"

    ' データファイル (Dir の中)
    Public File As String = Dir & "\Genzairyo.dat"
    ''' <summary>
    ''' Each line of File2 is one comma-separated menu: ID in column 0, name in 1, reading in 2 and
    ''' recipe in 5. The code also reads the image extension from column 9, a price from column 11
    ''' and the portion count from column 16.
    ''' </summary>
    Public File2 As String = Dir & "\Item.dat"
    Public File6 As String = Dir & "\JikaGen.dat"
    ''' <summary>
    ''' TanpinKeisan_WhenJikaGenChanged rewrites File7 rows in place, filling columns 10, 34, the
    ''' odd columns 15 to 31, and column 36 from the calculation.
    ''' </summary>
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
    ''' <summary>
    ''' IDs are classified with Contains, not by prefix, so JG- or TP- anywhere in an ID counts.
    ''' Zairyo_Gyo tests TP- before JG-, while Hyojimei appends both words when both occur.
    ''' </summary>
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
        ' The buffer lists are cleared here because Ichiran_Yomikomi only adds rows and
        ' Ichiran_Tsukuru clears only its target list.
        Form1.ListBox4.Items.Clear()
        Form1.ListBox6.Items.Clear()
        ' Base ingredients keep their reading in column 6 and homemade ones in column 2. Both
        ' files feed the same pair of buffers, so they appear merged in one list.
        Ichiran_Yomikomi(File, 6, Form1.ListBox4, Form1.ListBox6)
        Ichiran_Yomikomi(File6, 2, Form1.ListBox4, Form1.ListBox6)
        Ichiran_Tsukuru(Form1.ListBox2, Form1.ListBox4, Form1.ListBox6)
    End Sub

    ''' <summary>
    ''' データファイルの各行を「読み仮名,ID,名前」にして、読み仮名のある行は並べ替える一覧 (Sorted)、
    ''' ない行はもう一方の一覧に入れます。ファイルがなければ何もしません。
    ''' </summary>
    Private Sub Ichiran_Yomikomi(ByVal DataFile As String, ByVal YomiCol As Integer, ByVal Sorted As ListBox, ByVal Others As ListBox)
        For Each Gyo As String In Gyou_Yomu(DataFile)
            Dim csvS() As String = Split(Gyo, ",")
            ' A row with no column at YomiCol goes into neither buffer, e.g. a five-field row when
            ' YomiCol is 6.
            If csvS.Length > YomiCol Then
                If csvS(YomiCol) <> "" Then
                    Sorted.Items.Add(csvS(YomiCol) & "," & csvS(0) & "," & csvS(1))
                Else
                    ' Rows without a reading start with an empty field, e.g. ',G12,Rice', which
                    ' keeps the same three-field shape as the sorted rows.
                    Others.Items.Add(csvS(YomiCol) & "," & csvS(0) & "," & csvS(1))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' 読み仮名を落として「ID,名前」を一覧に入れます (自家製原材料は JikaAddWord、単品料理は HalfItemAddWord 付き)。
    ''' </summary>
    Private Sub Ichiran_Tsukuru(ByVal Ichiran As ListBox, ByVal Sorted As ListBox, ByVal Others As ListBox)
        Ichiran.Items.Clear()
        For Each Buff As ListBox In {Sorted, Others}
            For Each ItmStr As String In Buff.Items
                Dim ItmStrA() As String = Split(ItmStr, ",")
                ' Index 0 is the reading, so 1 and 2 are the ID and name. Hyojimei adds the suffix
                ' that the deleted-entry checks later search for.
                Ichiran.Items.Add(Hyojimei(ItmStrA(1), ItmStrA(2)))
            Next
        Next
    End Sub

    ''' <summary>
    ''' 原材料一覧 (ListBox2) を読み直し、削除された原材料 (File に同じIDと名前の行がないもの) を配合に
    ''' 使っている自家製原材料に ▼ を付けて、その数を知らせます。
    ''' </summary>
    Public Sub Genzairyo_Load_Include_Deled_Check()
        Try
            ' Reloading first matters: Sakujozumi_Shirushi looks up the exact display text, which
            ' an item still carrying ▼ from an earlier run would no longer match.
            Genzairyo_Load()
            Sakujozumi_Shirushi(File6, Form1.ListBox2, GenName, JikaGenName)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' DataFile の行のうち、配合に削除された材料 (Tsukau) があるものに一覧 Ichiran で ▼ を付けて、その数を知らせます。
    ''' </summary>
    Private Sub Sakujozumi_Shirushi(ByVal DataFile As String, ByVal Ichiran As ListBox, ByVal Tsukau As String, ByVal Namae As String)
        Dim Kazu As Integer = 0
        For Each Gyou As String In Gyou_Yomu(DataFile)
            Dim s() As String = Split(Gyou, ",")
            ' Column 5 is the recipe. Zairyo_Gyo checks each of its entries and reads the matching
            ' data file again for every entry.
            If Sakujozumi_Ari(s(5)) Then
                ' The row is found by the same Hyojimei text that Ichiran_Tsukuru put in the list,
                ' e.g. ID JG-3 named Sauce is looked up as 'JG-3,Sauce(自家製)'.
                Dim i As Integer = Ichiran.Items.IndexOf(Hyojimei(s(0), s(1)))
                ' The item is replaced by the same text with ▼ appended, so it keeps its position
                ' in the list.
                Ichiran.Items(i) &= "▼"
                Kazu += 1
            End If
        Next
        If Kazu = 0 Then
            MsgBox("削除された" & Tsukau & "を使用している" & Namae & "はありません。", MsgBoxStyle.Information, "お知らせ")
        Else
            MsgBox("削除された" & Tsukau & "を使用している" & Namae & "が" & Kazu & "件あります。" & vbCrLf & vbCrLf & "一覧に▼を付けて表示しています。", MsgBoxStyle.Information, "お知らせ")
        End If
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

    ''' <summary>
    ''' 削除された原材料・自家製原材料を配合に使っている単品料理を Form24 に「ID,名前(単品)▼」で並べて
    ''' 表示します。配合の材料は、ID と名前の両方が合う行があるときだけあるとみなします (Form1.IngredientPage.vb と同じ)。
    ''' </summary>
    Public Sub Tanpin_Load_Include_Deled_Check()
        Try
            ' Closing the default instance disposes it. The next reference to Form24 then creates
            ' a new window whose ListBox1 starts empty instead of holding the previous run's rows.
            Form24.Close()
            For Each Gyou As String In Gyou_Yomu(File7)
                Dim s() As String = Split(Gyou, ",")
                ' Rows are added in File7 order, not sorted by reading.
                If Sakujozumi_Ari(s(5)) Then Form24.ListBox1.Items.Add(s(0) & "," & s(1) & HalfItemAddWord & "▼")
            Next
            ' An empty list means no row had a deleted entry, so only the message appears and the
            ' window is not shown.
            If Form24.ListBox1.Items.Count = 0 Then
                MsgBox("削除された原材料・自家製原材料を使用している" & HalfItemName & "はありません。", vbInformation, "お知らせ")
            Else
                Form24.Show()
                Form24.Activate()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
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
    ''' に ▼ を付けて、その数を知らせます。
    ''' </summary>
    Public Sub Item_Load_Include_Deled_Check()
        Try
            Item_Load()
            Sakujozumi_Shirushi(File2, Form1.ListBox1, "原材料・自家製原材料・単品料理", "メニュー")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '----- 計算 -----

    ' 11項目の名前 (StShow & 名前 & "1" など)。順番は ListBox10・11 の行の 3～13 番目と同じ。
    Private ReadOnly Koumoku() As String = {"Genka", "Dai2Genka", "Calory", "Fat", "Seni", "Shio", "Tanpaku", "Tansui", "Yobi1", "Yobi2", "Yobi3"}
    ''' <summary>
    ''' 自家製原材料の配合から、仕上り1000gあたりの原価・栄養 (StShowGenka1 … StShowYobi31) を求め、
    ''' 材料ごとの内訳を Form1.ListBox11 に入れます。仕上り重量比 Ratio が空なら100%。
    ''' </summary>
    Public Sub JikaGenKeisan(ByVal Haigo As String, ByVal Ratio As String)
        ' Only the per-1000 g fields and the breakdown list are produced; the returned totals are
        ' discarded.
        Sen_Keisan(Haigo, Ratio, Form1.ListBox11)
    End Sub

    ''' <summary>
    ''' 単品料理の配合から、仕上り1000gあたりの値 (内訳は Form1.ListBox10) と、入力した量どおりの値
    ''' (_Nportion)、その1食分 (_1portion、何食分 Portions が空か0なら "") を求めます。
    ''' </summary>
    Public Sub TanpinKeisan(ByVal Haigo As String, ByVal Ratio As String, ByVal Portions As String)
        ' Kei(0, k) sums the per-gram value times the entered amount, and Kei(1, k) holds the same
        ' per 1000 g finished. Only the first is used here, because Sen_Keisan has already stored
        ' the second.
        Dim Kei(,) As Decimal? = Sen_Keisan(Haigo, Ratio, Form1.ListBox10)
        For k As Integer = 0 To 10
            Settei("StShow" & Koumoku(k) & "1_Nportion", Moji(Kei(0, k)))
            ' With Portions 3 and a cost total of 900, the per-portion value is 300.
            Settei("StShow" & Koumoku(k) & "1_1portion", Moji(Wari(Kei(0, k), Suuchi(Portions))))
        Next
    End Sub

    ''' <summary>
    ''' 単品料理の 36 列: TanpinKeisan が求めた1食分 (_1portion) と食数分 (_Nportion) を項目ごとに交互に "<>" でつないだもの。
    ''' </summary>
    Public Function Ichishokubun_Atai() As String
        Dim s As String = ""
        For k As Integer = 0 To 10
            ' The result alternates one-portion and all-portion values for each item and ends with
            ' <>, e.g. it begins '300<>900<>' for the costs above. It reads the fields
            ' TanpinKeisan last set, so it must follow that call.
            s &= Atai("StShow" & Koumoku(k) & "1_1portion") & "<>" & Atai("StShow" & Koumoku(k) & "1_Nportion") & "<>"
        Next
        Return s
    End Function

    ''' <summary>
    ''' 配合に自家製原材料 JikaGenID (IDが完全に一致するもの) を使う単品料理を計算し直して File7 に書き直します。
    ''' </summary>
    Public Sub TanpinKeisan_WhenJikaGenChanged(ByVal JikaGenID As String)
        If Not My.Computer.FileSystem.FileExists(File7) Then Exit Sub
        Dim GGG As String = ""
        For Each csvS As String() In Zen_Gyou(File7)
            ' The ID is compared exactly with the first #-part of each recipe entry, so JG-1 does
            ' not match JG-10.
            If Split(csvS(5), "<>").Any(Function(Z) Split(Z, "#")(0) = JikaGenID) Then
                ' Column 5 is the recipe, 33 the finished-weight ratio and 35 the number of
                ' portions.
                TanpinKeisan(csvS(5), csvS(33), csvS(35))
                ' Retsu(k) is the File7 column for Koumoku(k), e.g. Genka goes to column 10,
                ' Dai2Genka to 34 and Calory to 15.
                Dim Retsu() As Integer = {10, 34, 15, 17, 19, 21, 23, 25, 27, 29, 31}
                For k As Integer = 0 To 10
                    ' The stored values are the per-1000 g figures that Sen_Keisan put in the
                    ' StShow…1 fields, not the per-portion ones.
                    csvS(Retsu(k)) = Atai("StShow" & Koumoku(k) & "1")
                Next
                csvS(36) = Ichishokubun_Atai()
            End If
            ' Every row is written back, changed or not, so the rewrite below keeps the rows that
            ' use other ingredients.
            GGG &= Join(csvS, ",") & vbNewLine
        Next
        Dim n As Integer = FreeFile()
        FileOpen(n, File7, OpenMode.Output)
        Try
            ' Print adds no line break of its own because each row already ends with vbNewLine.
            ' Output mode replaces the old file.
            Print(n, GGG)
        Finally
            FileClose(n)
        End Try
    End Sub

    ''' <summary>
    ''' メニュー (File2 の1行) の原価・原価率・栄養を求めます。1 は入力した食数分、2 は1食分 (÷16番目)、
    ''' 原価率は1食分の原価 ÷ 販売価格 (11番目、もう一方の税は18番目) × 100。Show… は数字 (計算できなければ "")、
    ''' StShow… は表示用 (計算できなければ 計算不可)。材料ごとの内訳は Form1.ListBox10 に入れます。
    ''' </summary>
    Public Sub ItemKeisan(ByVal ItemLine As String)
        Dim csvS() As String = Split(ItemLine, ",")
        ' Sen is False, so amounts are used as entered and the divisor is the portion count in
        ' column 16. Kei(0, k) is then the whole recipe and Kei(1, k) one portion.
        Dim Kei(,) As Decimal? = Haigo_Keisan(csvS(5), Form1.ListBox10, False, Suuchi(csvS(16)))
        For k As Integer = 0 To 10
            Item_Settei(Koumoku(k) & "1", Kei(0, k))
            Item_Settei(Koumoku(k) & "2", Kei(1, k))
        Next
        ' With a per-portion cost of 250 and a price of 1000, the rate is 25. An empty or zero
        ' price, or a cost that could not be computed, gives Nothing and so 計算不可 for display.
        Item_Settei("GenkaRitsu", Wari(Kei(1, 0) * 100, Suuchi(csvS(11))))
        Item_Settei("Dai2GenkaRitsu", Wari(Kei(1, 1) * 100, Suuchi(csvS(18))))
    End Sub

    ' ItemKeisan の値を Show… (数字か "") と StShow… (桁区切りの表示か 計算不可) に入れます。
    Private Sub Item_Settei(ByVal Namae As String, ByVal d As Decimal?)
        Settei("Show" & Namae, Moji(d))
        ' For example, 1234.567 is rounded to 1234.57 and shown as 1,234.57. Nothing becomes 計算不可
        ' here and an empty string in the Show field.
        Settei("StShow" & Namae, Moji(d, "#,0.##", "計算不可"))
    End Sub

    ''' <summary>
    ''' JikaGenKeisan と TanpinKeisan の共通部分: 仕上り1000gあたりの11項目を StShow…1 に入れます。
    ''' </summary>
    Private Function Sen_Keisan(ByVal Haigo As String, ByVal Ratio As String, ByVal Ichiran As ListBox) As Decimal?(,)
        ' The divisor is the ratio as a fraction, with empty meaning 1. For entries of 300 g and
        ' 200 g at a ratio of 80, the 300 g entry gives a = 300 × 1000 ÷ 500 = 600 and b = 600 ÷
        ' 0.8 = 750, its share of 1000 g finished.
        Dim Kei(,) As Decimal? = Haigo_Keisan(Haigo, Ichiran, True, Suuchi(If(Ratio = "", "100", Ratio)) / 100)
        For k As Integer = 0 To 10
            Settei("StShow" & Koumoku(k) & "1", Moji(Kei(1, k)))
        Next
        Return Kei
    End Function

    ''' <summary>
    ''' 配合 (ID#名前#量#見出し#####&lt;&gt;…) の材料を1行ずつ Ichiran に入れ、11項目の合計を返します。
    ''' (0, k) = Σ 1gあたり×量、(1, k) = Σ 1gあたり×b。Sen なら a = 量 ÷ 量の合計 × 1000、でなければ a = 量。
    ''' b = a ÷ Waru。計算できない値は Nothing (量が数字でない材料、1gあたりが求まらない材料を含むとき)。
    ''' </summary>
    Private Function Haigo_Keisan(ByVal Haigo As String, ByVal Ichiran As ListBox, ByVal Sen As Boolean, ByVal Waru As Decimal?) As Decimal?(,)
        Dim Zairyo() As String = Split(Haigo, "<>")
        Dim Goukei As Decimal = 0
        For Each Z As String In Zairyo
            ' Non-numeric amounts count as zero in the total, so they do not block scaling of the
            ' other entries. Each entry needs at least three #-parts or the index throws.
            Goukei += If(Suuchi(Split(Z, "#")(2)), 0D)
        Next
        Dim Kei(1, 10) As Decimal?
        For k As Integer = 0 To 10
            ' Totals start at zero rather than Nothing, because adding to a Nothing Decimal? keeps
            ' it Nothing. A total becomes Nothing only when some entry contributes Nothing.
            Kei(0, k) = 0 : Kei(1, k) = 0
        Next
        ' The list is emptied so it holds only this recipe's rows, one per entry, in recipe order.
        Ichiran.Items.Clear()
        For Each Z As String In Zairyo
            Dim Gyo() As String = Zairyo_Gyo(Z)
            Dim x As Decimal? = Suuchi(Split(Z, "#")(2))
            ' With Sen, a zero total makes Wari return Nothing, which then makes b and every
            ' per-1000 g total Nothing.
            Dim a As Decimal? = If(Sen, Wari(x * 1000, Goukei), x)
            Dim b As Decimal? = Wari(a, Waru)
            ' Column 14 holds both quantities as 'a<>b', with - for any value that could not be
            ' computed.
            Gyo(14) = If(a.HasValue, CStr(a), "-") & "<>" & If(b.HasValue, CStr(b), "-")
            For k As Integer = 0 To 10
                ' Kei(0, k) uses the entered amount x, not a, so it reflects the recipe as written
                ' even when Sen scales the other total.
                Kei(0, k) += Suuchi(Gyo(3 + k)) * x
                ' Nullable arithmetic carries Nothing through. One ingredient with a - calorie
                ' value therefore makes the whole recipe's calories not computable.
                Kei(1, k) += Suuchi(Gyo(3 + k)) * b
            Next
            Ichiran.Items.Add(Join(Gyo, ","))
        Next
        Return Kei
    End Function

    ''' <summary>
    ''' 配合の1材料の行 (16項目): 0 ID、1 見出し、2 名前 (見つからなければ (削除済) 付き)、3～13 1gあたりの11項目
    ''' (求まらなければ "-")、14 は呼ぶ側が入れる量、15 説明文・備考。IDと名前の両方が一致する行を、
    ''' 単品料理は File7、自家製原材料は File6、ほかは File から探します。
    ''' </summary>
    Private Function Zairyo_Gyo(ByVal Entry As String) As String()
        Dim Ent() As String = Split(Entry, "#")
        Dim DataFile As String = File
        Dim AddWord As String = ""
        ' For a base-ingredient row, item k is column Retsu(2k) divided by column Retsu(2k + 1).
        ' For example, Genka is column 31 ÷ column 3 and Calory is column 4 ÷ column 5; Retsu(22)
        ' is the column copied into position 15.
        Dim Retsu() As Integer = {31, 3, 32, 3, 4, 5, 11, 12, 13, 14, 15, 16, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 10}
        If Ent(0).Contains(HalfItemNameIni) Then
            DataFile = File7 : AddWord = HalfItemAddWord
        ElseIf Ent(0).Contains(JikaGenNameIni) Then
            DataFile = File6 : AddWord = JikaAddWord
        End If
        ' Homemade and single-dish rows share one layout. For example, Genka is column 10 ÷ column
        ' 11 and Dai2Genka is column 34 ÷ column 11, while position 15 comes from column 3.
        If DataFile <> File Then Retsu = {10, 11, 34, 11, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 3}
        ' The row starts out marked deleted with every item -, and only a matching data row below
        ' replaces the name and values. Ent must have at least four #-parts.
        Dim Gyo() As String = {Ent(0), Ent(3), Ent(1) & AddWord & "(削除済)", "-", "-", "-", "-", "-", "-", "-", "-", "-", "-", "-", "", ""}
        For Each csvS As String() In Zen_Gyou(DataFile)
            ' Both ID and name must match, so an entry whose source was renamed is treated as
            ' deleted. If several rows match, the last one wins.
            If csvS(0) = Ent(0) AndAlso csvS(1) = Ent(1) Then
                Gyo(2) = Ent(1) & AddWord
                For k As Integer = 0 To 10
                    Dim d As Decimal? = Wari(Suuchi(csvS(Retsu(2 * k))), Suuchi(csvS(Retsu(2 * k + 1))))
                    ' A zero or non-numeric divisor leaves -, which later makes that item's totals
                    ' Nothing.
                    If d.HasValue Then Gyo(3 + k) = CStr(d)
                Next
                Gyo(15) = csvS(Retsu(22))
            End If
        Next
        Return Gyo
    End Function

    ' 配合に、ID と名前の両方が合う行のない材料 (削除済) があれば True。
    Private Function Sakujozumi_Ari(ByVal Haigo As String) As Boolean
        ' Any stops at the first deleted entry; each entry test rereads a data file through
        ' Zairyo_Gyo.
        Return Split(Haigo, "<>").Any(Function(Z) Zairyo_Gyo(Z)(2).EndsWith("(削除済)"))
    End Function

    ' データファイルの全行をカンマで分けて返します (ファイルがなければ1行もなし)。
    Private Function Zen_Gyou(ByVal DataFile As String) As List(Of String())
        Return Gyou_Yomu(DataFile).ConvertAll(Function(l) Split(l, ","))
    End Function

    ' 数字の文字なら Decimal、でなければ Nothing (計算できない)。
    Private Function Suuchi(ByVal s As String) As Decimal?
        ' IsNumeric rejects Nothing, an empty string and '-', so all of these come back as
        ' Nothing.
        If IsNumeric(s) Then Return CDec(s)
        Return Nothing
    End Function

    ' a ÷ b。b が0か Nothing なら Nothing。
    Private Function Wari(ByVal a As Decimal?, ByVal b As Decimal?) As Decimal?
        ' When b is Nothing, the comparison yields Nothing, which If treats as False, so Nothing
        ' is returned. When a is Nothing, the quotient is Nothing as well.
        If b <> 0 Then Return a / b
        Return Nothing
    End Function

    ' 小数2桁に丸めた数字 (保存する形)、計算できなければ ""。表示用には Katachi と Nashi を渡します。
    Private Function Moji(ByVal d As Decimal?, Optional ByVal Katachi As String = "0.##", Optional ByVal Nashi As String = "") As String
        ' AwayFromZero rounds 2.345 to 2.35 instead of the banker's 2.34. The default '0.##' drops
        ' trailing zeros, so 2.50 is stored as '2.5' and 3 as '3'.
        Return If(d.HasValue, Format(Math.Round(d.Value, 2, MidpointRounding.AwayFromZero), Katachi), Nashi)
    End Function

    ' Module1 の計算結果の変数 (名前で) に入れる・読む。
    Private Sub Settei(ByVal Namae As String, ByVal s As String)
        ' GetField returns Nothing for a name that is not a public field of Module1, and the call
        ' then throws. Every name built elsewhere, e.g. 'StShowFat1_Nportion', must exist above.
        GetType(Module1).GetField(Namae).SetValue(Nothing, s)
    End Sub

    Private Function Atai(ByVal Namae As String) As String
        ' The field's Object value is converted to String on return; every field reached this way
        ' is a String.
        Return GetType(Module1).GetField(Namae).GetValue(Nothing)
    End Function

    '----- 削除 -----

    ''' <summary>
    ''' 原材料を削除します。確かめてから File のその行と画像 (Dir\IngImage\ID と拡張子) を消し、一覧と開いている画面を読み直して、
    ''' その原材料を表示している修正画面 (Form2) を閉じます。
    ''' </summary>
    Public Sub GenzairyoSakujo(ByVal ID As String)
        Try
            ' Base ingredients keep their images in IngImage, the same folder homemade ones use.
            If Gyou_Sakujo(File, ID, GenName, "自家製原材料や単品料理", "IngImage") Then
                Genzairyo_Saiyomikomi()
                If Form2.Visible And Form2.ID = ID Then Form2.Close()
                MsgBox("削除しました。", MsgBoxStyle.Information, "お知らせ")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' データファイルの ID の行を、確かめてから除き、その画像 (Dir\Gazou\ID と拡張子) をごみ箱に送ります。
    ''' 除いたら True。Tsukau はその項目を配合に使うもの ("" ならメニューで、使うものはありません)。
    ''' </summary>
    Private Function Gyou_Sakujo(ByVal DataFile As String, ByVal ID As String, ByVal Namae As String, ByVal Tsukau As String, ByVal Gazou As String) As Boolean
        Dim Gyou As List(Of String) = Gyou_Yomu(DataFile)
        ' Only the first row with that ID is found and removed. Rows are matched on column 0
        ' alone, unlike the ID-and-name match used for recipe entries.
        Dim i As Integer = Gyou.FindIndex(Function(l) Split(l, ",")(0) = ID)
        If i < 0 Then
            MsgBox("処理しようとしているデータはすでに削除されています。", , "お知らせ")
            Return False
        End If
        Dim s() As String = Split(Gyou(i), ",")
        ' Only a No answer cancels. The extra paragraph appears only when Tsukau is not empty.
        If MsgBox(Namae & "「" & s(1) & "」を削除しますか？" & If(Tsukau = "", "", vbCrLf & vbCrLf & "この" & Namae & "を使用している" & Tsukau & "では、削除済と表示されます。"), MsgBoxStyle.YesNo, "お知らせ") = MsgBoxResult.No Then
            Return False
        End If
        Gyou.RemoveAt(i)
        ' The whole file is rewritten from the remaining lines before the image is touched, so the
        ' row is gone even if moving the image then throws.
        Gyou_Kaku(DataFile, Gyou)
        ' The image name is the ID followed by the extension in column 9, e.g. JG-3 and .jpg give
        ' Dir\IngImage\JG-3.jpg.
        If My.Computer.FileSystem.FileExists(Dir & "\" & Gazou & "\" & ID & s(9)) Then
            ' The file goes to the recycle bin, only error dialogs are shown, and a cancelled
            ' operation raises no exception.
            My.Computer.FileSystem.DeleteFile(Dir & "\" & Gazou & "\" & ID & s(9), FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
        End If
        Return True
    End Function

    ''' <summary>データファイルの行をすべて読みます (ファイルがなければ空)。</summary>
    Public Function Gyou_Yomu(ByVal DataFile As String) As List(Of String)
        Gyou_Yomu = New List(Of String)
        If Not My.Computer.FileSystem.FileExists(DataFile) Then Exit Function
        ' FreeFile picks an unused file number, and Finally releases it even when a read fails.
        Dim n As Integer = FreeFile()
        FileOpen(n, DataFile, OpenMode.Input)
        Try
            Do Until EOF(n)
                Gyou_Yomu.Add(LineInput(n))
            Loop
        Finally
            FileClose(n)
        End Try
    End Function

    ''' <summary>データファイルを行の一覧で書き直します (データフォルダがなければ作ります)。</summary>
    Public Sub Gyou_Kaku(ByVal DataFile As String, ByVal Gyou As List(Of String))
        ' CreateDirectory does nothing when the folder already exists, so it can run on every
        ' write. It creates Dir even when DataFile lies elsewhere.
        My.Computer.FileSystem.CreateDirectory(Dir)
        Dim n As Integer = FreeFile()
        FileOpen(n, DataFile, OpenMode.Output)
        Try
            For Each l As String In Gyou
                ' PrintLine ends each line with a line break. Output mode truncates the file
                ' first, so the list becomes the whole file.
                PrintLine(n, l)
            Next
        Finally
            FileClose(n)
        End Try
    End Sub

    ''' <summary>
    ''' 原材料が変わった後に主画面の一覧を読み直し、原材料を選ぶフォームのうち開いているものを作り直します。
    ''' </summary>
    Public Sub Genzairyo_Saiyomikomi()
        Genzairyo_Load()
        ' The forms are held as Object so Shokika is called late-bound on each. Every listed form
        ' must have a public Shokika, and only the visible ones are rebuilt.
        For Each f As Object In New Object() {Form12, Form13, Form18, Form19, Form3, Form7}
            If f.Visible Then f.Shokika()
        Next
    End Sub

    ''' <summary>
    ''' 自家製原材料を削除します。確かめてから File6 のその行と画像 (Dir\IngImage\ID と拡張子) を消し、
    ''' 一覧と開いている画面を読み直して、その自家製原材料を表示している修正画面 (Form13) を閉じます。
    ''' 単品料理・メニューの配合はそのままです (削除済として表示されます)。
    ''' </summary>
    Public Sub JikaGenSakujo(ByVal ID As String)
        Try
            If Gyou_Sakujo(File6, ID, JikaGenName, "単品料理やメニュー", "IngImage") Then
                Genzairyo_Saiyomikomi()
                ' The homemade edit window is recognised by the ID in its TextBox21.
                If Form13.Visible And Form13.TextBox21.Text = ID Then Form13.Close()
                MsgBox("削除しました。", MsgBoxStyle.Information, "お知らせ")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 単品料理を削除します。確かめてから File7 のその行を除き、画像 (Dir\TanpinImage\ID と拡張子) を
    ''' ごみ箱に送り、一覧を読み直して、単品料理を並べる開いている画面を更新し、その単品料理を表示している
    ''' 修正画面 (Form19) を閉じます。メニューの配合はそのままです (削除済として表示されます)。
    ''' </summary>
    Public Sub TanpinSakujo(ByVal ID As String)
        Try
            If Gyou_Sakujo(File7, ID, HalfItemName, "メニュー", "TanpinImage") Then
                ' Only the single-dish list is reloaded. Form3 and Form7 are rebuilt because their
                ' recipe slots list File7 rows.
                Tanpin_Load()
                If Form3.Visible Then Form3.Shokika()
                If Form7.Visible Then Form7.Shokika()
                If Form19.Visible And Form19.TextBox21.Text = ID Then Form19.Close()
                MsgBox("削除しました。", MsgBoxStyle.Information, "お知らせ")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' メニューを削除します。確かめてから File2 のその行と写真 (Dir\ItemsImage\ID と拡張子) を消し、主画面の
    ''' メニュー一覧を読み直します。そのメニューを開いている修正・削除画面 (Form7) は閉じます。
    ''' </summary>
    Public Sub ItemSakujo(ByVal ID As String)
        Try
            If Gyou_Sakujo(File2, ID, "メニュー", "", "ItemsImage") Then
                Item_Load()
                ' AndAlso reads TextBox21 only when Form7 is visible.
                If Form7.Visible AndAlso Form7.TextBox21.Text = ID Then Form7.Close()
                MsgBox("削除しました。", MsgBoxStyle.Information, "お知らせ")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' メニューの登録 (Form3)・修正・削除 (Form7) の配合の i 行目 (1～20) の原材料欄: ComboBox1～15, ComboBox15_1～15_5。
    ''' </summary>
    Public Function MenuHaigoRan(ByVal f As Form, ByVal i As Integer) As ComboBox
        ' The name is looked up among f's direct child controls, e.g. i = 17 gives ComboBox15_2.
        Return f.Controls(If(i <= 15, "ComboBox" & i, "ComboBox15_" & (i - 15)))
    End Function

    ''' <summary>
    ''' 原材料欄の表示名「ID,名前」(自家製原材料は JikaAddWord、単品料理は HalfItemAddWord 付き)。
    ''' </summary>
    Public Function Hyojimei(ByVal ID As String, ByVal Namae As String) As String
        If ID.Contains(JikaGenNameIni) Then Namae &= JikaAddWord
        If ID.Contains(HalfItemNameIni) Then Namae &= HalfItemAddWord
        ' For example, ('JG-3', 'Sauce') gives 'JG-3,Sauce(自家製)' and ('G12', 'Rice') gives
        ' 'G12,Rice'. List lookups and the deleted-entry checks rely on this exact text.
        Return ID & "," & Namae
    End Function

    ''' <summary>
    ''' Form3・Form7 の20の原材料欄に "" と File・File6・File7 の全行 (読み仮名のある行を読み仮名順に先に) を入れ直し、
    ''' 分野ツリー TreeView1～20 を 原材料・自家製原材料 (GenBunrui)・単品料理 (TanpinBunrui) の分野ごとに作り直します。
    ''' 入力中の名前は残します。行は「読み仮名,ID,名前,分野」でフォームの ListBox1 (並べ替え) と ListBox2 に置きます。
    ''' </summary>
    Public Sub MenuHaigo_Shokika(ByVal f As Form)
        ' The form's own ListBox1 and ListBox2 serve as buffers for rows with and without a
        ' reading.
        Dim Yomi As ListBox = f.Controls("ListBox1"), Nashi As ListBox = f.Controls("ListBox2")
        Try
            Yomi.Items.Clear()
            Nashi.Items.Clear()
            ' Each triple is the file, its reading column and its category column. The base file
            ' uses 6 and 17, and the homemade and single-dish files use 2 and 13.
            For Each Fairu As Object() In {New Object() {File, 6, 17}, New Object() {File6, 2, 13}, New Object() {File7, 2, 13}}
                For Each Gyo As String In Gyou_Yomu(Fairu(0))
                    Dim s() As String = Split(Gyo, ",")
                    ' No column-count check is made here, so a short row throws; the Catch reports
                    ' it and the rebuild stops at that point.
                    Dim Ichiran As ListBox = If(s(Fairu(1)) <> "", Yomi, Nashi)
                    Ichiran.Items.Add(s(Fairu(1)) & "," & s(0) & "," & s(1) & "," & s(Fairu(2)))
                Next
            Next
            Dim Ne As String() = {GenName, JikaGenName, HalfItemName}
            ' Index k pairs a root name with its category list: 0 (base) and 1 (homemade) share
            ' GenBunrui, and 2 (single dishes) uses TanpinBunrui.
            Dim Bunrui As String()() = {GenBunrui, GenBunrui, TanpinBunrui}
            For i As Integer = 1 To 20
                Dim Ran As ComboBox = MenuHaigoRan(f, i)
                ' The current text is kept across the rebuild and put back at the end, because
                ' clearing the item list can reset what the box shows.
                Dim Mae As String = Ran.Text
                Ran.Items.Clear()
                ' The empty first item lets a slot be set back to blank from the list.
                Ran.Items.Add("")
                Dim Ki As TreeView = f.Controls("TreeView" & i)
                ' Each of the twenty trees is built separately with the same contents, one tree
                ' per slot.
                Ki.Nodes.Clear()
                For k As Integer = 0 To 2
                    Ki.Nodes.Add(Ne(k))
                    For Each b As String In Bunrui(k)
                        Ki.Nodes(k).Nodes.Add(b)
                    Next
                Next
                ' Rows with a reading come first, then the rest, so the list items and the tree
                ' leaves share the same order.
                For Each Gyo As String In Yomi.Items.Cast(Of String).Concat(Nashi.Items.Cast(Of String))
                    Dim s() As String = Split(Gyo, ",")
                    Ran.Items.Add(Hyojimei(s(1), s(2)))
                    ' The root is chosen from the ID: JG- means homemade, otherwise TP- means
                    ' single dish, and anything else is a base ingredient.
                    Dim k As Integer = If(s(1).Contains(JikaGenNameIni), 1, If(s(1).Contains(HalfItemNameIni), 2, 0))
                    Dim j As Integer = Array.IndexOf(Bunrui(k), s(3))
                    ' A category not in the list leaves the row out of the tree while it stays in
                    ' the slot's list. A base row whose category is 穀類, for example, goes under
                    ' root 0, category 0.
                    If j >= 0 Then Ki.Nodes(k).Nodes(j).Nodes.Add(Hyojimei(s(1), s(2)))
                Next
                Ran.Text = Mae
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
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
                    ' A file shorter than four lines leaves the remaining settings empty.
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
        ' '<><><>' split on <> gives four empty parts, the same count as a filled value a<>b<>c<>.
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
            ' The lines are written in the order ConfigData_Read expects, from Config1 to Config4.
            PrintLine(n, Config1)
            PrintLine(n, Config2)
            PrintLine(n, Config3)
            PrintLine(n, Config4)
        Finally
            FileClose(n)
        End Try
    End Sub

    ''' <summary>
    ''' 起動時の確認: ライセンスファイルがないか、その期限 (最後の行の3番目) が過ぎているか日付でなければ
    ''' LicenceSend を、使用許諾がまだなら SplashScreen1 を開きます。どちらも開かなかったときだけ Zei_Settei に進みます。
    ''' </summary>
    Public Sub Kyodaku_Kakunin()
        Dim Licence() As String = {}
        Dim kigen As Date
        Try
            ' The last line of the licence file is used. With no file the list is empty, so fewer
            ' than three fields result and the licence window opens.
            Licence = Split(Gyou_Yomu(licenceFile).LastOrDefault(), ",")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' OrElse checks the field count before reading Licence(2), and the parse before the
        ' comparison. An expiry date of today still counts as valid, while one of yesterday opens
        ' LicenceSend.
        If Licence.Length < 3 OrElse Not Date.TryParse(Licence(2), kigen) OrElse kigen < Today Then
            LicenceSend.Show()
            LicenceSend.Activate()
        ElseIf Not My.Computer.FileSystem.FileExists(KyodakuDoneFile) Then
            SplashScreen1.Show()
            SplashScreen1.Activate()
        Else
            ' The tax check runs only here, when neither window was opened.
            Zei_Settei()
        End If
    End Sub

    ''' <summary>
    ''' 税抜き・税込みがまだ決まっていなければ Form26 (初回の税設定) を開きます。
    ''' </summary>
    Public Sub Zei_Settei()
        ' Any value other than the two exact strings opens the setup window, including the empty
        ' one left when the config file is missing.
        If Config1 <> "税抜き" And Config1 <> "税込み" Then
            Form26.Show()
            Form26.Activate()
        End If
    End Sub

    ''' <summary>
    ''' 原材料データファイル (File) がまだなければ、食品データベース (Fooddb_Url) の表をダウンロードして
    ''' File に書き、原材料の一覧を読み直します。失敗したときはメッセージを出すだけです。
    ''' </summary>
    Public Sub Fooddb_Download()
        ' An existing file, even an empty one, stops the download, so the database is fetched only
        ' while the file is missing.
        If My.Computer.FileSystem.FileExists(File) Then Exit Sub
        Try
            Dim HttpClient As New System.Net.WebClient()
            HttpClient.Encoding = System.Text.Encoding.UTF8
            ' vbCrLf is listed before vbLf so a CRLF ending is consumed whole rather than leaving
            ' a stray CR. Blank lines are dropped, and Gyou_Kaku creates Dir if needed.
            Gyou_Kaku(File, HttpClient.DownloadString(Fooddb_Url).Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries).ToList())
            ' The main list is reloaded so the downloaded ingredients appear at once.
            Genzairyo_Load()
            HttpClient.Dispose()
        Catch ex As Exception
            MsgBox("食品データベースをダウンロードできませんでした。" & vbCrLf & ex.Message, vbInformation, "お知らせ")
        End Try
    End Sub

    ''' <summary>
    ''' 初期画面: 設定を読み直し、三つの一覧を作り直し (選択も外れます)、スタートページ (File14) を表示します。
    ''' データフォルダ (Dir) は作りません。
    ''' </summary>
    Public Sub ShikiGamen()
        Try
            ConfigData_Read()
            Genzairyo_Load()
            Tanpin_Load()
            Item_Load()
            ' Only AppDataDir is created, because the start page is written there. Reading the
            ' lists needs no folder, since Gyou_Yomu returns an empty list for missing files.
            My.Computer.FileSystem.CreateDirectory(AppDataDir)
            Dim n As Integer = FreeFile()
            FileOpen(n, File14, OpenMode.Output)
            ' The page is rewritten from constants and ProName on every call, so edits to the file
            ' on disk do not last.
            PrintLine(n, "<HTML><HEAD><META http-equiv=""Content-Type"" content=""text/html; charset=Shift_JIS""><TITLE>" & ProName & "</TITLE></HEAD>")
            PrintLine(n, "<BODY><CENTER><FONT size=+3>" & ProName & "</FONT><P>左の一覧から" & GenName & "・" & JikaGenName & "・" & HalfItemName & "・メニューを選ぶと、ここに表示されます。</P></CENTER></BODY></HTML>")
            FileClose(n)
            Form1.WebBrowser1.Navigate(File14)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
