Partial Class Form1
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。 
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.印刷ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.訂正削除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料の修正削除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料の削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料の分野MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.検索ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.訂正削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品の分野BToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.検索ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListBox11 = New System.Windows.Forms.ListBox()
        Me.ListBox10 = New System.Windows.Forms.ListBox()
        Me.ListBox9 = New System.Windows.Forms.ListBox()
        Me.ListBox8 = New System.Windows.Forms.ListBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.スタート画面RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ページ設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.プレヴューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.編集EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料の登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.メニューの登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料の登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料の修正削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理の登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理の修正削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品の登録ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品の修正削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ツールToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料検索RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料の分野FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理の検索EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理の分野PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品検索KToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品の分野BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料一覧ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料一覧ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理一覧BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品一覧ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品一覧原価のみToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除原材料使用自家原ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除原材料自家製原材料使用単品料理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.削除原材料使用メニューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.初期化ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.登録データをバックアップToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バックアップデータに復元ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.登録データのエクスポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.登録データインポートToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.メニューの計算値を出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.すべての登録データを削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.基本設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.税抜き税込みToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.製造者情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料ページToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原材料データToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料ページToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自家製原材料データToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原価の内訳ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.栄養の内訳ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理ページToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理データToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原価の内訳ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.栄養の内訳ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.メニューページToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.レシピ原価栄養ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.レシピ原価栄養ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.栄養の内訳ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.食品表示ラベルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.オンラインヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.使用マニュアルMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ライセンス登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ライセンス購入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン更新ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.単品料理の修正削除ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理の削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.印刷ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理の分野ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.単品料理の検索ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        '印刷ToolStripMenuItem1
        '
        Me.印刷ToolStripMenuItem1.Name = "印刷ToolStripMenuItem1"
        Me.印刷ToolStripMenuItem1.Size = New System.Drawing.Size(221, 24)
        Me.印刷ToolStripMenuItem1.Text = "印刷(&P)"
        '
        'ListBox2
        '
        Me.ListBox2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.ListBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.ItemHeight = 15
        Me.ListBox2.Location = New System.Drawing.Point(0, 0)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(266, 283)
        Me.ListBox2.TabIndex = 6
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.訂正削除ToolStripMenuItem1, Me.削除ToolStripMenuItem1, Me.自家製原材料の修正削除ToolStripMenuItem1, Me.自家製原材料の削除ToolStripMenuItem, Me.印刷ToolStripMenuItem, Me.原材料の分野MToolStripMenuItem, Me.検索ToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(281, 172)
        '
        '訂正削除ToolStripMenuItem1
        '
        Me.訂正削除ToolStripMenuItem1.Name = "訂正削除ToolStripMenuItem1"
        Me.訂正削除ToolStripMenuItem1.Size = New System.Drawing.Size(280, 24)
        Me.訂正削除ToolStripMenuItem1.Text = "原材料の修正・削除(&D)"
        '
        '削除ToolStripMenuItem1
        '
        Me.削除ToolStripMenuItem1.Name = "削除ToolStripMenuItem1"
        Me.削除ToolStripMenuItem1.Size = New System.Drawing.Size(280, 24)
        Me.削除ToolStripMenuItem1.Text = "原材料の削除(&S)"
        '
        '自家製原材料の修正削除ToolStripMenuItem1
        '
        Me.自家製原材料の修正削除ToolStripMenuItem1.Name = "自家製原材料の修正削除ToolStripMenuItem1"
        Me.自家製原材料の修正削除ToolStripMenuItem1.Size = New System.Drawing.Size(280, 24)
        Me.自家製原材料の修正削除ToolStripMenuItem1.Text = "自家製原材料の修正・削除(&J)"
        '
        '自家製原材料の削除ToolStripMenuItem
        '
        Me.自家製原材料の削除ToolStripMenuItem.Name = "自家製原材料の削除ToolStripMenuItem"
        Me.自家製原材料の削除ToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.自家製原材料の削除ToolStripMenuItem.Text = "自家製原材料の削除(&K)"
        '
        '印刷ToolStripMenuItem
        '
        Me.印刷ToolStripMenuItem.Name = "印刷ToolStripMenuItem"
        Me.印刷ToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.印刷ToolStripMenuItem.Text = "印刷(&P)"
        '
        '原材料の分野MToolStripMenuItem
        '
        Me.原材料の分野MToolStripMenuItem.Name = "原材料の分野MToolStripMenuItem"
        Me.原材料の分野MToolStripMenuItem.Size = New System.Drawing.Size(280, 24)
        Me.原材料の分野MToolStripMenuItem.Text = "原材料・自家製原材料の分野(&F)"
        '
        '検索ToolStripMenuItem1
        '
        Me.検索ToolStripMenuItem1.Name = "検索ToolStripMenuItem1"
        Me.検索ToolStripMenuItem1.Size = New System.Drawing.Size(280, 24)
        Me.検索ToolStripMenuItem1.Text = "原材料・自家製原材料検索(&R)"
        '
        'ListBox1
        '
        Me.ListBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(0, 0)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(266, 215)
        Me.ListBox1.TabIndex = 5
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.訂正削除ToolStripMenuItem, Me.削除ToolStripMenuItem, Me.印刷ToolStripMenuItem1, Me.商品の分野BToolStripMenuItem1, Me.検索ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(222, 124)
        '
        '訂正削除ToolStripMenuItem
        '
        Me.訂正削除ToolStripMenuItem.Name = "訂正削除ToolStripMenuItem"
        Me.訂正削除ToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.訂正削除ToolStripMenuItem.Text = "メニューの修正・削除(&D)"
        '
        '削除ToolStripMenuItem
        '
        Me.削除ToolStripMenuItem.Name = "削除ToolStripMenuItem"
        Me.削除ToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.削除ToolStripMenuItem.Text = "メニューの削除(&S)"
        '
        '商品の分野BToolStripMenuItem1
        '
        Me.商品の分野BToolStripMenuItem1.Name = "商品の分野BToolStripMenuItem1"
        Me.商品の分野BToolStripMenuItem1.Size = New System.Drawing.Size(221, 24)
        Me.商品の分野BToolStripMenuItem1.Text = "メニューの分野(&B)"
        '
        '検索ToolStripMenuItem
        '
        Me.検索ToolStripMenuItem.Name = "検索ToolStripMenuItem"
        Me.検索ToolStripMenuItem.Size = New System.Drawing.Size(221, 24)
        Me.検索ToolStripMenuItem.Text = "メニューの検索(&K)"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AllowWebBrowserDrop = False
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(9)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(27, 25)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1411, 646)
        Me.WebBrowser1.TabIndex = 7
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(4, 34)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(176, 29)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "原材料登録(&G)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(544, 32)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(176, 29)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "メニュー登録(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MenuStrip1)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1682, 829)
        Me.SplitContainer1.SplitterDistance = 178
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 104
        Me.SplitContainer1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(1001, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 15)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "一覧表の表示範囲"
        '
        'ListBox11
        '
        Me.ListBox11.FormattingEnabled = True
        Me.ListBox11.ItemHeight = 15
        Me.ListBox11.Location = New System.Drawing.Point(961, 72)
        Me.ListBox11.Name = "ListBox11"
        Me.ListBox11.Size = New System.Drawing.Size(239, 49)
        Me.ListBox11.TabIndex = 116
        Me.ListBox11.Visible = False
        '
        'ListBox10
        '
        Me.ListBox10.FormattingEnabled = True
        Me.ListBox10.ItemHeight = 15
        Me.ListBox10.Location = New System.Drawing.Point(681, 71)
        Me.ListBox10.Name = "ListBox10"
        Me.ListBox10.Size = New System.Drawing.Size(260, 49)
        Me.ListBox10.TabIndex = 115
        Me.ListBox10.Visible = False
        '
        'ListBox9
        '
        Me.ListBox9.FormattingEnabled = True
        Me.ListBox9.ItemHeight = 15
        Me.ListBox9.Location = New System.Drawing.Point(273, 113)
        Me.ListBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox9.Name = "ListBox9"
        Me.ListBox9.Size = New System.Drawing.Size(116, 34)
        Me.ListBox9.Sorted = True
        Me.ListBox9.TabIndex = 113
        Me.ListBox9.TabStop = False
        Me.ListBox9.Visible = False
        '
        'ListBox8
        '
        Me.ListBox8.FormattingEnabled = True
        Me.ListBox8.ItemHeight = 15
        Me.ListBox8.Location = New System.Drawing.Point(273, 71)
        Me.ListBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(117, 34)
        Me.ListBox8.Sorted = True
        Me.ListBox8.TabIndex = 114
        Me.ListBox8.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(366, 33)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(170, 29)
        Me.Button4.TabIndex = 112
        Me.Button4.Text = "単品料理登録(&A)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(188, 34)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(170, 29)
        Me.Button3.TabIndex = 111
        Me.Button3.Text = "自家製原材料登録(&J)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'ComboBox7
        '
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(534, 69)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(116, 23)
        Me.ComboBox7.TabIndex = 110
        Me.ComboBox7.Visible = False
        '
        'ComboBox6
        '
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(409, 134)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(116, 23)
        Me.ComboBox6.TabIndex = 109
        Me.ComboBox6.Visible = False
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 15
        Me.ListBox6.Location = New System.Drawing.Point(138, 113)
        Me.ListBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(117, 34)
        Me.ListBox6.TabIndex = 108
        Me.ListBox6.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 15
        Me.ListBox5.Location = New System.Drawing.Point(4, 112)
        Me.ListBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(116, 34)
        Me.ListBox5.TabIndex = 107
        Me.ListBox5.Visible = False
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(410, 101)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(113, 23)
        Me.ComboBox5.TabIndex = 106
        Me.ComboBox5.Visible = False
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"1-100", "101-200", "201-300", "301-400", "401-500", "501-600", "601-700", "701-800", "801-900", "901-1000", "1001-"})
        Me.ComboBox4.Location = New System.Drawing.Point(1132, 34)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(160, 23)
        Me.ComboBox4.TabIndex = 105
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"熱量等表示", "熱量等非表示"})
        Me.ComboBox3.Location = New System.Drawing.Point(1096, 128)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(160, 23)
        Me.ComboBox3.TabIndex = 104
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"原価等表示", "原価等非表示"})
        Me.ComboBox2.Location = New System.Drawing.Point(914, 127)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(160, 23)
        Me.ComboBox2.TabIndex = 103
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(409, 69)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(116, 23)
        Me.ComboBox1.Sorted = True
        Me.ComboBox1.TabIndex = 102
        Me.ComboBox1.TabStop = False
        Me.ComboBox1.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 15
        Me.ListBox4.Location = New System.Drawing.Point(138, 71)
        Me.ListBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(116, 34)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 101
        Me.ListBox4.TabStop = False
        Me.ListBox4.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 15
        Me.ListBox3.Location = New System.Drawing.Point(4, 70)
        Me.ListBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(116, 34)
        Me.ListBox3.Sorted = True
        Me.ListBox3.TabIndex = 100
        Me.ListBox3.TabStop = False
        Me.ListBox3.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(728, 32)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(176, 29)
        Me.Button6.TabIndex = 4
        Me.Button6.Text = "初期画面(&R)"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem1, Me.印刷ToolStripMenuItem2, Me.編集EToolStripMenuItem, Me.ツールToolStripMenuItem, Me.初期化ToolStripMenuItem, Me.基本設定ToolStripMenuItem, Me.原材料ページToolStripMenuItem, Me.自家製原材料ページToolStripMenuItem, Me.単品料理ページToolStripMenuItem, Me.メニューページToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1682, 28)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuItem1
        '
        Me.MenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.スタート画面RToolStripMenuItem, Me.MenuItem3})
        Me.MenuItem1.Name = "MenuItem1"
        Me.MenuItem1.ShowShortcutKeys = False
        Me.MenuItem1.Size = New System.Drawing.Size(82, 24)
        Me.MenuItem1.Text = "ファイル(&F)"
        '
        'スタート画面RToolStripMenuItem
        '
        Me.スタート画面RToolStripMenuItem.Name = "スタート画面RToolStripMenuItem"
        Me.スタート画面RToolStripMenuItem.Size = New System.Drawing.Size(173, 26)
        Me.スタート画面RToolStripMenuItem.Text = "初期画面(&R)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Name = "MenuItem3"
        Me.MenuItem3.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.MenuItem3.Size = New System.Drawing.Size(173, 26)
        Me.MenuItem3.Text = "終了(&X)"
        '
        '印刷ToolStripMenuItem2
        '
        Me.印刷ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ページ設定ToolStripMenuItem, Me.プレヴューToolStripMenuItem, Me.印刷ToolStripMenuItem3})
        Me.印刷ToolStripMenuItem2.Name = "印刷ToolStripMenuItem2"
        Me.印刷ToolStripMenuItem2.Size = New System.Drawing.Size(71, 24)
        Me.印刷ToolStripMenuItem2.Text = "印刷(&P)"
        '
        'ページ設定ToolStripMenuItem
        '
        Me.ページ設定ToolStripMenuItem.Name = "ページ設定ToolStripMenuItem"
        Me.ページ設定ToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.ページ設定ToolStripMenuItem.Text = "ページ設定(&U)"
        '
        'プレヴューToolStripMenuItem
        '
        Me.プレヴューToolStripMenuItem.Name = "プレヴューToolStripMenuItem"
        Me.プレヴューToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.プレヴューToolStripMenuItem.Text = "プレヴュー(&V)"
        '
        '印刷ToolStripMenuItem3
        '
        Me.印刷ToolStripMenuItem3.Name = "印刷ToolStripMenuItem3"
        Me.印刷ToolStripMenuItem3.Size = New System.Drawing.Size(176, 26)
        Me.印刷ToolStripMenuItem3.Text = "印刷(&P)"
        '
        '編集EToolStripMenuItem
        '
        Me.編集EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原材料の登録ToolStripMenuItem, Me.メニューの登録ToolStripMenuItem, Me.自家製原材料の登録ToolStripMenuItem, Me.自家製原材料の修正削除ToolStripMenuItem, Me.単品料理の登録ToolStripMenuItem, Me.単品料理の修正削除ToolStripMenuItem, Me.商品の登録ToolStripMenuItem1, Me.商品の修正削除ToolStripMenuItem})
        Me.編集EToolStripMenuItem.Name = "編集EToolStripMenuItem"
        Me.編集EToolStripMenuItem.Size = New System.Drawing.Size(71, 24)
        Me.編集EToolStripMenuItem.Text = "編集(&E)"
        '
        '原材料の登録ToolStripMenuItem
        '
        Me.原材料の登録ToolStripMenuItem.Name = "原材料の登録ToolStripMenuItem"
        Me.原材料の登録ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.原材料の登録ToolStripMenuItem.Text = "原材料の登録(&R)"
        '
        'メニューの登録ToolStripMenuItem
        '
        Me.メニューの登録ToolStripMenuItem.Name = "メニューの登録ToolStripMenuItem"
        Me.メニューの登録ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.メニューの登録ToolStripMenuItem.Text = "原材料の修正・削除(&S)"
        '
        '自家製原材料の登録ToolStripMenuItem
        '
        Me.自家製原材料の登録ToolStripMenuItem.Name = "自家製原材料の登録ToolStripMenuItem"
        Me.自家製原材料の登録ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.自家製原材料の登録ToolStripMenuItem.Text = "自家製原材料の登録(&J)"
        '
        '自家製原材料の修正削除ToolStripMenuItem
        '
        Me.自家製原材料の修正削除ToolStripMenuItem.Name = "自家製原材料の修正削除ToolStripMenuItem"
        Me.自家製原材料の修正削除ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.自家製原材料の修正削除ToolStripMenuItem.Text = "自家製原材料の修正・削除(&G)"
        '
        '単品料理の登録ToolStripMenuItem
        '
        Me.単品料理の登録ToolStripMenuItem.Name = "単品料理の登録ToolStripMenuItem"
        Me.単品料理の登録ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.単品料理の登録ToolStripMenuItem.Text = "単品料理の登録(&P)"
        '
        '単品料理の修正削除ToolStripMenuItem
        '
        Me.単品料理の修正削除ToolStripMenuItem.Name = "単品料理の修正削除ToolStripMenuItem"
        Me.単品料理の修正削除ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.単品料理の修正削除ToolStripMenuItem.Text = "単品料理の修正・削除(&Y)"
        '
        '商品の登録ToolStripMenuItem1
        '
        Me.商品の登録ToolStripMenuItem1.Name = "商品の登録ToolStripMenuItem1"
        Me.商品の登録ToolStripMenuItem1.Size = New System.Drawing.Size(282, 26)
        Me.商品の登録ToolStripMenuItem1.Text = "メニューの登録(&I)"
        '
        '商品の修正削除ToolStripMenuItem
        '
        Me.商品の修正削除ToolStripMenuItem.Name = "商品の修正削除ToolStripMenuItem"
        Me.商品の修正削除ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.商品の修正削除ToolStripMenuItem.Text = "メニューの修正・削除(&D)"
        '
        'ツールToolStripMenuItem
        '
        Me.ツールToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原材料検索RToolStripMenuItem, Me.原材料の分野FToolStripMenuItem, Me.単品料理の検索EToolStripMenuItem, Me.単品料理の分野PToolStripMenuItem, Me.商品検索KToolStripMenuItem, Me.商品の分野BToolStripMenuItem, Me.原材料一覧ToolStripMenuItem, Me.自家製原材料一覧ToolStripMenuItem, Me.単品料理一覧BToolStripMenuItem, Me.商品一覧ToolStripMenuItem, Me.商品一覧原価のみToolStripMenuItem, Me.削除原材料使用自家原ToolStripMenuItem, Me.削除原材料自家製原材料使用単品料理ToolStripMenuItem, Me.削除原材料使用メニューToolStripMenuItem})
        Me.ツールToolStripMenuItem.Name = "ツールToolStripMenuItem"
        Me.ツールToolStripMenuItem.Size = New System.Drawing.Size(74, 24)
        Me.ツールToolStripMenuItem.Text = "ツール(&T)"
        '
        '原材料検索RToolStripMenuItem
        '
        Me.原材料検索RToolStripMenuItem.Name = "原材料検索RToolStripMenuItem"
        Me.原材料検索RToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.原材料検索RToolStripMenuItem.Text = "原材料・自家製原材料の検索(&S)"
        '
        '原材料の分野FToolStripMenuItem
        '
        Me.原材料の分野FToolStripMenuItem.Name = "原材料の分野FToolStripMenuItem"
        Me.原材料の分野FToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.原材料の分野FToolStripMenuItem.Text = "原材料・自家製原材料の分野(&F)"
        '
        '単品料理の検索EToolStripMenuItem
        '
        Me.単品料理の検索EToolStripMenuItem.Name = "単品料理の検索EToolStripMenuItem"
        Me.単品料理の検索EToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.単品料理の検索EToolStripMenuItem.Text = "単品料理の検索(&E)"
        '
        '単品料理の分野PToolStripMenuItem
        '
        Me.単品料理の分野PToolStripMenuItem.Name = "単品料理の分野PToolStripMenuItem"
        Me.単品料理の分野PToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.単品料理の分野PToolStripMenuItem.Text = "単品料理の分野(&P)"
        '
        '商品検索KToolStripMenuItem
        '
        Me.商品検索KToolStripMenuItem.Name = "商品検索KToolStripMenuItem"
        Me.商品検索KToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.商品検索KToolStripMenuItem.Text = "メニューの検索(&K)"
        '
        '商品の分野BToolStripMenuItem
        '
        Me.商品の分野BToolStripMenuItem.Name = "商品の分野BToolStripMenuItem"
        Me.商品の分野BToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.商品の分野BToolStripMenuItem.Text = "メニューの分野(&B)"
        '
        '原材料一覧ToolStripMenuItem
        '
        Me.原材料一覧ToolStripMenuItem.Name = "原材料一覧ToolStripMenuItem"
        Me.原材料一覧ToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.原材料一覧ToolStripMenuItem.Text = "原材料一覧(&I)"
        '
        '自家製原材料一覧ToolStripMenuItem
        '
        Me.自家製原材料一覧ToolStripMenuItem.Name = "自家製原材料一覧ToolStripMenuItem"
        Me.自家製原材料一覧ToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.自家製原材料一覧ToolStripMenuItem.Text = "自家製原材料一覧(&J)"
        '
        '単品料理一覧BToolStripMenuItem
        '
        Me.単品料理一覧BToolStripMenuItem.Name = "単品料理一覧BToolStripMenuItem"
        Me.単品料理一覧BToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.単品料理一覧BToolStripMenuItem.Text = "単品料理一覧(&A)"
        '
        '商品一覧ToolStripMenuItem
        '
        Me.商品一覧ToolStripMenuItem.Name = "商品一覧ToolStripMenuItem"
        Me.商品一覧ToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.商品一覧ToolStripMenuItem.Text = "メニュー一覧(&M)"
        '
        '商品一覧原価のみToolStripMenuItem
        '
        Me.商品一覧原価のみToolStripMenuItem.Name = "商品一覧原価のみToolStripMenuItem"
        Me.商品一覧原価のみToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.商品一覧原価のみToolStripMenuItem.Text = "メニュー一覧(原価のみ)(&G)"
        '
        '削除原材料使用自家原ToolStripMenuItem
        '
        Me.削除原材料使用自家原ToolStripMenuItem.Name = "削除原材料使用自家原ToolStripMenuItem"
        Me.削除原材料使用自家原ToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.削除原材料使用自家原ToolStripMenuItem.Text = "削除原材料使用自家製原材料(&Y)"
        '
        '削除原材料自家製原材料使用単品料理ToolStripMenuItem
        '
        Me.削除原材料自家製原材料使用単品料理ToolStripMenuItem.Name = "削除原材料自家製原材料使用単品料理ToolStripMenuItem"
        Me.削除原材料自家製原材料使用単品料理ToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.削除原材料自家製原材料使用単品料理ToolStripMenuItem.Text = "削除原材料・自家製原材料使用単品料理(&T)"
        '
        '削除原材料使用メニューToolStripMenuItem
        '
        Me.削除原材料使用メニューToolStripMenuItem.Name = "削除原材料使用メニューToolStripMenuItem"
        Me.削除原材料使用メニューToolStripMenuItem.Size = New System.Drawing.Size(424, 26)
        Me.削除原材料使用メニューToolStripMenuItem.Text = "削除原材料・自家製原材料・単品料理使用メニュー(&X)"
        '
        '初期化ToolStripMenuItem
        '
        Me.初期化ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.登録データをバックアップToolStripMenuItem, Me.バックアップデータに復元ToolStripMenuItem, Me.登録データのエクスポートToolStripMenuItem, Me.登録データインポートToolStripMenuItem, Me.メニューの計算値を出力ToolStripMenuItem, Me.すべての登録データを削除ToolStripMenuItem})
        Me.初期化ToolStripMenuItem.Name = "初期化ToolStripMenuItem"
        Me.初期化ToolStripMenuItem.Size = New System.Drawing.Size(77, 24)
        Me.初期化ToolStripMenuItem.Text = "データ(&D)"
        '
        '登録データをバックアップToolStripMenuItem
        '
        Me.登録データをバックアップToolStripMenuItem.Name = "登録データをバックアップToolStripMenuItem"
        Me.登録データをバックアップToolStripMenuItem.Size = New System.Drawing.Size(264, 26)
        Me.登録データをバックアップToolStripMenuItem.Text = "登録データをバックアップ(&B)"
        '
        'バックアップデータに復元ToolStripMenuItem
        '
        Me.バックアップデータに復元ToolStripMenuItem.Name = "バックアップデータに復元ToolStripMenuItem"
        Me.バックアップデータに復元ToolStripMenuItem.Size = New System.Drawing.Size(264, 26)
        Me.バックアップデータに復元ToolStripMenuItem.Text = "バックアップデータに復元(&F)"
        '
        '登録データのエクスポートToolStripMenuItem
        '
        Me.登録データのエクスポートToolStripMenuItem.Name = "登録データのエクスポートToolStripMenuItem"
        Me.登録データのエクスポートToolStripMenuItem.Size = New System.Drawing.Size(264, 26)
        Me.登録データのエクスポートToolStripMenuItem.Text = "登録データのエクスポート(&E)"
        '
        '登録データインポートToolStripMenuItem
        '
        Me.登録データインポートToolStripMenuItem.Name = "登録データインポートToolStripMenuItem"
        Me.登録データインポートToolStripMenuItem.Size = New System.Drawing.Size(264, 26)
        Me.登録データインポートToolStripMenuItem.Text = "登録データのインポート(&I)"
        '
        'メニューの計算値を出力ToolStripMenuItem
        '
        Me.メニューの計算値を出力ToolStripMenuItem.Name = "メニューの計算値を出力ToolStripMenuItem"
        Me.メニューの計算値を出力ToolStripMenuItem.Size = New System.Drawing.Size(264, 26)
        Me.メニューの計算値を出力ToolStripMenuItem.Text = "メニューの計算値を出力(&S)"
        '
        'すべての登録データを削除ToolStripMenuItem
        '
        Me.すべての登録データを削除ToolStripMenuItem.Name = "すべての登録データを削除ToolStripMenuItem"
        Me.すべての登録データを削除ToolStripMenuItem.Size = New System.Drawing.Size(264, 26)
        Me.すべての登録データを削除ToolStripMenuItem.Text = "すべての登録データを削除(&D)"
        '
        '基本設定ToolStripMenuItem
        '
        Me.基本設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.税抜き税込みToolStripMenuItem, Me.製造者情報ToolStripMenuItem})
        Me.基本設定ToolStripMenuItem.Name = "基本設定ToolStripMenuItem"
        Me.基本設定ToolStripMenuItem.Size = New System.Drawing.Size(102, 24)
        Me.基本設定ToolStripMenuItem.Text = "基本設定(&K)"
        '
        '税抜き税込みToolStripMenuItem
        '
        Me.税抜き税込みToolStripMenuItem.Name = "税抜き税込みToolStripMenuItem"
        Me.税抜き税込みToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.税抜き税込みToolStripMenuItem.Text = "税抜き・税込み設定(&Z)"
        '
        '製造者情報ToolStripMenuItem
        '
        Me.製造者情報ToolStripMenuItem.Name = "製造者情報ToolStripMenuItem"
        Me.製造者情報ToolStripMenuItem.Size = New System.Drawing.Size(233, 26)
        Me.製造者情報ToolStripMenuItem.Text = "製造者情報(&S)"
        '
        '原材料ページToolStripMenuItem
        '
        Me.原材料ページToolStripMenuItem.Checked = True
        Me.原材料ページToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.原材料ページToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.原材料データToolStripMenuItem})
        Me.原材料ページToolStripMenuItem.Name = "原材料ページToolStripMenuItem"
        Me.原材料ページToolStripMenuItem.Size = New System.Drawing.Size(116, 24)
        Me.原材料ページToolStripMenuItem.Text = "原材料ページ(&I)"
        '
        '原材料データToolStripMenuItem
        '
        Me.原材料データToolStripMenuItem.Checked = True
        Me.原材料データToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.原材料データToolStripMenuItem.Name = "原材料データToolStripMenuItem"
        Me.原材料データToolStripMenuItem.Size = New System.Drawing.Size(190, 26)
        Me.原材料データToolStripMenuItem.Text = "原材料データ(&G)"
        '
        '自家製原材料ページToolStripMenuItem
        '
        Me.自家製原材料ページToolStripMenuItem.Checked = True
        Me.自家製原材料ページToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.自家製原材料ページToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.自家製原材料データToolStripMenuItem, Me.原価の内訳ToolStripMenuItem, Me.栄養の内訳ToolStripMenuItem1})
        Me.自家製原材料ページToolStripMenuItem.Name = "自家製原材料ページToolStripMenuItem"
        Me.自家製原材料ページToolStripMenuItem.Size = New System.Drawing.Size(166, 24)
        Me.自家製原材料ページToolStripMenuItem.Text = "自家製原材料ページ(&B)"
        '
        '自家製原材料データToolStripMenuItem
        '
        Me.自家製原材料データToolStripMenuItem.Checked = True
        Me.自家製原材料データToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.自家製原材料データToolStripMenuItem.Name = "自家製原材料データToolStripMenuItem"
        Me.自家製原材料データToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.自家製原材料データToolStripMenuItem.Text = "自家製原材料データ(&J)"
        '
        '原価の内訳ToolStripMenuItem
        '
        Me.原価の内訳ToolStripMenuItem.Name = "原価の内訳ToolStripMenuItem"
        Me.原価の内訳ToolStripMenuItem.Size = New System.Drawing.Size(230, 26)
        Me.原価の内訳ToolStripMenuItem.Text = "原価の内訳(&G)"
        '
        '栄養の内訳ToolStripMenuItem1
        '
        Me.栄養の内訳ToolStripMenuItem1.Name = "栄養の内訳ToolStripMenuItem1"
        Me.栄養の内訳ToolStripMenuItem1.Size = New System.Drawing.Size(230, 26)
        Me.栄養の内訳ToolStripMenuItem1.Text = "栄養の内訳(&E)"
        '
        '単品料理ページToolStripMenuItem
        '
        Me.単品料理ページToolStripMenuItem.Checked = True
        Me.単品料理ページToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.単品料理ページToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.単品料理データToolStripMenuItem, Me.原価の内訳ToolStripMenuItem1, Me.栄養の内訳ToolStripMenuItem2})
        Me.単品料理ページToolStripMenuItem.Name = "単品料理ページToolStripMenuItem"
        Me.単品料理ページToolStripMenuItem.Size = New System.Drawing.Size(136, 24)
        Me.単品料理ページToolStripMenuItem.Text = "単品料理ページ(&C)"
        '
        '単品料理データToolStripMenuItem
        '
        Me.単品料理データToolStripMenuItem.Checked = True
        Me.単品料理データToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.単品料理データToolStripMenuItem.Name = "単品料理データToolStripMenuItem"
        Me.単品料理データToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.単品料理データToolStripMenuItem.Text = "単品料理データ(&T)"
        '
        '原価の内訳ToolStripMenuItem1
        '
        Me.原価の内訳ToolStripMenuItem1.Name = "原価の内訳ToolStripMenuItem1"
        Me.原価の内訳ToolStripMenuItem1.Size = New System.Drawing.Size(203, 26)
        Me.原価の内訳ToolStripMenuItem1.Text = "原価の内訳(&G)"
        '
        '栄養の内訳ToolStripMenuItem2
        '
        Me.栄養の内訳ToolStripMenuItem2.Name = "栄養の内訳ToolStripMenuItem2"
        Me.栄養の内訳ToolStripMenuItem2.Size = New System.Drawing.Size(203, 26)
        Me.栄養の内訳ToolStripMenuItem2.Text = "栄養の内訳(&E)"
        '
        'メニューページToolStripMenuItem
        '
        Me.メニューページToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.レシピ原価栄養ToolStripMenuItem, Me.レシピ原価栄養ToolStripMenuItem1, Me.栄養の内訳ToolStripMenuItem, Me.食品表示ラベルToolStripMenuItem})
        Me.メニューページToolStripMenuItem.Name = "メニューページToolStripMenuItem"
        Me.メニューページToolStripMenuItem.Size = New System.Drawing.Size(116, 24)
        Me.メニューページToolStripMenuItem.Text = "メニューページ(&L)"
        '
        'レシピ原価栄養ToolStripMenuItem
        '
        Me.レシピ原価栄養ToolStripMenuItem.Checked = True
        Me.レシピ原価栄養ToolStripMenuItem.CheckOnClick = True
        Me.レシピ原価栄養ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.レシピ原価栄養ToolStripMenuItem.Name = "レシピ原価栄養ToolStripMenuItem"
        Me.レシピ原価栄養ToolStripMenuItem.Size = New System.Drawing.Size(204, 26)
        Me.レシピ原価栄養ToolStripMenuItem.Text = "メニューデータ(&R)"
        '
        'レシピ原価栄養ToolStripMenuItem1
        '
        Me.レシピ原価栄養ToolStripMenuItem1.CheckOnClick = True
        Me.レシピ原価栄養ToolStripMenuItem1.Name = "レシピ原価栄養ToolStripMenuItem1"
        Me.レシピ原価栄養ToolStripMenuItem1.Size = New System.Drawing.Size(204, 26)
        Me.レシピ原価栄養ToolStripMenuItem1.Text = "原価の内訳(&G)"
        '
        '栄養の内訳ToolStripMenuItem
        '
        Me.栄養の内訳ToolStripMenuItem.Name = "栄養の内訳ToolStripMenuItem"
        Me.栄養の内訳ToolStripMenuItem.Size = New System.Drawing.Size(204, 26)
        Me.栄養の内訳ToolStripMenuItem.Text = "栄養の内訳(&E)"
        '
        '食品表示ラベルToolStripMenuItem
        '
        Me.食品表示ラベルToolStripMenuItem.CheckOnClick = True
        Me.食品表示ラベルToolStripMenuItem.Name = "食品表示ラベルToolStripMenuItem"
        Me.食品表示ラベルToolStripMenuItem.Size = New System.Drawing.Size(204, 26)
        Me.食品表示ラベルToolStripMenuItem.Text = "食品表示ラベル(&S)"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.オンラインヘルプToolStripMenuItem, Me.使用マニュアルMToolStripMenuItem, Me.ライセンス登録ToolStripMenuItem, Me.ライセンス購入ToolStripMenuItem, Me.バージョン情報ToolStripMenuItem, Me.バージョン更新ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(79, 24)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'オンラインヘルプToolStripMenuItem
        '
        Me.オンラインヘルプToolStripMenuItem.Name = "オンラインヘルプToolStripMenuItem"
        Me.オンラインヘルプToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.オンラインヘルプToolStripMenuItem.Text = "公式サイト(&O)"
        '
        '使用マニュアルMToolStripMenuItem
        '
        Me.使用マニュアルMToolStripMenuItem.Name = "使用マニュアルMToolStripMenuItem"
        Me.使用マニュアルMToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.使用マニュアルMToolStripMenuItem.Text = "使用マニュアル(&M)"
        '
        'ライセンス登録ToolStripMenuItem
        '
        Me.ライセンス登録ToolStripMenuItem.Name = "ライセンス登録ToolStripMenuItem"
        Me.ライセンス登録ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.ライセンス登録ToolStripMenuItem.Text = "ライセンスの登録(&L)"
        '
        'ライセンス購入ToolStripMenuItem
        '
        Me.ライセンス購入ToolStripMenuItem.Name = "ライセンス購入ToolStripMenuItem"
        Me.ライセンス購入ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.ライセンス購入ToolStripMenuItem.Text = "ライセンスの購入(&B)"
        '
        'バージョン情報ToolStripMenuItem
        '
        Me.バージョン情報ToolStripMenuItem.Name = "バージョン情報ToolStripMenuItem"
        Me.バージョン情報ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.バージョン情報ToolStripMenuItem.Text = "バージョン情報(&V)"
        '
        'バージョン更新ToolStripMenuItem
        '
        Me.バージョン更新ToolStripMenuItem.Name = "バージョン更新ToolStripMenuItem"
        Me.バージョン更新ToolStripMenuItem.Size = New System.Drawing.Size(282, 26)
        Me.バージョン更新ToolStripMenuItem.Text = "バージョンとエディションの確認(&K)"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer2.Size = New System.Drawing.Size(1682, 646)
        Me.SplitContainer2.SplitterDistance = 266
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 105
        Me.SplitContainer2.TabStop = False
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.ListBox1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainer3.Size = New System.Drawing.Size(266, 646)
        Me.SplitContainer3.SplitterDistance = 215
        Me.SplitContainer3.SplitterWidth = 5
        Me.SplitContainer3.TabIndex = 106
        Me.SplitContainer3.TabStop = False
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.ListBox7)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.ListBox2)
        Me.SplitContainer4.Size = New System.Drawing.Size(266, 426)
        Me.SplitContainer4.SplitterDistance = 139
        Me.SplitContainer4.TabIndex = 0
        '
        'ListBox7
        '
        Me.ListBox7.ContextMenuStrip = Me.ContextMenuStrip3
        Me.ListBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.HorizontalScrollbar = True
        Me.ListBox7.ItemHeight = 15
        Me.ListBox7.Location = New System.Drawing.Point(0, 0)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(266, 139)
        Me.ListBox7.TabIndex = 0
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.単品料理の修正削除ToolStripMenuItem1, Me.単品料理の削除ToolStripMenuItem, Me.印刷ToolStripMenuItem4, Me.単品料理の分野ToolStripMenuItem, Me.単品料理の検索ToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(240, 124)
        '
        '単品料理の修正削除ToolStripMenuItem1
        '
        Me.単品料理の修正削除ToolStripMenuItem1.Name = "単品料理の修正削除ToolStripMenuItem1"
        Me.単品料理の修正削除ToolStripMenuItem1.Size = New System.Drawing.Size(239, 24)
        Me.単品料理の修正削除ToolStripMenuItem1.Text = "単品料理の修正・削除(&D)"
        '
        '単品料理の削除ToolStripMenuItem
        '
        Me.単品料理の削除ToolStripMenuItem.Name = "単品料理の削除ToolStripMenuItem"
        Me.単品料理の削除ToolStripMenuItem.Size = New System.Drawing.Size(239, 24)
        Me.単品料理の削除ToolStripMenuItem.Text = "単品料理の削除(&S)"
        '
        '印刷ToolStripMenuItem4
        '
        Me.印刷ToolStripMenuItem4.Name = "印刷ToolStripMenuItem4"
        Me.印刷ToolStripMenuItem4.Size = New System.Drawing.Size(239, 24)
        Me.印刷ToolStripMenuItem4.Text = "印刷(&P)"
        '
        '単品料理の分野ToolStripMenuItem
        '
        Me.単品料理の分野ToolStripMenuItem.Name = "単品料理の分野ToolStripMenuItem"
        Me.単品料理の分野ToolStripMenuItem.Size = New System.Drawing.Size(239, 24)
        Me.単品料理の分野ToolStripMenuItem.Text = "単品料理の分野(&B)"
        '
        '単品料理の検索ToolStripMenuItem
        '
        Me.単品料理の検索ToolStripMenuItem.Name = "単品料理の検索ToolStripMenuItem"
        Me.単品料理の検索ToolStripMenuItem.Size = New System.Drawing.Size(239, 24)
        Me.単品料理の検索ToolStripMenuItem.Text = "単品料理の検索(&K)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 829)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(1682, 26)
        Me.StatusStrip1.TabIndex = 106
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(313, 20)
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.AutoSize = False
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.RightToLeftLayout = True
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(147, 18)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ToolStripProgressBar1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1682, 855)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.Text = "原価計算女王for飲食1.03"
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
