''' <summary>起動: 主画面が作られ、データは テスト用の HOME の下に置かれる。</summary>
Public Class KidouTests
    <Fact>
    Public Sub MainWindowHasItsTitleAndDataIsUnderTestHome()
        Kotae.Junbi()
        Assert.StartsWith(Environment.GetEnvironmentVariable("HOME"), Module1.Dir.Replace("\", "/"))
        Assert.EndsWith("1.03", Gamen.Form1.Text)
    End Sub

    <Fact>
    Public Sub GenzairyoLoadListsEntriesWithAReadingFirst()
        Kotae.Junbi()
        Kaku(Module1.File, "2,Salt" & New String(","c, 37), "1,Tomato,,,,,トマト" & New String(","c, 31))
        Kaku(Module1.File6, "JG-1,Sauce,ソース" & New String(","c, 41))
        Module1.Genzairyo_Load()
        Assert.Equal({"JG-1,Sauce(自家製)", "1,Tomato", "2,Salt"}, Gamen.Form1.ListBox2.Items.Cast(Of String).ToArray())
    End Sub
End Class
