''' <summary>起動: 主画面が作られ、データは テスト用の HOME の下に置かれる。</summary>
Public Class KidouTests
    <Fact>
    Public Sub MainWindowHasItsTitleAndDataIsUnderTestHome()
        Kotae.Junbi()
        Assert.StartsWith("/tmp/for-tests-home", Module1.Dir.Replace("\", "/"))
        Assert.EndsWith("1.03", Gamen.Form1.Text)
        MsgBox("テスト")
        Assert.Equal("テスト", Kotae.Saigo())
    End Sub
End Class
