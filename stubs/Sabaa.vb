' 代わりのサーバー (スタンドイン): 作者のライセンスサーバーと食品データベースのサーバーは手に入らないので、
' その代わりにこのパソコン (127.0.0.1) で応答します。ポートはコマンドラインで指定します (例: mono stub.exe 8765)。
' /licence: GET はいつも断り (licence_key のない XML)、POST は 200 だけを返します。
' /fooddb: この実行ファイルの横の fooddb.txt (原材料データファイルと同じ形の食品の表) を返します。ほかは 404 です。
Imports System.Net

Public Module Sabaa

    Public Sub Main(args As String())
        Kaishi(CInt(args(0)))
        Console.WriteLine("http://127.0.0.1:" & args(0) & "/ で応答しています。")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>127.0.0.1 の port で応答を始めます (応答は裏のスレッドで続けます)。</summary>
    Public Sub Kaishi(port As Integer)
        Dim Listener As New HttpListener()
        Listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        Listener.Start()
        Dim t As New Threading.Thread(Sub() Uketsuke(Listener)) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Uketsuke(Listener As HttpListener)
        Do
            Try
                Dim c As HttpListenerContext = Listener.GetContext()
                Dim Body() As Byte = {}
                If c.Request.Url.AbsolutePath = "/licence" Then
                    c.Response.ContentType = "text/xml"
                    If c.Request.HttpMethod = "GET" Then Body = Text.Encoding.ASCII.GetBytes("<?xml version=""1.0""?><licence></licence>")
                ElseIf c.Request.Url.AbsolutePath = "/fooddb" Then
                    c.Response.ContentType = "text/plain; charset=utf-8"
                    Body = IO.File.ReadAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fooddb.txt"))
                Else
                    c.Response.StatusCode = 404
                End If
                c.Response.OutputStream.Write(Body, 0, Body.Length)
                c.Response.Close()
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

End Module
