''' <summary>計算 (Module1 の JikaGenKeisan・TanpinKeisan・TanpinKeisan_WhenJikaGenChanged・ItemKeisan) を手計算と比べる。</summary>
Public Class KeisanTests
    ''' <summary>
    ''' Suffix order that Kekka reads and that every expected array follows: the two costs, then the
    ''' nine nutrient columns, so the fifth slot is Seni.
    ''' </summary>
    Private ReadOnly Koumoku() As String = {"Genka", "Dai2Genka", "Calory", "Fat", "Seni", "Shio", "Tanpaku", "Tansui", "Yobi1", "Yobi2", "Yobi3"}

    ' 原材料の行 (38項目): 可食部価格 f31/f32 は100gあたり、栄養は (その番号)/100g (熱量 0.04/g …)。Kae は (番号, 値) の組。
    Private Function Gen(ID As String, Namae As String, Kakaku As String, Kakaku2 As String, ParamArray Kae() As Object) As String
        ' Each nutrient column i gets the text of i over a base of 100, so every nutrient has its
        ' own per-gram value (field 15 gives 0.15). The Kae pairs are applied last and win; for
        ' example, 13, "" empties one nutrient so that it becomes uncomputable.
        Dim f(37) As String
        f(0) = ID : f(1) = Namae : f(3) = "100" : f(31) = Kakaku : f(32) = Kakaku2
        For Each i In {4, 11, 13, 15, 18, 20, 22, 24, 26}
            f(i) = CStr(i) : f(i + 1) = "100"
        Next
        Return Tsunagu(f, Kae)
    End Function

    ' 自家製原材料・単品料理の行 (44項目): 値は1000gあたり、栄養は (その番号 × Bai)/1000g (熱量 0.015/g …)。
    Private Function Jika(ID As String, Namae As String, Genka As String, Dai2 As String, Bai As Decimal, ParamArray Kae() As Object) As String
        ' Fields 15 to 31 in steps of 2 hold nine nutrients of i × Bai over 1000. Bai 1 gives
        ' 0.015 per gram for field 15, Bai 2 gives 0.03, and Bai 0 gives zeros. Field 3 becomes a
        ' remark that the list rows end with.
        Dim f(43) As String
        f(0) = ID : f(1) = Namae : f(3) = "備考" & ID : f(10) = Genka : f(11) = "1000" : f(34) = Dai2 : f(43) = "削除厳禁"
        For i = 15 To 31 Step 2
            f(i) = CStr(i * Bai) : f(i + 1) = "1000"
        Next
        Return Tsunagu(f, Kae)
    End Function

    ' f に Kae の (番号, 値) の組を入れてカンマでつなぎます。
    Private Function Tsunagu(f() As String, Kae() As Object) As String
        For i = 0 To Kae.Length - 1 Step 2
            f(Kae(i)) = Kae(i + 1)
        Next
        Return Join(f, ",")
    End Function

    Private Function Kekka(Mae As String, Ato As String) As String()
        ' Builds each name as prefix, item and suffix (StShow + Genka + 1 = StShowGenka1) and
        ' reads that shared field of Module1 by reflection. A name with no such field makes
        ' GetField return Nothing, and the test throws.
        Return Koumoku.Select(Function(k) CStr(GetType(Module1).GetField(Mae & k & Ato).GetValue(Nothing))).ToArray()
    End Function

    <Fact>
    Public Sub JikaGenKeisanGivesPer1000gOfFinishedProductAndRows()
        Kotae.Junbi()
        Kaku(Module1.File, Gen("1", "トマト", "50", "54", 13, "", 10, "完熟"), Gen("2", "塩", "10", "10.8", 15, "99"))
        ' 量 300g・100g → 1000g中 a = 750・250、仕上り重量比80% → b = a × 100 / 80 = 937.5・312.5。
        ' 原価 0.5 × 937.5 + 0.1 × 312.5、熱量 0.04 × 1250、食塩 0.15 × 937.5 + 0.99 × 312.5。トマトに食物繊維がないので食物繊維だけ ""。
        Module1.JikaGenKeisan("1#トマト#300#ソース#####<>2#塩#100######", "80")
        Assert.Equal({"500", "540", "50", "137.5", "", "450", "225", "250", "275", "300", "325"}, Kekka("StShow", "1"))
        Assert.Equal({"1,ソース,トマト,0.5,0.54,0.04,0.11,-,0.15,0.18,0.2,0.22,0.24,0.26,750<>937.5,完熟",
                      "2,,塩,0.1,0.108,0.04,0.11,0.13,0.99,0.18,0.2,0.22,0.24,0.26,250<>312.5,"}, Gamen.Form1.ListBox11.Items.Cast(Of String).ToArray())
        ' IDが同じでも名前が違えば削除済で、どの値も ""。量が数字でない材料は a・b が "-" で、量の合計に入らない。仕上り重量比が空なら100%。
        Module1.JikaGenKeisan("2#塩#100#####<>2#岩塩#100#####<>2#塩#少々######", "")
        ' The two numeric amounts 100 + 100 are summed and the non-numeric one is left out, so
        ' each numeric entry gets 500 per 1000g, and with no ratio b equals a. One deleted entry
        ' is enough to empty every total.
        Assert.All(Kekka("StShow", "1"), Sub(s) Assert.Equal("", s))
        Assert.Equal({"2,,塩,0.1,0.108,0.04,0.11,0.13,0.99,0.18,0.2,0.22,0.24,0.26,500<>500,", "2,,岩塩(削除済),-,-,-,-,-,-,-,-,-,-,-,500<>500,",
                      "2,,塩,0.1,0.108,0.04,0.11,0.13,0.99,0.18,0.2,0.22,0.24,0.26,-<>-,"}, Gamen.Form1.ListBox11.Items.Cast(Of String).ToArray())
    End Sub

    <Fact>
    Public Sub TanpinKeisanGivesPer1000gWholeRecipeAndPerServing()
        Kotae.Junbi()
        Kaku(Module1.File, Gen("1", "トマト", "50", "54"))
        Kaku(Module1.File6, Jika("JG-1", "ソース", "800", "864", 1, 19, ""))
        ' 量 300g・100g、仕上り重量比50% → b = 1500・500 (量の5倍)。原価 1000gあたり 0.5 × 1500 + 0.8 × 500、入力どおり 0.5 × 300 + 0.8 × 100、
        ' 熱量 0.04 × 300 + 0.015 × 100、2食分。
        ' ソースの食物繊維が計算不可なので食物繊維はどれも ""。
        Module1.TanpinKeisan("1#トマト#300#####<>JG-1#ソース#100######", "50", "2")
        Assert.Equal({"1150", "1242", "67.5", "173.5", "", "235.5", "281.5", "312.5", "343.5", "374.5", "405.5"}, Kekka("StShow", "1"))
        Assert.Equal({"230", "248.4", "13.5", "34.7", "", "47.1", "56.3", "62.5", "68.7", "74.9", "81.1"}, Kekka("StShow", "1_Nportion"))
        Assert.Equal({"115", "124.2", "6.75", "17.35", "", "23.55", "28.15", "31.25", "34.35", "37.45", "40.55"}, Kekka("StShow", "1_1portion"))
        Assert.Equal("JG-1,,ソース(自家製),0.8,0.864,0.015,0.017,-,0.021,0.023,0.025,0.027,0.029,0.031,250<>500,備考JG-1", Gamen.Form1.ListBox10.Items(1))
        ' 何食分が空なら1食分だけ ""。
        Module1.TanpinKeisan("1#トマト#300#####<>JG-1#ソース#100######", "50", "")
        Assert.Equal("230", Module1.StShowGenka1_Nportion)
        Assert.All(Kekka("StShow", "1_1portion"), Sub(s) Assert.Equal("", s))
        ' 自家製原材料が削除されると計算不可。
        Kaku(Module1.File6, Jika("JG-12", "ソース", "800", "864", 1))
        Module1.TanpinKeisan("1#トマト#300#####<>JG-1#ソース#100######", "50", "2")
        Assert.All(Kekka("StShow", "1").Concat(Kekka("StShow", "1_Nportion")).Concat(Kekka("StShow", "1_1portion")), Sub(s) Assert.Equal("", s))
        Assert.Equal("ソース(自家製)(削除済)", Split(Gamen.Form1.ListBox10.Items(1), ",")(2))
    End Sub

    <Fact>
    Public Sub WhenJikaGenChangedRewritesOnlyDishesUsingThatExactId()
        Kotae.Junbi()
        Kaku(Module1.File6, Jika("JG-1", "ソース", "800", "864", 1), Jika("JG-12", "たれ", "100", "108", 2))
        ' Dish rows built with Bai 0 keep the recipe in field 5, an empty ratio in 33, two
        ' servings in 35, and stale text in 36 that the recompute has to replace.
        Dim Tanpin1 As String = Jika("TP-1", "パスタ", "9", "9", 0, 5, "JG-1#ソース#100######", 33, "", 35, "2", 36, "old")
        Dim Tanpin2 As String = Jika("TP-2", "丼", "9", "9", 0, 5, "JG-12#たれ#100######", 33, "", 35, "2", 36, "old")
        Kaku(Module1.File7, Tanpin1, Tanpin2)
        Module1.TanpinKeisan_WhenJikaGenChanged("JG-1")
        ' 仕上り重量比が空なので100%: 1000gあたりはソースと同じ、入力どおり (100g) は1/10、1食分はその半分。
        Dim Kaita() As String = Split(Yomu(Module1.File7), vbNewLine)
        ' Field 36 holds, for each item, a pair of the per-serving and two-serving values. 100g of
        ' sauce costs 0.8 × 100 = 80, giving 40<>80; calories 0.015 × 100 = 1.5 give 0.75<>1.5.
        Assert.Equal(Jika("TP-1", "パスタ", "800", "864", 1, 5, "JG-1#ソース#100######", 33, "", 35, "2", 36,
                          "40<>80<>43.2<>86.4<>0.75<>1.5<>0.85<>1.7<>0.95<>1.9<>1.05<>2.1<>1.15<>2.3<>1.25<>2.5<>1.35<>2.7<>1.45<>2.9<>1.55<>3.1<>"), Kaita(0))
        ' TP-2 uses JG-12, whose ID begins with JG-1, yet its row must come back unchanged.
        Assert.Equal(Tanpin2, Kaita(1))
    End Sub

    <Fact>
    Public Sub ItemKeisanGivesCostRatioAndPerPortionInBothTaxModes()
        Kotae.Junbi()
        Kaku(Module1.File, Gen("1", "トマト", "50", "54"))
        Kaku(Module1.File6, Jika("JG-1", "ソース", "800", "864", 1))
        Kaku(Module1.File7, Jika("TP-1", "ハンバーグ", "2000", "2160", 2))
        Dim f(27) As String
        f(0) = "1" : f(1) = "定食" : f(5) = "1#トマト#2000#####<>JG-1#ソース#500#####<>TP-1#ハンバーグ#1500######"
        f(11) = "10000" : f(16) = "2" : f(18) = "11000" : f(27) = "削除厳禁"
        ' 原価 0.5 × 2000 + 0.8 × 500 + 2 × 1500、熱量 0.04 × 2000 + 0.015 × 500 + 0.03 × 1500、2食で割って1食分、原価率 2200 / 10000 × 100。どちらの税の設定でも値は保存された列のまま。
        For Each Zei In {"税抜き", "税込み"}
            Module1.Config1 = Zei
            Module1.ItemKeisan(Join(f, ","))
            Assert.Equal({"4400", "4752", "132.5", "279.5", "326.5", "373.5", "440.5", "487.5", "534.5", "581.5", "628.5"}, Kekka("Show", "1"))
            Assert.Equal({"2200", "2376", "66.25", "139.75", "163.25", "186.75", "220.25", "243.75", "267.25", "290.75", "314.25"}, Kekka("Show", "2"))
            Assert.Equal({"4,400", "2,200", "22", "21.6", "22", "21.6"}, {Module1.StShowGenka1, Module1.StShowGenka2, Module1.StShowGenkaRitsu, Module1.StShowDai2GenkaRitsu, Module1.ShowGenkaRitsu, Module1.ShowDai2GenkaRitsu})
            Assert.Equal("TP-1,,ハンバーグ(単品),2,2.16,0.03,0.034,0.038,0.042,0.046,0.05,0.054,0.058,0.062,1500<>750,備考TP-1", Gamen.Form1.ListBox10.Items(2))
        Next
        ' もう一方の税の売価がないとその原価率だけ計算不可。食数がないと1食分と原価率が計算不可。
        f(18) = ""
        Module1.ItemKeisan(Join(f, ","))
        Assert.Equal({"22", "", "22"}, {Module1.ShowGenkaRitsu, Module1.ShowDai2GenkaRitsu, Module1.StShowGenkaRitsu})
        Assert.Contains("計算不可", Module1.StShowDai2GenkaRitsu)
        ' With no serving count, the whole-menu values stay while the per-serving values and
        ' ratios drop out, and the per-serving side of the list row becomes -.
        f(16) = ""
        Module1.ItemKeisan(Join(f, ","))
        Assert.Equal("4752", Module1.ShowDai2Genka1)
        Assert.All(Kekka("Show", "2").Append(Module1.ShowGenkaRitsu), Sub(s) Assert.Equal("", s))
        Assert.All(Kekka("StShow", "2").Append(Module1.StShowGenkaRitsu), Sub(s) Assert.Contains("計算不可", s))
        Assert.Equal("2000<>-", Split(Gamen.Form1.ListBox10.Items(0), ",")(14))
    End Sub
End Class
