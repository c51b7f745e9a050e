' Test harness shared by every test class. Junbi clears the data, app-data and backup folders and
' the captured messages, then starts a 50 ms timer. On each tick, both handlers poll the open
' forms: they answer each message box from Answers (OK when empty) and record its text, and they
' fill each file dialog from FileAnswers. Answers must therefore be queued before the action that
' raises the box. Osu and Hassei call a control's protected On method by reflection, so handlers
' run without the form being shown.
Imports System.Reflection

''' <summary>
''' テスト用: プログラムが出すメッセージボックスに自動で答え、その文面を記録します。
''' Junbi でデータフォルダとライセンスフォルダを空にし、設定を読み直します。
''' </summary>
Public Module Kotae
    ''' <summary>プログラムの既定のフォーム (My.Forms)。</summary>
    Friend ReadOnly Property Gamen As 原価計算女王for飲食.My.MyProject.MyForms
        Get
            Return 原価計算女王for飲食.My.MyProject.Forms
        End Get
    End Property

    Public Answers As New Queue(Of DialogResult)
    Public Messages As New List(Of String)
    Private WithEvents T As Timer

    ''' <summary>テストの始めに呼びます。答えは Answers に積みます (空のときは OK)。</summary>
    Public Sub Junbi()
        Answers.Clear()
        Messages.Clear()
        ' Created once on the first call and then reused; WithEvents attaches both Tick handlers
        ' to it.
        If T Is Nothing Then
            T = New Timer With {.Interval = 50}
        End If
        T.Enabled = True
        For Each d In {Module1.Dir, Module1.AppDataDir, Module1.BackUpDir}
            If IO.Directory.Exists(d) Then IO.Directory.Delete(d, True)
        Next
        ' Only the app-data folder is recreated. The data folder is left missing so tests can
        ' check that it is not created, and Kaku makes it when writing.
        IO.Directory.CreateDirectory(Module1.AppDataDir)
        Module1.Config1 = "" : Module1.Config4 = ""
    End Sub

    ''' <summary>データファイルに行を書きます (プログラムと同じ FileOpen/PrintLine)。</summary>
    Public Sub Kaku(path As String, ParamArray lines As String())
        IO.Directory.CreateDirectory(Module1.Dir)
        Dim n = FreeFile()
        FileOpen(n, path, OpenMode.Output)
        For Each l In lines
            PrintLine(n, l)
        Next
        FileClose(n)
    End Sub

    Public Function Yomu(path As String) As String
        Return IO.File.ReadAllText(path)
    End Function

    ''' <summary>
    ''' ボタンやメニューを押します。Handles で結ばれた手続きが動きます (フォームが表示されていなくても)。
    ''' </summary>
    Public Sub Osu(c As Object)
        Hassei(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>コントロールやフォームのイベントを起こします (例: Hassei(f, "OnShown", EventArgs.Empty))。</summary>
    Public Sub Hassei(c As Object, onName As String, e As EventArgs)
        ' Matches a non-public instance method taking exactly the runtime type of e, such as
        ' OnClick(EventArgs). If no such method exists, GetMethod gives Nothing and the call
        ' throws.
        c.GetType().GetMethod(onName, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    Public Function Saigo() As String
        Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
    End Function

    Private Sub T_Tick(sender As Object, e As EventArgs) Handles T.Tick
        ' Copied to a list first, because setting DialogResult closes the box and changes
        ' OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 次に開くファイルダイアログ (SaveFileDialog・OpenFileDialog) に入れるパス。開いたダイアログにファイル名を入れて
    ''' 保存・開くを押します (FileOk も上書きの確認もプログラムどおりに起きます)。
    ''' </summary>
    Public FileAnswers As New Queue(Of String)

    Private Sub FileDialog_Tick(sender As Object, e As EventArgs) Handles T.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' A dialog with no queued path is left open.
            If f.GetType().Name = "DialogForm" AndAlso FileAnswers.Count > 0 Then
                Dim d = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                Dim Naka = Function(n As String) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d)
                Naka("fileNameComboBox").Text = FileAnswers.Dequeue()
                Naka("openSaveButton").PerformClick()
            End If
        Next
    End Sub
End Module
