' A Windows Forms main window whose fields hold its menus, context menus, list boxes, combo boxes,
' split containers, buttons, web browser and status strip, plus a few string buffers, two integer
' counters and a string list used as working state. All of these are plain instance fields, so
' every member of the form shares them. The constructor's only step is to call
' InitializeComponent.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim StrBuff As String
    Dim StrBuff2 As String
    Dim IngStrBuff As String
    Dim HaigoShow As String = ""
    ''' <summary>
    ''' IngCheck and PreIngCheck both start at 0 each time a form instance is created.
    ''' </summary>
    Dim IngCheck As Integer = 0
    Dim PreIngCheck As Integer = 0
    ''' <summary>
    ''' List3 is created along with the form, so it starts empty rather than Nothing and can be
    ''' added to without a null check.
    ''' </summary>
    Dim List3 As New List(Of String)

    ''' <summary>
    ''' Like any reference field, components is Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, and
    ''' assigning a different control to one of these fields moves those handlers to the new
    ''' instance.
    ''' </summary>
    Friend WithEvents 印刷ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ListBox2 As ListBox
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 訂正削除ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 訂正削除ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents Button6 As Button
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents MenuItem1 As ToolStripMenuItem
    Friend WithEvents MenuItem3 As ToolStripMenuItem
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents SplitContainer3 As SplitContainer
    Friend WithEvents 印刷ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ページ設定ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents プレヴューToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 印刷ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents オンラインヘルプToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 削除ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 削除ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ツールToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 商品一覧ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 原材料一覧ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ListBox3 As ListBox
    Friend WithEvents ListBox4 As ListBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents 初期化ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents すべての登録データを削除ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 登録データをバックアップToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents バージョン情報ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 編集EToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 原材料の登録ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents メニューの登録ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 商品の登録ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents 商品の修正削除ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents スタート画面RToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox5 As ComboBox

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until something assigns them, so any code added
    ''' here must come after InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
