Partial Class Form3
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox15 = New System.Windows.Forms.ComboBox()
        Me.ComboBox14 = New System.Windows.Forms.ComboBox()
        Me.ComboBox13 = New System.Windows.Forms.ComboBox()
        Me.ComboBox12 = New System.Windows.Forms.ComboBox()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.HaigoKind15 = New System.Windows.Forms.TextBox()
        Me.HaigoKind14 = New System.Windows.Forms.TextBox()
        Me.HaigoKind13 = New System.Windows.Forms.TextBox()
        Me.HaigoKind12 = New System.Windows.Forms.TextBox()
        Me.HaigoKind11 = New System.Windows.Forms.TextBox()
        Me.HaigoKind10 = New System.Windows.Forms.TextBox()
        Me.HaigoKind9 = New System.Windows.Forms.TextBox()
        Me.HaigoKind8 = New System.Windows.Forms.TextBox()
        Me.HaigoKind7 = New System.Windows.Forms.TextBox()
        Me.HaigoKind6 = New System.Windows.Forms.TextBox()
        Me.HaigoKind5 = New System.Windows.Forms.TextBox()
        Me.HaigoKind4 = New System.Windows.Forms.TextBox()
        Me.HaigoKind3 = New System.Windows.Forms.TextBox()
        Me.HaigoKind2 = New System.Windows.Forms.TextBox()
        Me.HaigoKind1 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.HaigoKind20 = New System.Windows.Forms.TextBox()
        Me.HaigoKind19 = New System.Windows.Forms.TextBox()
        Me.HaigoKind18 = New System.Windows.Forms.TextBox()
        Me.HaigoKind17 = New System.Windows.Forms.TextBox()
        Me.HaigoKind16 = New System.Windows.Forms.TextBox()
        Me.TextBox19_5 = New System.Windows.Forms.TextBox()
        Me.TextBox19_4 = New System.Windows.Forms.TextBox()
        Me.TextBox19_3 = New System.Windows.Forms.TextBox()
        Me.TextBox19_2 = New System.Windows.Forms.TextBox()
        Me.TextBox19_1 = New System.Windows.Forms.TextBox()
        Me.ComboBox15_5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15_4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15_3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15_2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox15_1 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.TreeView3 = New System.Windows.Forms.TreeView()
        Me.TreeView4 = New System.Windows.Forms.TreeView()
        Me.TreeView5 = New System.Windows.Forms.TreeView()
        Me.TreeView6 = New System.Windows.Forms.TreeView()
        Me.TreeView7 = New System.Windows.Forms.TreeView()
        Me.TreeView8 = New System.Windows.Forms.TreeView()
        Me.TreeView9 = New System.Windows.Forms.TreeView()
        Me.TreeView10 = New System.Windows.Forms.TreeView()
        Me.TreeView11 = New System.Windows.Forms.TreeView()
        Me.TreeView12 = New System.Windows.Forms.TreeView()
        Me.TreeView13 = New System.Windows.Forms.TreeView()
        Me.TreeView14 = New System.Windows.Forms.TreeView()
        Me.TreeView15 = New System.Windows.Forms.TreeView()
        Me.TreeView16 = New System.Windows.Forms.TreeView()
        Me.TreeView17 = New System.Windows.Forms.TreeView()
        Me.TreeView18 = New System.Windows.Forms.TreeView()
        Me.TreeView19 = New System.Windows.Forms.TreeView()
        Me.TreeView20 = New System.Windows.Forms.TreeView()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ComboBox29 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox50 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox16 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextBox57 = New System.Windows.Forms.TextBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextBox59 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.ListBox8 = New System.Windows.Forms.ListBox()
        Me.ListBox9 = New System.Windows.Forms.ListBox()
        Me.ListBox10 = New System.Windows.Forms.ListBox()
        Me.ListBox11 = New System.Windows.Forms.ListBox()
        Me.ListBox12 = New System.Windows.Forms.ListBox()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(467, 593)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 15)
        Me.Label7.TabIndex = 99
        Me.Label7.Text = "画像"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(3, 689)
        Me.TextBox24.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(80, 22)
        Me.TextBox24.TabIndex = 98
        Me.TextBox24.TabStop = False
        Me.TextBox24.Visible = False
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(3, 662)
        Me.TextBox23.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(80, 22)
        Me.TextBox23.TabIndex = 97
        Me.TextBox23.TabStop = False
        Me.TextBox23.Visible = False
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(3, 635)
        Me.TextBox22.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(80, 22)
        Me.TextBox22.TabIndex = 96
        Me.TextBox22.TabStop = False
        Me.TextBox22.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(519, 598)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(119, 112)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 95
        Me.PictureBox1.TabStop = False
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(669, 604)
        Me.TextBox21.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(137, 22)
        Me.TextBox21.TabIndex = 94
        Me.TextBox21.TabStop = False
        Me.TextBox21.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(669, 644)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(163, 29)
        Me.Button2.TabIndex = 112
        Me.Button2.Text = "画像ファイルの選択(&G)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(323, 527)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox19.MaxLength = 11
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(44, 22)
        Me.TextBox19.TabIndex = 78
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(323, 495)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox18.MaxLength = 11
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(44, 22)
        Me.TextBox18.TabIndex = 73
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(878, 757)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(127, 29)
        Me.Button1.TabIndex = 121
        Me.Button1.Text = "登録(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(323, 271)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox11.MaxLength = 11
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(44, 22)
        Me.TextBox11.TabIndex = 37
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(323, 239)
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox10.MaxLength = 11
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(44, 22)
        Me.TextBox10.TabIndex = 32
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(323, 207)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox9.MaxLength = 11
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(44, 22)
        Me.TextBox9.TabIndex = 27
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(323, 175)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox8.MaxLength = 11
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(44, 22)
        Me.TextBox8.TabIndex = 22
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(323, 143)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox7.MaxLength = 11
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(44, 22)
        Me.TextBox7.TabIndex = 17
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(323, 111)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox6.MaxLength = 11
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(44, 22)
        Me.TextBox6.TabIndex = 12
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(323, 303)
        Me.TextBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox12.MaxLength = 11
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(44, 22)
        Me.TextBox12.TabIndex = 42
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(323, 463)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox17.MaxLength = 11
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(44, 22)
        Me.TextBox17.TabIndex = 68
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(323, 431)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox16.MaxLength = 11
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(44, 22)
        Me.TextBox16.TabIndex = 63
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(323, 399)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox15.MaxLength = 11
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(44, 22)
        Me.TextBox15.TabIndex = 58
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "すべてのファイル|*|jpg|*.jpg|gif|*.gif|bmp|*.bmp"
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.Title = "画像ファイルの選択"
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(323, 367)
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox14.MaxLength = 11
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(44, 22)
        Me.TextBox14.TabIndex = 52
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(323, 335)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox13.MaxLength = 11
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(44, 22)
        Me.TextBox13.TabIndex = 47
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(323, 79)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox5.MaxLength = 11
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(44, 22)
        Me.TextBox5.TabIndex = 7
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(519, 182)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(345, 88)
        Me.TextBox4.TabIndex = 105
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(519, 75)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(345, 88)
        Me.TextBox3.TabIndex = 104
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(78, 59)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 15)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "材料"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(471, 185)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 15)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "工程"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(456, 75)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "説明文"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(263, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 15)
        Me.Label2.TabIndex = 69
        Me.Label2.Text = "メニューメイ"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(266, 30)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(231, 22)
        Me.TextBox2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "メニュー名"
        '
        'ComboBox15
        '
        Me.ComboBox15.DropDownHeight = 400
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.DropDownWidth = 200
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.IntegralHeight = False
        Me.ComboBox15.Location = New System.Drawing.Point(77, 527)
        Me.ComboBox15.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox15.Name = "ComboBox15"
        Me.ComboBox15.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox15.TabIndex = 75
        '
        'ComboBox14
        '
        Me.ComboBox14.DropDownHeight = 400
        Me.ComboBox14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox14.DropDownWidth = 200
        Me.ComboBox14.FormattingEnabled = True
        Me.ComboBox14.IntegralHeight = False
        Me.ComboBox14.Location = New System.Drawing.Point(77, 495)
        Me.ComboBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox14.Name = "ComboBox14"
        Me.ComboBox14.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox14.TabIndex = 70
        '
        'ComboBox13
        '
        Me.ComboBox13.DropDownHeight = 400
        Me.ComboBox13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox13.DropDownWidth = 200
        Me.ComboBox13.FormattingEnabled = True
        Me.ComboBox13.IntegralHeight = False
        Me.ComboBox13.Location = New System.Drawing.Point(77, 463)
        Me.ComboBox13.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox13.Name = "ComboBox13"
        Me.ComboBox13.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox13.TabIndex = 65
        '
        'ComboBox12
        '
        Me.ComboBox12.DropDownHeight = 400
        Me.ComboBox12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox12.DropDownWidth = 200
        Me.ComboBox12.FormattingEnabled = True
        Me.ComboBox12.IntegralHeight = False
        Me.ComboBox12.Location = New System.Drawing.Point(77, 431)
        Me.ComboBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox12.Name = "ComboBox12"
        Me.ComboBox12.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox12.TabIndex = 60
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownHeight = 400
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.DropDownWidth = 200
        Me.ComboBox11.FormattingEnabled = True
        Me.ComboBox11.IntegralHeight = False
        Me.ComboBox11.Location = New System.Drawing.Point(77, 399)
        Me.ComboBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox11.TabIndex = 54
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownHeight = 400
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.DropDownWidth = 200
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.IntegralHeight = False
        Me.ComboBox10.Location = New System.Drawing.Point(77, 367)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox10.TabIndex = 49
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownHeight = 400
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.DropDownWidth = 200
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.IntegralHeight = False
        Me.ComboBox9.Location = New System.Drawing.Point(77, 335)
        Me.ComboBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox9.TabIndex = 44
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownHeight = 400
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.DropDownWidth = 200
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.IntegralHeight = False
        Me.ComboBox8.Location = New System.Drawing.Point(77, 303)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox8.TabIndex = 39
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownHeight = 400
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.DropDownWidth = 200
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.IntegralHeight = False
        Me.ComboBox7.Location = New System.Drawing.Point(77, 271)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox7.TabIndex = 34
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownHeight = 400
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.DropDownWidth = 200
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.IntegralHeight = False
        Me.ComboBox6.Location = New System.Drawing.Point(77, 239)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox6.TabIndex = 29
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownHeight = 400
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.DropDownWidth = 200
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.IntegralHeight = False
        Me.ComboBox5.Location = New System.Drawing.Point(77, 207)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox5.TabIndex = 24
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownHeight = 400
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.DropDownWidth = 200
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.IntegralHeight = False
        Me.ComboBox4.Location = New System.Drawing.Point(77, 175)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox4.TabIndex = 19
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownHeight = 400
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.DropDownWidth = 200
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.IntegralHeight = False
        Me.ComboBox3.Location = New System.Drawing.Point(77, 143)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox3.TabIndex = 14
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownHeight = 400
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.DropDownWidth = 200
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.Location = New System.Drawing.Point(77, 111)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox2.TabIndex = 9
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownHeight = 400
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 200
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.Location = New System.Drawing.Point(77, 79)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox1.TabIndex = 4
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(16, 30)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(231, 22)
        Me.TextBox1.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(1161, 757)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 4, 15, 15)
        Me.Button3.Name = "Button3"
        Me.Button3.Padding = New System.Windows.Forms.Padding(0, 0, 5, 5)
        Me.Button3.Size = New System.Drawing.Size(127, 29)
        Me.Button3.TabIndex = 123
        Me.Button3.Text = "閉じる(&C)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(522, 500)
        Me.TextBox25.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(81, 22)
        Me.TextBox25.TabIndex = 108
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(386, 503)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 15)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "販売価格"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(669, 681)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(163, 29)
        Me.Button4.TabIndex = 113
        Me.Button4.Text = "画像ファイルの削除(&N)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'HaigoKind15
        '
        Me.HaigoKind15.Location = New System.Drawing.Point(17, 527)
        Me.HaigoKind15.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind15.Name = "HaigoKind15"
        Me.HaigoKind15.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind15.TabIndex = 74
        '
        'HaigoKind14
        '
        Me.HaigoKind14.Location = New System.Drawing.Point(17, 495)
        Me.HaigoKind14.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind14.Name = "HaigoKind14"
        Me.HaigoKind14.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind14.TabIndex = 69
        '
        'HaigoKind13
        '
        Me.HaigoKind13.Location = New System.Drawing.Point(17, 463)
        Me.HaigoKind13.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind13.Name = "HaigoKind13"
        Me.HaigoKind13.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind13.TabIndex = 64
        '
        'HaigoKind12
        '
        Me.HaigoKind12.Location = New System.Drawing.Point(17, 431)
        Me.HaigoKind12.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind12.Name = "HaigoKind12"
        Me.HaigoKind12.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind12.TabIndex = 59
        '
        'HaigoKind11
        '
        Me.HaigoKind11.Location = New System.Drawing.Point(17, 399)
        Me.HaigoKind11.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind11.Name = "HaigoKind11"
        Me.HaigoKind11.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind11.TabIndex = 53
        '
        'HaigoKind10
        '
        Me.HaigoKind10.Location = New System.Drawing.Point(17, 367)
        Me.HaigoKind10.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind10.Name = "HaigoKind10"
        Me.HaigoKind10.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind10.TabIndex = 48
        '
        'HaigoKind9
        '
        Me.HaigoKind9.Location = New System.Drawing.Point(17, 335)
        Me.HaigoKind9.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind9.Name = "HaigoKind9"
        Me.HaigoKind9.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind9.TabIndex = 43
        '
        'HaigoKind8
        '
        Me.HaigoKind8.Location = New System.Drawing.Point(17, 303)
        Me.HaigoKind8.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind8.Name = "HaigoKind8"
        Me.HaigoKind8.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind8.TabIndex = 38
        '
        'HaigoKind7
        '
        Me.HaigoKind7.Location = New System.Drawing.Point(17, 271)
        Me.HaigoKind7.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind7.Name = "HaigoKind7"
        Me.HaigoKind7.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind7.TabIndex = 33
        '
        'HaigoKind6
        '
        Me.HaigoKind6.Location = New System.Drawing.Point(17, 239)
        Me.HaigoKind6.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind6.Name = "HaigoKind6"
        Me.HaigoKind6.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind6.TabIndex = 28
        '
        'HaigoKind5
        '
        Me.HaigoKind5.Location = New System.Drawing.Point(17, 207)
        Me.HaigoKind5.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind5.Name = "HaigoKind5"
        Me.HaigoKind5.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind5.TabIndex = 23
        '
        'HaigoKind4
        '
        Me.HaigoKind4.Location = New System.Drawing.Point(17, 175)
        Me.HaigoKind4.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind4.Name = "HaigoKind4"
        Me.HaigoKind4.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind4.TabIndex = 18
        '
        'HaigoKind3
        '
        Me.HaigoKind3.Location = New System.Drawing.Point(17, 143)
        Me.HaigoKind3.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind3.Name = "HaigoKind3"
        Me.HaigoKind3.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind3.TabIndex = 13
        '
        'HaigoKind2
        '
        Me.HaigoKind2.Location = New System.Drawing.Point(17, 111)
        Me.HaigoKind2.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind2.Name = "HaigoKind2"
        Me.HaigoKind2.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind2.TabIndex = 8
        '
        'HaigoKind1
        '
        Me.HaigoKind1.Location = New System.Drawing.Point(17, 79)
        Me.HaigoKind1.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind1.Name = "HaigoKind1"
        Me.HaigoKind1.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind1.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 59)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(67, 15)
        Me.Label23.TabIndex = 214
        Me.Label23.Text = "材料種別"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(1020, 757)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(127, 29)
        Me.Button5.TabIndex = 122
        Me.Button5.Text = "リセット(&R)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(3, 405)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(89, 64)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 216
        Me.ListBox1.TabStop = False
        Me.ListBox1.Visible = False
        '
        'HaigoKind20
        '
        Me.HaigoKind20.Location = New System.Drawing.Point(17, 687)
        Me.HaigoKind20.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind20.Name = "HaigoKind20"
        Me.HaigoKind20.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind20.TabIndex = 99
        '
        'HaigoKind19
        '
        Me.HaigoKind19.Location = New System.Drawing.Point(17, 655)
        Me.HaigoKind19.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind19.Name = "HaigoKind19"
        Me.HaigoKind19.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind19.TabIndex = 94
        '
        'HaigoKind18
        '
        Me.HaigoKind18.Location = New System.Drawing.Point(17, 623)
        Me.HaigoKind18.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind18.Name = "HaigoKind18"
        Me.HaigoKind18.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind18.TabIndex = 89
        '
        'HaigoKind17
        '
        Me.HaigoKind17.Location = New System.Drawing.Point(17, 591)
        Me.HaigoKind17.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind17.Name = "HaigoKind17"
        Me.HaigoKind17.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind17.TabIndex = 84
        '
        'HaigoKind16
        '
        Me.HaigoKind16.Location = New System.Drawing.Point(17, 559)
        Me.HaigoKind16.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind16.Name = "HaigoKind16"
        Me.HaigoKind16.Size = New System.Drawing.Size(55, 22)
        Me.HaigoKind16.TabIndex = 79
        '
        'TextBox19_5
        '
        Me.TextBox19_5.Location = New System.Drawing.Point(323, 687)
        Me.TextBox19_5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox19_5.MaxLength = 11
        Me.TextBox19_5.Name = "TextBox19_5"
        Me.TextBox19_5.Size = New System.Drawing.Size(44, 22)
        Me.TextBox19_5.TabIndex = 103
        '
        'TextBox19_4
        '
        Me.TextBox19_4.Location = New System.Drawing.Point(323, 655)
        Me.TextBox19_4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox19_4.MaxLength = 11
        Me.TextBox19_4.Name = "TextBox19_4"
        Me.TextBox19_4.Size = New System.Drawing.Size(44, 22)
        Me.TextBox19_4.TabIndex = 98
        '
        'TextBox19_3
        '
        Me.TextBox19_3.Location = New System.Drawing.Point(323, 623)
        Me.TextBox19_3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox19_3.MaxLength = 11
        Me.TextBox19_3.Name = "TextBox19_3"
        Me.TextBox19_3.Size = New System.Drawing.Size(44, 22)
        Me.TextBox19_3.TabIndex = 93
        '
        'TextBox19_2
        '
        Me.TextBox19_2.Location = New System.Drawing.Point(323, 591)
        Me.TextBox19_2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox19_2.MaxLength = 11
        Me.TextBox19_2.Name = "TextBox19_2"
        Me.TextBox19_2.Size = New System.Drawing.Size(44, 22)
        Me.TextBox19_2.TabIndex = 88
        '
        'TextBox19_1
        '
        Me.TextBox19_1.Location = New System.Drawing.Point(323, 559)
        Me.TextBox19_1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox19_1.MaxLength = 11
        Me.TextBox19_1.Name = "TextBox19_1"
        Me.TextBox19_1.Size = New System.Drawing.Size(44, 22)
        Me.TextBox19_1.TabIndex = 83
        '
        'ComboBox15_5
        '
        Me.ComboBox15_5.DropDownHeight = 400
        Me.ComboBox15_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_5.DropDownWidth = 200
        Me.ComboBox15_5.FormattingEnabled = True
        Me.ComboBox15_5.IntegralHeight = False
        Me.ComboBox15_5.Location = New System.Drawing.Point(77, 687)
        Me.ComboBox15_5.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox15_5.Name = "ComboBox15_5"
        Me.ComboBox15_5.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox15_5.TabIndex = 100
        '
        'ComboBox15_4
        '
        Me.ComboBox15_4.DropDownHeight = 400
        Me.ComboBox15_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_4.DropDownWidth = 200
        Me.ComboBox15_4.FormattingEnabled = True
        Me.ComboBox15_4.IntegralHeight = False
        Me.ComboBox15_4.Location = New System.Drawing.Point(77, 655)
        Me.ComboBox15_4.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox15_4.Name = "ComboBox15_4"
        Me.ComboBox15_4.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox15_4.TabIndex = 95
        '
        'ComboBox15_3
        '
        Me.ComboBox15_3.DropDownHeight = 400
        Me.ComboBox15_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_3.DropDownWidth = 200
        Me.ComboBox15_3.FormattingEnabled = True
        Me.ComboBox15_3.IntegralHeight = False
        Me.ComboBox15_3.Location = New System.Drawing.Point(77, 623)
        Me.ComboBox15_3.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox15_3.Name = "ComboBox15_3"
        Me.ComboBox15_3.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox15_3.TabIndex = 90
        '
        'ComboBox15_2
        '
        Me.ComboBox15_2.DropDownHeight = 400
        Me.ComboBox15_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_2.DropDownWidth = 200
        Me.ComboBox15_2.FormattingEnabled = True
        Me.ComboBox15_2.IntegralHeight = False
        Me.ComboBox15_2.Location = New System.Drawing.Point(77, 591)
        Me.ComboBox15_2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox15_2.Name = "ComboBox15_2"
        Me.ComboBox15_2.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox15_2.TabIndex = 85
        '
        'ComboBox15_1
        '
        Me.ComboBox15_1.DropDownHeight = 400
        Me.ComboBox15_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15_1.DropDownWidth = 200
        Me.ComboBox15_1.FormattingEnabled = True
        Me.ComboBox15_1.IntegralHeight = False
        Me.ComboBox15_1.Location = New System.Drawing.Point(77, 559)
        Me.ComboBox15_1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox15_1.Name = "ComboBox15_1"
        Me.ComboBox15_1.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox15_1.TabIndex = 80
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(608, 503)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(22, 15)
        Me.Label29.TabIndex = 253
        Me.Label29.Text = "円"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(343, 57)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(35, 19)
        Me.RadioButton2.TabIndex = 1255
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "g"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(294, 78)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(24, 25)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "T"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(294, 110)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(24, 25)
        Me.Button7.TabIndex = 11
        Me.Button7.Text = "T"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(294, 142)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(24, 25)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "T"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(294, 174)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(24, 25)
        Me.Button9.TabIndex = 21
        Me.Button9.Text = "T"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(294, 206)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(24, 25)
        Me.Button10.TabIndex = 26
        Me.Button10.Text = "T"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(294, 238)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(24, 25)
        Me.Button11.TabIndex = 31
        Me.Button11.Text = "T"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(294, 270)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(24, 25)
        Me.Button12.TabIndex = 36
        Me.Button12.Text = "T"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(294, 302)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(24, 25)
        Me.Button13.TabIndex = 41
        Me.Button13.Text = "T"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(294, 334)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(24, 25)
        Me.Button14.TabIndex = 46
        Me.Button14.Text = "T"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(294, 366)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(24, 25)
        Me.Button15.TabIndex = 51
        Me.Button15.Text = "T"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(294, 398)
        Me.Button16.Margin = New System.Windows.Forms.Padding(4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(24, 25)
        Me.Button16.TabIndex = 56
        Me.Button16.Text = "T"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(294, 430)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(24, 25)
        Me.Button17.TabIndex = 62
        Me.Button17.Text = "T"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(294, 462)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(24, 25)
        Me.Button18.TabIndex = 67
        Me.Button18.Text = "T"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(294, 494)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(24, 25)
        Me.Button19.TabIndex = 72
        Me.Button19.Text = "T"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(294, 526)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(24, 25)
        Me.Button20.TabIndex = 77
        Me.Button20.Text = "T"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(294, 558)
        Me.Button21.Margin = New System.Windows.Forms.Padding(4)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(24, 25)
        Me.Button21.TabIndex = 82
        Me.Button21.Text = "T"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(294, 590)
        Me.Button22.Margin = New System.Windows.Forms.Padding(4)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(24, 25)
        Me.Button22.TabIndex = 87
        Me.Button22.Text = "T"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(294, 622)
        Me.Button23.Margin = New System.Windows.Forms.Padding(4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(24, 25)
        Me.Button23.TabIndex = 92
        Me.Button23.Text = "T"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(294, 654)
        Me.Button24.Margin = New System.Windows.Forms.Padding(4)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(24, 25)
        Me.Button24.TabIndex = 97
        Me.Button24.Text = "T"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(294, 686)
        Me.Button25.Margin = New System.Windows.Forms.Padding(4)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(24, 25)
        Me.Button25.TabIndex = 102
        Me.Button25.Text = "T"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(43, 92)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(217, 312)
        Me.TreeView1.TabIndex = 1288
        Me.TreeView1.Visible = False
        '
        'TreeView2
        '
        Me.TreeView2.Location = New System.Drawing.Point(43, 111)
        Me.TreeView2.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.Size = New System.Drawing.Size(217, 312)
        Me.TreeView2.TabIndex = 1289
        Me.TreeView2.Visible = False
        '
        'TreeView3
        '
        Me.TreeView3.Location = New System.Drawing.Point(69, 142)
        Me.TreeView3.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView3.Name = "TreeView3"
        Me.TreeView3.Size = New System.Drawing.Size(217, 312)
        Me.TreeView3.TabIndex = 1290
        Me.TreeView3.Visible = False
        '
        'TreeView4
        '
        Me.TreeView4.Location = New System.Drawing.Point(69, 175)
        Me.TreeView4.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView4.Name = "TreeView4"
        Me.TreeView4.Size = New System.Drawing.Size(217, 312)
        Me.TreeView4.TabIndex = 1291
        Me.TreeView4.Visible = False
        '
        'TreeView5
        '
        Me.TreeView5.Location = New System.Drawing.Point(69, 207)
        Me.TreeView5.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView5.Name = "TreeView5"
        Me.TreeView5.Size = New System.Drawing.Size(217, 312)
        Me.TreeView5.TabIndex = 1292
        Me.TreeView5.Visible = False
        '
        'TreeView6
        '
        Me.TreeView6.Location = New System.Drawing.Point(69, 239)
        Me.TreeView6.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView6.Name = "TreeView6"
        Me.TreeView6.Size = New System.Drawing.Size(217, 312)
        Me.TreeView6.TabIndex = 1293
        Me.TreeView6.Visible = False
        '
        'TreeView7
        '
        Me.TreeView7.Location = New System.Drawing.Point(69, 271)
        Me.TreeView7.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView7.Name = "TreeView7"
        Me.TreeView7.Size = New System.Drawing.Size(217, 312)
        Me.TreeView7.TabIndex = 1294
        Me.TreeView7.Visible = False
        '
        'TreeView8
        '
        Me.TreeView8.Location = New System.Drawing.Point(69, 303)
        Me.TreeView8.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView8.Name = "TreeView8"
        Me.TreeView8.Size = New System.Drawing.Size(217, 312)
        Me.TreeView8.TabIndex = 1295
        Me.TreeView8.Visible = False
        '
        'TreeView9
        '
        Me.TreeView9.Location = New System.Drawing.Point(69, 334)
        Me.TreeView9.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView9.Name = "TreeView9"
        Me.TreeView9.Size = New System.Drawing.Size(217, 312)
        Me.TreeView9.TabIndex = 1296
        Me.TreeView9.Visible = False
        '
        'TreeView10
        '
        Me.TreeView10.Location = New System.Drawing.Point(69, 367)
        Me.TreeView10.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView10.Name = "TreeView10"
        Me.TreeView10.Size = New System.Drawing.Size(217, 312)
        Me.TreeView10.TabIndex = 1297
        Me.TreeView10.Visible = False
        '
        'TreeView11
        '
        Me.TreeView11.Location = New System.Drawing.Point(667, 84)
        Me.TreeView11.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView11.Name = "TreeView11"
        Me.TreeView11.Size = New System.Drawing.Size(217, 312)
        Me.TreeView11.TabIndex = 1298
        Me.TreeView11.Visible = False
        '
        'TreeView12
        '
        Me.TreeView12.Location = New System.Drawing.Point(667, 116)
        Me.TreeView12.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView12.Name = "TreeView12"
        Me.TreeView12.Size = New System.Drawing.Size(217, 312)
        Me.TreeView12.TabIndex = 1299
        Me.TreeView12.Visible = False
        '
        'TreeView13
        '
        Me.TreeView13.Location = New System.Drawing.Point(667, 149)
        Me.TreeView13.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView13.Name = "TreeView13"
        Me.TreeView13.Size = New System.Drawing.Size(217, 312)
        Me.TreeView13.TabIndex = 1300
        Me.TreeView13.Visible = False
        '
        'TreeView14
        '
        Me.TreeView14.Location = New System.Drawing.Point(667, 180)
        Me.TreeView14.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView14.Name = "TreeView14"
        Me.TreeView14.Size = New System.Drawing.Size(217, 312)
        Me.TreeView14.TabIndex = 1301
        Me.TreeView14.Visible = False
        '
        'TreeView15
        '
        Me.TreeView15.Location = New System.Drawing.Point(624, 84)
        Me.TreeView15.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView15.Name = "TreeView15"
        Me.TreeView15.Size = New System.Drawing.Size(217, 312)
        Me.TreeView15.TabIndex = 1302
        Me.TreeView15.Visible = False
        '
        'TreeView16
        '
        Me.TreeView16.Location = New System.Drawing.Point(624, 115)
        Me.TreeView16.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView16.Name = "TreeView16"
        Me.TreeView16.Size = New System.Drawing.Size(217, 312)
        Me.TreeView16.TabIndex = 1303
        Me.TreeView16.Visible = False
        '
        'TreeView17
        '
        Me.TreeView17.Location = New System.Drawing.Point(624, 147)
        Me.TreeView17.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView17.Name = "TreeView17"
        Me.TreeView17.Size = New System.Drawing.Size(217, 312)
        Me.TreeView17.TabIndex = 1304
        Me.TreeView17.Visible = False
        '
        'TreeView18
        '
        Me.TreeView18.Location = New System.Drawing.Point(624, 179)
        Me.TreeView18.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView18.Name = "TreeView18"
        Me.TreeView18.Size = New System.Drawing.Size(217, 312)
        Me.TreeView18.TabIndex = 1305
        Me.TreeView18.Visible = False
        '
        'TreeView19
        '
        Me.TreeView19.Location = New System.Drawing.Point(624, 210)
        Me.TreeView19.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView19.Name = "TreeView19"
        Me.TreeView19.Size = New System.Drawing.Size(217, 312)
        Me.TreeView19.TabIndex = 1306
        Me.TreeView19.Visible = False
        '
        'TreeView20
        '
        Me.TreeView20.Location = New System.Drawing.Point(669, 210)
        Me.TreeView20.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView20.Name = "TreeView20"
        Me.TreeView20.Size = New System.Drawing.Size(217, 312)
        Me.TreeView20.TabIndex = 1307
        Me.TreeView20.Visible = False
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(265, 78)
        Me.Button38.Margin = New System.Windows.Forms.Padding(4)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(24, 25)
        Me.Button38.TabIndex = 5
        Me.Button38.Text = "S"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(265, 110)
        Me.Button39.Margin = New System.Windows.Forms.Padding(4)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(24, 25)
        Me.Button39.TabIndex = 10
        Me.Button39.Text = "S"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(265, 142)
        Me.Button40.Margin = New System.Windows.Forms.Padding(4)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(24, 25)
        Me.Button40.TabIndex = 15
        Me.Button40.Text = "S"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(265, 174)
        Me.Button41.Margin = New System.Windows.Forms.Padding(4)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(24, 25)
        Me.Button41.TabIndex = 20
        Me.Button41.Text = "S"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(265, 206)
        Me.Button42.Margin = New System.Windows.Forms.Padding(4)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(24, 25)
        Me.Button42.TabIndex = 25
        Me.Button42.Text = "S"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(265, 238)
        Me.Button43.Margin = New System.Windows.Forms.Padding(4)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(24, 25)
        Me.Button43.TabIndex = 30
        Me.Button43.Text = "S"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(265, 270)
        Me.Button44.Margin = New System.Windows.Forms.Padding(4)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(24, 25)
        Me.Button44.TabIndex = 35
        Me.Button44.Text = "S"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(265, 302)
        Me.Button45.Margin = New System.Windows.Forms.Padding(4)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(24, 25)
        Me.Button45.TabIndex = 40
        Me.Button45.Text = "S"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(265, 334)
        Me.Button46.Margin = New System.Windows.Forms.Padding(4)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(24, 25)
        Me.Button46.TabIndex = 45
        Me.Button46.Text = "S"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(265, 366)
        Me.Button47.Margin = New System.Windows.Forms.Padding(4)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(24, 25)
        Me.Button47.TabIndex = 50
        Me.Button47.Text = "S"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(265, 398)
        Me.Button48.Margin = New System.Windows.Forms.Padding(4)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(24, 25)
        Me.Button48.TabIndex = 55
        Me.Button48.Text = "S"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(265, 430)
        Me.Button49.Margin = New System.Windows.Forms.Padding(4)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(24, 25)
        Me.Button49.TabIndex = 61
        Me.Button49.Text = "S"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.Location = New System.Drawing.Point(265, 462)
        Me.Button50.Margin = New System.Windows.Forms.Padding(4)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(24, 25)
        Me.Button50.TabIndex = 66
        Me.Button50.Text = "S"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(265, 494)
        Me.Button51.Margin = New System.Windows.Forms.Padding(4)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(24, 25)
        Me.Button51.TabIndex = 71
        Me.Button51.Text = "S"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(265, 526)
        Me.Button52.Margin = New System.Windows.Forms.Padding(4)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(24, 25)
        Me.Button52.TabIndex = 76
        Me.Button52.Text = "S"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(265, 558)
        Me.Button53.Margin = New System.Windows.Forms.Padding(4)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(24, 25)
        Me.Button53.TabIndex = 81
        Me.Button53.Text = "S"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button54
        '
        Me.Button54.Location = New System.Drawing.Point(265, 590)
        Me.Button54.Margin = New System.Windows.Forms.Padding(4)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(24, 25)
        Me.Button54.TabIndex = 86
        Me.Button54.Text = "S"
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Button55
        '
        Me.Button55.Location = New System.Drawing.Point(265, 622)
        Me.Button55.Margin = New System.Windows.Forms.Padding(4)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(24, 25)
        Me.Button55.TabIndex = 91
        Me.Button55.Text = "S"
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Button56
        '
        Me.Button56.Location = New System.Drawing.Point(265, 654)
        Me.Button56.Margin = New System.Windows.Forms.Padding(4)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(24, 25)
        Me.Button56.TabIndex = 96
        Me.Button56.Text = "S"
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Button57
        '
        Me.Button57.Location = New System.Drawing.Point(265, 686)
        Me.Button57.Margin = New System.Windows.Forms.Padding(4)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(24, 25)
        Me.Button57.TabIndex = 101
        Me.Button57.Text = "S"
        Me.Button57.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 15
        Me.ListBox2.Location = New System.Drawing.Point(3, 481)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(89, 64)
        Me.ListBox2.TabIndex = 1354
        Me.ListBox2.TabStop = False
        Me.ListBox2.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 15
        Me.ListBox3.Location = New System.Drawing.Point(3, 553)
        Me.ListBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(88, 64)
        Me.ListBox3.TabIndex = 1355
        Me.ListBox3.TabStop = False
        Me.ListBox3.Visible = False
        '
        'ComboBox29
        '
        Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox29.FormattingEnabled = True
        Me.ComboBox29.Location = New System.Drawing.Point(687, 30)
        Me.ComboBox29.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox29.Name = "ComboBox29"
        Me.ComboBox29.Size = New System.Drawing.Size(177, 23)
        Me.ComboBox29.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(684, 11)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 15)
        Me.Label22.TabIndex = 1357
        Me.Label22.Text = "分類"
        '
        'TextBox50
        '
        Me.TextBox50.Location = New System.Drawing.Point(519, 289)
        Me.TextBox50.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox50.Multiline = True
        Me.TextBox50.Name = "TextBox50"
        Me.TextBox50.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox50.Size = New System.Drawing.Size(345, 88)
        Me.TextBox50.TabIndex = 106
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(429, 292)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(79, 15)
        Me.Label30.TabIndex = 1359
        Me.Label30.Text = "製法の要点"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(476, 400)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 15)
        Me.Label31.TabIndex = 1361
        Me.Label31.Text = "備考"
        '
        'TextBox51
        '
        Me.TextBox51.Location = New System.Drawing.Point(521, 396)
        Me.TextBox51.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox51.Multiline = True
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox51.Size = New System.Drawing.Size(345, 88)
        Me.TextBox51.TabIndex = 107
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(517, 30)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(110, 22)
        Me.TextBox26.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(633, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 15)
        Me.Label9.TabIndex = 1363
        Me.Label9.Text = "食分"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(514, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 15)
        Me.Label10.TabIndex = 1364
        Me.Label10.Text = "食数"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(605, 536)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 15)
        Me.Label17.TabIndex = 1659
        Me.Label17.Text = "%"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(417, 536)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 15)
        Me.Label18.TabIndex = 1658
        Me.Label18.Text = "仕上り重量比"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(522, 533)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(78, 22)
        Me.TextBox20.TabIndex = 111
        Me.TextBox20.Text = "100"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(642, 503)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 15)
        Me.Label6.TabIndex = 109
        Me.Label6.Text = "税率"
        '
        'ComboBox16
        '
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.Items.AddRange(New Object() {"", "8%", "10%"})
        Me.ComboBox16.Location = New System.Drawing.Point(681, 500)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(71, 23)
        Me.ComboBox16.TabIndex = 110
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(453, 503)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 15)
        Me.Label11.TabIndex = 1664
        Me.Label11.Text = "(税抜)"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(902, 29)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(206, 15)
        Me.Label42.TabIndex = 1692
        Me.Label42.Text = "―――食品表示ラベル用―――"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(902, 638)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(52, 15)
        Me.Label41.TabIndex = 1691
        Me.Label41.Text = "製造者"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(902, 530)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(67, 15)
        Me.Label40.TabIndex = 1690
        Me.Label40.Text = "保存方法"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(902, 207)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(52, 15)
        Me.Label39.TabIndex = 1689
        Me.Label39.Text = "添加物"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(902, 99)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(67, 15)
        Me.Label38.TabIndex = 1688
        Me.Label38.Text = "原材料名"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(902, 59)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(37, 15)
        Me.Label37.TabIndex = 1687
        Me.Label37.Text = "名称"
        '
        'TextBox57
        '
        Me.TextBox57.Location = New System.Drawing.Point(977, 620)
        Me.TextBox57.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox57.Multiline = True
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox57.Size = New System.Drawing.Size(311, 91)
        Me.TextBox57.TabIndex = 120
        '
        'TextBox56
        '
        Me.TextBox56.Location = New System.Drawing.Point(977, 512)
        Me.TextBox56.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox56.Multiline = True
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox56.Size = New System.Drawing.Size(311, 91)
        Me.TextBox56.TabIndex = 119
        '
        'TextBox55
        '
        Me.TextBox55.Location = New System.Drawing.Point(977, 197)
        Me.TextBox55.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox55.Multiline = True
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox55.Size = New System.Drawing.Size(311, 91)
        Me.TextBox55.TabIndex = 116
        '
        'TextBox54
        '
        Me.TextBox54.Location = New System.Drawing.Point(977, 92)
        Me.TextBox54.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox54.Multiline = True
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox54.Size = New System.Drawing.Size(311, 91)
        Me.TextBox54.TabIndex = 115
        '
        'TextBox53
        '
        Me.TextBox53.Location = New System.Drawing.Point(977, 56)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(272, 22)
        Me.TextBox53.TabIndex = 114
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(902, 422)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(67, 15)
        Me.Label44.TabIndex = 1696
        Me.Label44.Text = "消費期限"
        '
        'TextBox59
        '
        Me.TextBox59.Location = New System.Drawing.Point(977, 407)
        Me.TextBox59.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox59.Multiline = True
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox59.Size = New System.Drawing.Size(311, 91)
        Me.TextBox59.TabIndex = 118
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(902, 314)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(52, 15)
        Me.Label43.TabIndex = 1694
        Me.Label43.Text = "内容量"
        '
        'TextBox58
        '
        Me.TextBox58.Location = New System.Drawing.Point(977, 302)
        Me.TextBox58.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox58.Multiline = True
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox58.Size = New System.Drawing.Size(311, 91)
        Me.TextBox58.TabIndex = 117
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 15
        Me.ListBox4.Location = New System.Drawing.Point(4, 737)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(88, 49)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 1697
        Me.ListBox4.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 15
        Me.ListBox5.Location = New System.Drawing.Point(98, 737)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(88, 49)
        Me.ListBox5.TabIndex = 1698
        Me.ListBox5.Visible = False
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 15
        Me.ListBox6.Location = New System.Drawing.Point(192, 737)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(82, 49)
        Me.ListBox6.TabIndex = 1699
        Me.ListBox6.Visible = False
        '
        'ListBox7
        '
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.ItemHeight = 15
        Me.ListBox7.Location = New System.Drawing.Point(280, 737)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(84, 49)
        Me.ListBox7.Sorted = True
        Me.ListBox7.TabIndex = 1700
        Me.ListBox7.Visible = False
        '
        'ListBox8
        '
        Me.ListBox8.FormattingEnabled = True
        Me.ListBox8.ItemHeight = 15
        Me.ListBox8.Location = New System.Drawing.Point(370, 737)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(78, 49)
        Me.ListBox8.TabIndex = 1701
        Me.ListBox8.Visible = False
        '
        'ListBox9
        '
        Me.ListBox9.FormattingEnabled = True
        Me.ListBox9.ItemHeight = 15
        Me.ListBox9.Location = New System.Drawing.Point(454, 737)
        Me.ListBox9.Name = "ListBox9"
        Me.ListBox9.Size = New System.Drawing.Size(71, 49)
        Me.ListBox9.TabIndex = 1702
        Me.ListBox9.Visible = False
        '
        'ListBox10
        '
        Me.ListBox10.FormattingEnabled = True
        Me.ListBox10.ItemHeight = 15
        Me.ListBox10.Location = New System.Drawing.Point(529, 737)
        Me.ListBox10.Name = "ListBox10"
        Me.ListBox10.Size = New System.Drawing.Size(71, 49)
        Me.ListBox10.Sorted = True
        Me.ListBox10.TabIndex = 1703
        Me.ListBox10.Visible = False
        '
        'ListBox11
        '
        Me.ListBox11.FormattingEnabled = True
        Me.ListBox11.ItemHeight = 15
        Me.ListBox11.Location = New System.Drawing.Point(606, 737)
        Me.ListBox11.Name = "ListBox11"
        Me.ListBox11.Size = New System.Drawing.Size(73, 49)
        Me.ListBox11.TabIndex = 1704
        Me.ListBox11.Visible = False
        '
        'ListBox12
        '
        Me.ListBox12.FormattingEnabled = True
        Me.ListBox12.ItemHeight = 15
        Me.ListBox12.Location = New System.Drawing.Point(685, 737)
        Me.ListBox12.Name = "ListBox12"
        Me.ListBox12.Size = New System.Drawing.Size(121, 49)
        Me.ListBox12.TabIndex = 1705
        Me.ListBox12.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(308, 59)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(37, 15)
        Me.Label12.TabIndex = 1706
        Me.Label12.Text = "分量"
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1307, 803)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ListBox12)
        Me.Controls.Add(Me.ListBox11)
        Me.Controls.Add(Me.ListBox10)
        Me.Controls.Add(Me.ListBox9)
        Me.Controls.Add(Me.ListBox8)
        Me.Controls.Add(Me.ListBox7)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.TextBox59)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.TextBox58)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.TextBox57)
        Me.Controls.Add(Me.TextBox56)
        Me.Controls.Add(Me.TextBox55)
        Me.Controls.Add(Me.TextBox54)
        Me.Controls.Add(Me.TextBox53)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ComboBox16)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TreeView19)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox20)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBox26)
        Me.Controls.Add(Me.TreeView20)
        Me.Controls.Add(Me.TreeView18)
        Me.Controls.Add(Me.TreeView17)
        Me.Controls.Add(Me.TreeView16)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ComboBox29)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TreeView15)
        Me.Controls.Add(Me.TreeView14)
        Me.Controls.Add(Me.TreeView13)
        Me.Controls.Add(Me.TreeView12)
        Me.Controls.Add(Me.TreeView11)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TextBox19_5)
        Me.Controls.Add(Me.TextBox19_4)
        Me.Controls.Add(Me.TextBox19_3)
        Me.Controls.Add(Me.TextBox19_2)
        Me.Controls.Add(Me.TextBox19_1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TextBox25)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox24)
        Me.Controls.Add(Me.TextBox23)
        Me.Controls.Add(Me.TextBox22)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.TextBox50)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox51)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.TreeView10)
        Me.Controls.Add(Me.TreeView9)
        Me.Controls.Add(Me.TreeView8)
        Me.Controls.Add(Me.TreeView6)
        Me.Controls.Add(Me.TreeView5)
        Me.Controls.Add(Me.TreeView4)
        Me.Controls.Add(Me.TreeView3)
        Me.Controls.Add(Me.TreeView2)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.TreeView7)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.HaigoKind20)
        Me.Controls.Add(Me.HaigoKind19)
        Me.Controls.Add(Me.HaigoKind18)
        Me.Controls.Add(Me.HaigoKind17)
        Me.Controls.Add(Me.HaigoKind16)
        Me.Controls.Add(Me.ComboBox15_5)
        Me.Controls.Add(Me.ComboBox15_4)
        Me.Controls.Add(Me.ComboBox15_3)
        Me.Controls.Add(Me.ComboBox15_2)
        Me.Controls.Add(Me.ComboBox15_1)
        Me.Controls.Add(Me.HaigoKind15)
        Me.Controls.Add(Me.HaigoKind14)
        Me.Controls.Add(Me.HaigoKind13)
        Me.Controls.Add(Me.HaigoKind12)
        Me.Controls.Add(Me.HaigoKind11)
        Me.Controls.Add(Me.HaigoKind10)
        Me.Controls.Add(Me.HaigoKind9)
        Me.Controls.Add(Me.HaigoKind8)
        Me.Controls.Add(Me.HaigoKind7)
        Me.Controls.Add(Me.HaigoKind6)
        Me.Controls.Add(Me.HaigoKind5)
        Me.Controls.Add(Me.HaigoKind4)
        Me.Controls.Add(Me.HaigoKind3)
        Me.Controls.Add(Me.HaigoKind2)
        Me.Controls.Add(Me.HaigoKind1)
        Me.Controls.Add(Me.ComboBox15)
        Me.Controls.Add(Me.ComboBox14)
        Me.Controls.Add(Me.ComboBox13)
        Me.Controls.Add(Me.ComboBox12)
        Me.Controls.Add(Me.ComboBox11)
        Me.Controls.Add(Me.ComboBox10)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.ComboBox8)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button57)
        Me.Controls.Add(Me.Button56)
        Me.Controls.Add(Me.Button55)
        Me.Controls.Add(Me.Button54)
        Me.Controls.Add(Me.Button53)
        Me.Controls.Add(Me.Button52)
        Me.Controls.Add(Me.Button51)
        Me.Controls.Add(Me.Button50)
        Me.Controls.Add(Me.Button49)
        Me.Controls.Add(Me.Button48)
        Me.Controls.Add(Me.Button47)
        Me.Controls.Add(Me.Button46)
        Me.Controls.Add(Me.Button45)
        Me.Controls.Add(Me.Button44)
        Me.Controls.Add(Me.Button43)
        Me.Controls.Add(Me.Button42)
        Me.Controls.Add(Me.Button41)
        Me.Controls.Add(Me.Button40)
        Me.Controls.Add(Me.Button39)
        Me.Controls.Add(Me.Button38)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メニューの登録"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
