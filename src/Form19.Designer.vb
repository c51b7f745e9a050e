Partial Class Form19
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form19))
        Me.TreeView15 = New System.Windows.Forms.TreeView()
        Me.TreeView14 = New System.Windows.Forms.TreeView()
        Me.TreeView13 = New System.Windows.Forms.TreeView()
        Me.TreeView12 = New System.Windows.Forms.TreeView()
        Me.TreeView11 = New System.Windows.Forms.TreeView()
        Me.TreeView10 = New System.Windows.Forms.TreeView()
        Me.TreeView18 = New System.Windows.Forms.TreeView()
        Me.TreeView17 = New System.Windows.Forms.TreeView()
        Me.TreeView16 = New System.Windows.Forms.TreeView()
        Me.TreeView6 = New System.Windows.Forms.TreeView()
        Me.TreeView5 = New System.Windows.Forms.TreeView()
        Me.TreeView4 = New System.Windows.Forms.TreeView()
        Me.TreeView3 = New System.Windows.Forms.TreeView()
        Me.TreeView2 = New System.Windows.Forms.TreeView()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBox29 = New System.Windows.Forms.ComboBox()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label23 = New System.Windows.Forms.Label()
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
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.HaigoKind16 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.ComboBox16 = New System.Windows.Forms.ComboBox()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.HaigoKind17 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.ComboBox17 = New System.Windows.Forms.ComboBox()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.HaigoKind18 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.ComboBox18 = New System.Windows.Forms.ComboBox()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.HaigoKind19 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.ComboBox19 = New System.Windows.Forms.ComboBox()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.HaigoKind20 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.ComboBox20 = New System.Windows.Forms.ComboBox()
        Me.TreeView7 = New System.Windows.Forms.TreeView()
        Me.TreeView8 = New System.Windows.Forms.TreeView()
        Me.TreeView9 = New System.Windows.Forms.TreeView()
        Me.TreeView19 = New System.Windows.Forms.TreeView()
        Me.TreeView20 = New System.Windows.Forms.TreeView()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.ListBox9 = New System.Windows.Forms.ListBox()
        Me.ListBox8 = New System.Windows.Forms.ListBox()
        Me.ListBox7 = New System.Windows.Forms.ListBox()
        Me.ListBox6 = New System.Windows.Forms.ListBox()
        Me.ListBox5 = New System.Windows.Forms.ListBox()
        Me.ListBox4 = New System.Windows.Forms.ListBox()
        Me.Label20 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView15
        '
        Me.TreeView15.Location = New System.Drawing.Point(168, 204)
        Me.TreeView15.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView15.Name = "TreeView15"
        Me.TreeView15.Size = New System.Drawing.Size(136, 312)
        Me.TreeView15.TabIndex = 1577
        Me.TreeView15.Visible = False
        '
        'TreeView14
        '
        Me.TreeView14.Location = New System.Drawing.Point(168, 172)
        Me.TreeView14.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView14.Name = "TreeView14"
        Me.TreeView14.Size = New System.Drawing.Size(136, 312)
        Me.TreeView14.TabIndex = 1576
        Me.TreeView14.Visible = False
        '
        'TreeView13
        '
        Me.TreeView13.Location = New System.Drawing.Point(168, 144)
        Me.TreeView13.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView13.Name = "TreeView13"
        Me.TreeView13.Size = New System.Drawing.Size(136, 312)
        Me.TreeView13.TabIndex = 1575
        Me.TreeView13.Visible = False
        '
        'TreeView12
        '
        Me.TreeView12.Location = New System.Drawing.Point(168, 112)
        Me.TreeView12.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView12.Name = "TreeView12"
        Me.TreeView12.Size = New System.Drawing.Size(136, 312)
        Me.TreeView12.TabIndex = 1574
        Me.TreeView12.Visible = False
        '
        'TreeView11
        '
        Me.TreeView11.Location = New System.Drawing.Point(168, 80)
        Me.TreeView11.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView11.Name = "TreeView11"
        Me.TreeView11.Size = New System.Drawing.Size(136, 312)
        Me.TreeView11.TabIndex = 1573
        Me.TreeView11.Visible = False
        '
        'TreeView10
        '
        Me.TreeView10.Location = New System.Drawing.Point(137, 351)
        Me.TreeView10.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView10.Name = "TreeView10"
        Me.TreeView10.Size = New System.Drawing.Size(136, 281)
        Me.TreeView10.TabIndex = 1572
        Me.TreeView10.Visible = False
        '
        'TreeView18
        '
        Me.TreeView18.Location = New System.Drawing.Point(168, 292)
        Me.TreeView18.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView18.Name = "TreeView18"
        Me.TreeView18.Size = New System.Drawing.Size(136, 312)
        Me.TreeView18.TabIndex = 1580
        Me.TreeView18.Visible = False
        '
        'TreeView17
        '
        Me.TreeView17.Location = New System.Drawing.Point(168, 261)
        Me.TreeView17.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView17.Name = "TreeView17"
        Me.TreeView17.Size = New System.Drawing.Size(136, 312)
        Me.TreeView17.TabIndex = 1579
        Me.TreeView17.Visible = False
        '
        'TreeView16
        '
        Me.TreeView16.Location = New System.Drawing.Point(168, 232)
        Me.TreeView16.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView16.Name = "TreeView16"
        Me.TreeView16.Size = New System.Drawing.Size(136, 312)
        Me.TreeView16.TabIndex = 1578
        Me.TreeView16.Visible = False
        '
        'TreeView6
        '
        Me.TreeView6.Location = New System.Drawing.Point(137, 231)
        Me.TreeView6.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView6.Name = "TreeView6"
        Me.TreeView6.Size = New System.Drawing.Size(136, 281)
        Me.TreeView6.TabIndex = 1568
        Me.TreeView6.Visible = False
        '
        'TreeView5
        '
        Me.TreeView5.Location = New System.Drawing.Point(137, 203)
        Me.TreeView5.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView5.Name = "TreeView5"
        Me.TreeView5.Size = New System.Drawing.Size(136, 312)
        Me.TreeView5.TabIndex = 1567
        Me.TreeView5.Visible = False
        '
        'TreeView4
        '
        Me.TreeView4.Location = New System.Drawing.Point(137, 171)
        Me.TreeView4.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView4.Name = "TreeView4"
        Me.TreeView4.Size = New System.Drawing.Size(136, 312)
        Me.TreeView4.TabIndex = 1566
        Me.TreeView4.Visible = False
        '
        'TreeView3
        '
        Me.TreeView3.Location = New System.Drawing.Point(137, 144)
        Me.TreeView3.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView3.Name = "TreeView3"
        Me.TreeView3.Size = New System.Drawing.Size(136, 312)
        Me.TreeView3.TabIndex = 1565
        Me.TreeView3.Visible = False
        '
        'TreeView2
        '
        Me.TreeView2.Location = New System.Drawing.Point(137, 111)
        Me.TreeView2.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView2.Name = "TreeView2"
        Me.TreeView2.Size = New System.Drawing.Size(136, 312)
        Me.TreeView2.TabIndex = 1564
        Me.TreeView2.Visible = False
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(137, 80)
        Me.TreeView1.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(136, 312)
        Me.TreeView1.TabIndex = 1563
        Me.TreeView1.Visible = False
        '
        'TextBox53
        '
        Me.TextBox53.Location = New System.Drawing.Point(741, 514)
        Me.TextBox53.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox53.Name = "TextBox53"
        Me.TextBox53.Size = New System.Drawing.Size(132, 22)
        Me.TextBox53.TabIndex = 1600
        Me.TextBox53.Visible = False
        '
        'TextBox52
        '
        Me.TextBox52.Location = New System.Drawing.Point(741, 488)
        Me.TextBox52.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox52.Name = "TextBox52"
        Me.TextBox52.Size = New System.Drawing.Size(132, 22)
        Me.TextBox52.TabIndex = 1599
        Me.TextBox52.Visible = False
        '
        'TextBox51
        '
        Me.TextBox51.Location = New System.Drawing.Point(741, 461)
        Me.TextBox51.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox51.Name = "TextBox51"
        Me.TextBox51.Size = New System.Drawing.Size(132, 22)
        Me.TextBox51.TabIndex = 1598
        Me.TextBox51.Visible = False
        '
        'TextBox54
        '
        Me.TextBox54.Location = New System.Drawing.Point(741, 537)
        Me.TextBox54.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(132, 22)
        Me.TextBox54.TabIndex = 1601
        Me.TextBox54.Visible = False
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(502, 607)
        Me.TextBox24.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(91, 22)
        Me.TextBox24.TabIndex = 1526
        Me.TextBox24.TabStop = False
        Me.TextBox24.Visible = False
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(502, 581)
        Me.TextBox23.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(91, 22)
        Me.TextBox23.TabIndex = 1525
        Me.TextBox23.TabStop = False
        Me.TextBox23.Visible = False
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(502, 558)
        Me.TextBox22.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(91, 22)
        Me.TextBox22.TabIndex = 1524
        Me.TextBox22.TabStop = False
        Me.TextBox22.Visible = False
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(502, 630)
        Me.TextBox25.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(144, 22)
        Me.TextBox25.TabIndex = 1523
        Me.TextBox25.TabStop = False
        Me.TextBox25.Visible = False
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(782, 639)
        Me.TextBox21.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(91, 22)
        Me.TextBox21.TabIndex = 1527
        Me.TextBox21.TabStop = False
        Me.TextBox21.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(697, 13)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 15)
        Me.Label29.TabIndex = 1636
        Me.Label29.Text = "分類"
        '
        'ComboBox29
        '
        Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox29.FormattingEnabled = True
        Me.ComboBox29.Location = New System.Drawing.Point(745, 11)
        Me.ComboBox29.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox29.Name = "ComboBox29"
        Me.ComboBox29.Size = New System.Drawing.Size(190, 23)
        Me.ComboBox29.TabIndex = 2
        '
        'Button53
        '
        Me.Button53.Location = New System.Drawing.Point(310, 541)
        Me.Button53.Margin = New System.Windows.Forms.Padding(4)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(24, 25)
        Me.Button53.TabIndex = 76
        Me.Button53.Text = "S"
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.Location = New System.Drawing.Point(310, 507)
        Me.Button52.Margin = New System.Windows.Forms.Padding(4)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(24, 25)
        Me.Button52.TabIndex = 71
        Me.Button52.Text = "S"
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.Location = New System.Drawing.Point(310, 476)
        Me.Button51.Margin = New System.Windows.Forms.Padding(4)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(24, 25)
        Me.Button51.TabIndex = 66
        Me.Button51.Text = "S"
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.Location = New System.Drawing.Point(310, 441)
        Me.Button50.Margin = New System.Windows.Forms.Padding(4)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(24, 25)
        Me.Button50.TabIndex = 61
        Me.Button50.Text = "S"
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.Location = New System.Drawing.Point(310, 407)
        Me.Button49.Margin = New System.Windows.Forms.Padding(4)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(24, 25)
        Me.Button49.TabIndex = 56
        Me.Button49.Text = "S"
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.Location = New System.Drawing.Point(310, 376)
        Me.Button48.Margin = New System.Windows.Forms.Padding(4)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(24, 25)
        Me.Button48.TabIndex = 51
        Me.Button48.Text = "S"
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.Location = New System.Drawing.Point(310, 342)
        Me.Button47.Margin = New System.Windows.Forms.Padding(4)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(24, 25)
        Me.Button47.TabIndex = 46
        Me.Button47.Text = "S"
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.Location = New System.Drawing.Point(310, 310)
        Me.Button46.Margin = New System.Windows.Forms.Padding(4)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(24, 25)
        Me.Button46.TabIndex = 41
        Me.Button46.Text = "S"
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.Location = New System.Drawing.Point(310, 276)
        Me.Button45.Margin = New System.Windows.Forms.Padding(4)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(24, 25)
        Me.Button45.TabIndex = 36
        Me.Button45.Text = "S"
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.Location = New System.Drawing.Point(310, 243)
        Me.Button44.Margin = New System.Windows.Forms.Padding(4)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(24, 25)
        Me.Button44.TabIndex = 31
        Me.Button44.Text = "S"
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Location = New System.Drawing.Point(310, 209)
        Me.Button43.Margin = New System.Windows.Forms.Padding(4)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(24, 25)
        Me.Button43.TabIndex = 26
        Me.Button43.Text = "S"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(310, 178)
        Me.Button42.Margin = New System.Windows.Forms.Padding(4)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(24, 25)
        Me.Button42.TabIndex = 21
        Me.Button42.Text = "S"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Location = New System.Drawing.Point(310, 145)
        Me.Button41.Margin = New System.Windows.Forms.Padding(4)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(24, 25)
        Me.Button41.TabIndex = 16
        Me.Button41.Text = "S"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.Location = New System.Drawing.Point(310, 111)
        Me.Button40.Margin = New System.Windows.Forms.Padding(4)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(24, 25)
        Me.Button40.TabIndex = 11
        Me.Button40.Text = "S"
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.Location = New System.Drawing.Point(310, 80)
        Me.Button39.Margin = New System.Windows.Forms.Padding(4)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(24, 25)
        Me.Button39.TabIndex = 6
        Me.Button39.Text = "S"
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.Location = New System.Drawing.Point(740, 702)
        Me.Button38.Margin = New System.Windows.Forms.Padding(4, 4, 15, 15)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(133, 29)
        Me.Button38.TabIndex = 114
        Me.Button38.Text = "新たに登録(&A)"
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(340, 542)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(24, 25)
        Me.Button20.TabIndex = 77
        Me.Button20.Text = "T"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(340, 509)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(24, 25)
        Me.Button19.TabIndex = 72
        Me.Button19.Text = "T"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(340, 475)
        Me.Button18.Margin = New System.Windows.Forms.Padding(4)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(24, 25)
        Me.Button18.TabIndex = 67
        Me.Button18.Text = "T"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(340, 440)
        Me.Button17.Margin = New System.Windows.Forms.Padding(4)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(24, 25)
        Me.Button17.TabIndex = 62
        Me.Button17.Text = "T"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(340, 408)
        Me.Button16.Margin = New System.Windows.Forms.Padding(4)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(24, 25)
        Me.Button16.TabIndex = 57
        Me.Button16.Text = "T"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(340, 377)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(24, 25)
        Me.Button15.TabIndex = 52
        Me.Button15.Text = "T"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(340, 344)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(24, 25)
        Me.Button14.TabIndex = 47
        Me.Button14.Text = "T"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(340, 312)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(24, 25)
        Me.Button13.TabIndex = 42
        Me.Button13.Text = "T"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(340, 278)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(24, 25)
        Me.Button12.TabIndex = 37
        Me.Button12.Text = "T"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(340, 245)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(24, 25)
        Me.Button11.TabIndex = 32
        Me.Button11.Text = "T"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(340, 211)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(24, 25)
        Me.Button10.TabIndex = 27
        Me.Button10.Text = "T"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(340, 180)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(24, 25)
        Me.Button9.TabIndex = 22
        Me.Button9.Text = "T"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(340, 147)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(24, 25)
        Me.Button8.TabIndex = 17
        Me.Button8.Text = "T"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(340, 113)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(24, 25)
        Me.Button7.TabIndex = 12
        Me.Button7.Text = "T"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(340, 80)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(24, 25)
        Me.Button6.TabIndex = 7
        Me.Button6.Text = "T"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(417, 58)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(35, 19)
        Me.RadioButton2.TabIndex = 115
        Me.RadioButton2.Text = "g"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(382, 58)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(36, 19)
        Me.RadioButton1.TabIndex = 1529
        Me.RadioButton1.Text = "%"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "すべてのファイル|*|jpg|*.jpg|gif|*.gif|bmp|*.bmp"
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 15
        Me.ListBox1.Location = New System.Drawing.Point(422, 104)
        Me.ListBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(76, 49)
        Me.ListBox1.Sorted = True
        Me.ListBox1.TabIndex = 1528
        Me.ListBox1.TabStop = False
        Me.ListBox1.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(43, 60)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(67, 15)
        Me.Label23.TabIndex = 1515
        Me.Label23.Text = "材料種別"
        '
        'HaigoKind15
        '
        Me.HaigoKind15.Location = New System.Drawing.Point(50, 542)
        Me.HaigoKind15.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind15.Name = "HaigoKind15"
        Me.HaigoKind15.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind15.TabIndex = 74
        '
        'HaigoKind14
        '
        Me.HaigoKind14.Location = New System.Drawing.Point(51, 510)
        Me.HaigoKind14.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind14.Name = "HaigoKind14"
        Me.HaigoKind14.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind14.TabIndex = 69
        '
        'HaigoKind13
        '
        Me.HaigoKind13.Location = New System.Drawing.Point(50, 476)
        Me.HaigoKind13.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind13.Name = "HaigoKind13"
        Me.HaigoKind13.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind13.TabIndex = 64
        '
        'HaigoKind12
        '
        Me.HaigoKind12.Location = New System.Drawing.Point(50, 443)
        Me.HaigoKind12.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind12.Name = "HaigoKind12"
        Me.HaigoKind12.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind12.TabIndex = 59
        '
        'HaigoKind11
        '
        Me.HaigoKind11.Location = New System.Drawing.Point(50, 410)
        Me.HaigoKind11.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind11.Name = "HaigoKind11"
        Me.HaigoKind11.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind11.TabIndex = 54
        '
        'HaigoKind10
        '
        Me.HaigoKind10.Location = New System.Drawing.Point(50, 377)
        Me.HaigoKind10.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind10.Name = "HaigoKind10"
        Me.HaigoKind10.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind10.TabIndex = 49
        '
        'HaigoKind9
        '
        Me.HaigoKind9.Location = New System.Drawing.Point(50, 344)
        Me.HaigoKind9.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind9.Name = "HaigoKind9"
        Me.HaigoKind9.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind9.TabIndex = 44
        '
        'HaigoKind8
        '
        Me.HaigoKind8.Location = New System.Drawing.Point(51, 311)
        Me.HaigoKind8.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind8.Name = "HaigoKind8"
        Me.HaigoKind8.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind8.TabIndex = 39
        '
        'HaigoKind7
        '
        Me.HaigoKind7.Location = New System.Drawing.Point(50, 278)
        Me.HaigoKind7.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind7.Name = "HaigoKind7"
        Me.HaigoKind7.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind7.TabIndex = 34
        '
        'HaigoKind6
        '
        Me.HaigoKind6.Location = New System.Drawing.Point(51, 245)
        Me.HaigoKind6.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind6.Name = "HaigoKind6"
        Me.HaigoKind6.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind6.TabIndex = 29
        '
        'HaigoKind5
        '
        Me.HaigoKind5.Location = New System.Drawing.Point(51, 213)
        Me.HaigoKind5.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind5.Name = "HaigoKind5"
        Me.HaigoKind5.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind5.TabIndex = 24
        '
        'HaigoKind4
        '
        Me.HaigoKind4.Location = New System.Drawing.Point(51, 179)
        Me.HaigoKind4.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind4.Name = "HaigoKind4"
        Me.HaigoKind4.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind4.TabIndex = 19
        '
        'HaigoKind3
        '
        Me.HaigoKind3.Location = New System.Drawing.Point(51, 146)
        Me.HaigoKind3.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind3.Name = "HaigoKind3"
        Me.HaigoKind3.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind3.TabIndex = 14
        '
        'HaigoKind2
        '
        Me.HaigoKind2.Location = New System.Drawing.Point(51, 113)
        Me.HaigoKind2.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind2.Name = "HaigoKind2"
        Me.HaigoKind2.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind2.TabIndex = 9
        '
        'HaigoKind1
        '
        Me.HaigoKind1.Location = New System.Drawing.Point(51, 79)
        Me.HaigoKind1.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind1.Name = "HaigoKind1"
        Me.HaigoKind1.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind1.TabIndex = 4
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(740, 666)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(133, 29)
        Me.Button4.TabIndex = 113
        Me.Button4.Text = "閉じる(&C)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(462, 523)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 15)
        Me.Label7.TabIndex = 1493
        Me.Label7.Text = "画像"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(599, 666)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(133, 29)
        Me.Button2.TabIndex = 112
        Me.Button2.Text = "削除(&D)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(371, 543)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(44, 22)
        Me.TextBox19.TabIndex = 78
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(371, 508)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(44, 22)
        Me.TextBox18.TabIndex = 73
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(457, 666)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(133, 29)
        Me.Button1.TabIndex = 111
        Me.Button1.Text = "修正(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(371, 475)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(44, 22)
        Me.TextBox17.TabIndex = 68
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(371, 441)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(44, 22)
        Me.TextBox16.TabIndex = 63
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(371, 410)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(44, 22)
        Me.TextBox15.TabIndex = 58
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(371, 375)
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(44, 22)
        Me.TextBox14.TabIndex = 53
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(371, 345)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(44, 22)
        Me.TextBox13.TabIndex = 48
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(371, 311)
        Me.TextBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(44, 22)
        Me.TextBox12.TabIndex = 43
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(371, 276)
        Me.TextBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(44, 22)
        Me.TextBox11.TabIndex = 38
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(371, 244)
        Me.TextBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(44, 22)
        Me.TextBox10.TabIndex = 33
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(371, 213)
        Me.TextBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(44, 22)
        Me.TextBox9.TabIndex = 28
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(371, 183)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(44, 22)
        Me.TextBox8.TabIndex = 23
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(371, 146)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(44, 22)
        Me.TextBox7.TabIndex = 18
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(371, 116)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(44, 22)
        Me.TextBox6.TabIndex = 13
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(371, 82)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(44, 22)
        Me.TextBox5.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(118, 60)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 15)
        Me.Label5.TabIndex = 1469
        Me.Label5.Text = "材料"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(336, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 15)
        Me.Label2.TabIndex = 1463
        Me.Label2.Text = "タンピンリョウリメイ"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(452, 11)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(231, 22)
        Me.TextBox2.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 15)
        Me.Label1.TabIndex = 1460
        Me.Label1.Text = "単品料理名"
        '
        'ComboBox15
        '
        Me.ComboBox15.DropDownHeight = 400
        Me.ComboBox15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox15.DropDownWidth = 200
        Me.ComboBox15.FormattingEnabled = True
        Me.ComboBox15.IntegralHeight = False
        Me.ComboBox15.Location = New System.Drawing.Point(121, 541)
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
        Me.ComboBox14.Location = New System.Drawing.Point(121, 508)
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
        Me.ComboBox13.Location = New System.Drawing.Point(121, 475)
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
        Me.ComboBox12.Location = New System.Drawing.Point(121, 442)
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
        Me.ComboBox11.Location = New System.Drawing.Point(121, 409)
        Me.ComboBox11.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox11.TabIndex = 55
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownHeight = 400
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.DropDownWidth = 200
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.IntegralHeight = False
        Me.ComboBox10.Location = New System.Drawing.Point(121, 376)
        Me.ComboBox10.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox10.TabIndex = 50
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownHeight = 400
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.DropDownWidth = 200
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.IntegralHeight = False
        Me.ComboBox9.Location = New System.Drawing.Point(121, 343)
        Me.ComboBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox9.TabIndex = 45
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownHeight = 400
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.DropDownWidth = 200
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.IntegralHeight = False
        Me.ComboBox8.Location = New System.Drawing.Point(121, 310)
        Me.ComboBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox8.TabIndex = 40
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownHeight = 400
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.DropDownWidth = 200
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.IntegralHeight = False
        Me.ComboBox7.Location = New System.Drawing.Point(121, 277)
        Me.ComboBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox7.TabIndex = 35
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownHeight = 400
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.DropDownWidth = 200
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.IntegralHeight = False
        Me.ComboBox6.Location = New System.Drawing.Point(121, 244)
        Me.ComboBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox6.TabIndex = 30
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownHeight = 400
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.DropDownWidth = 200
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.IntegralHeight = False
        Me.ComboBox5.Location = New System.Drawing.Point(121, 211)
        Me.ComboBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox5.TabIndex = 25
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownHeight = 400
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.DropDownWidth = 200
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.IntegralHeight = False
        Me.ComboBox4.Location = New System.Drawing.Point(121, 178)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox4.TabIndex = 20
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownHeight = 400
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.DropDownWidth = 200
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.IntegralHeight = False
        Me.ComboBox3.Location = New System.Drawing.Point(121, 145)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox3.TabIndex = 15
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownHeight = 400
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.DropDownWidth = 200
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.Location = New System.Drawing.Point(121, 112)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox2.TabIndex = 10
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownHeight = 400
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 200
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.Location = New System.Drawing.Point(121, 79)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox1.TabIndex = 5
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(98, 11)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(231, 22)
        Me.TextBox1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(546, 521)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(119, 112)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1492
        Me.PictureBox1.TabStop = False
        '
        'ListBox3
        '
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 15
        Me.ListBox3.Location = New System.Drawing.Point(422, 230)
        Me.ListBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(76, 49)
        Me.ListBox3.TabIndex = 1634
        Me.ListBox3.TabStop = False
        Me.ListBox3.Visible = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 15
        Me.ListBox2.Location = New System.Drawing.Point(422, 158)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(76, 49)
        Me.ListBox2.TabIndex = 1633
        Me.ListBox2.TabStop = False
        Me.ListBox2.Visible = False
        '
        'TextBox56
        '
        Me.TextBox56.Location = New System.Drawing.Point(546, 374)
        Me.TextBox56.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox56.Multiline = True
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox56.Size = New System.Drawing.Size(345, 88)
        Me.TextBox56.TabIndex = 107
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(497, 375)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(37, 15)
        Me.Label31.TabIndex = 1639
        Me.Label31.Text = "備考"
        '
        'TextBox55
        '
        Me.TextBox55.Location = New System.Drawing.Point(546, 276)
        Me.TextBox55.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox55.Multiline = True
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox55.Size = New System.Drawing.Size(345, 88)
        Me.TextBox55.TabIndex = 106
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(546, 178)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox4.Size = New System.Drawing.Size(345, 88)
        Me.TextBox4.TabIndex = 105
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(497, 176)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 15)
        Me.Label4.TabIndex = 1468
        Me.Label4.Text = "工程"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(482, 85)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 1466
        Me.Label3.Text = "説明文"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(546, 80)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(345, 88)
        Me.TextBox3.TabIndex = 104
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(723, 604)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(168, 29)
        Me.Button5.TabIndex = 110
        Me.Button5.Text = "画像ファイルの削除(&N)"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(723, 567)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(167, 29)
        Me.Button3.TabIndex = 109
        Me.Button3.Text = "画像ファイルの選択(&G)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(455, 276)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 15)
        Me.Label6.TabIndex = 1641
        Me.Label6.Text = "製法の要点"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(457, 563)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 15)
        Me.Label8.TabIndex = 1642
        Me.Label8.Text = "WID"
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(457, 583)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 15)
        Me.Label9.TabIndex = 1643
        Me.Label9.Text = "HEI"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(457, 610)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 15)
        Me.Label10.TabIndex = 1644
        Me.Label10.Text = "TAIL"
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(753, 639)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 15)
        Me.Label11.TabIndex = 1645
        Me.Label11.Text = "ID"
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(419, 630)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 15)
        Me.Label12.TabIndex = 1646
        Me.Label12.Text = "Image Pass"
        Me.Label12.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(654, 540)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 15)
        Me.Label13.TabIndex = 1650
        Me.Label13.Text = "Image Pass2"
        Me.Label13.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(696, 511)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 15)
        Me.Label14.TabIndex = 1649
        Me.Label14.Text = "TAIL2"
        Me.Label14.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(696, 490)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(37, 15)
        Me.Label15.TabIndex = 1648
        Me.Label15.Text = "HEI2"
        Me.Label15.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(696, 469)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 15)
        Me.Label16.TabIndex = 1647
        Me.Label16.Text = "WID2"
        Me.Label16.Visible = False
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(310, 574)
        Me.Button21.Margin = New System.Windows.Forms.Padding(4)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(24, 25)
        Me.Button21.TabIndex = 81
        Me.Button21.Text = "S"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(340, 573)
        Me.Button22.Margin = New System.Windows.Forms.Padding(4)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(24, 25)
        Me.Button22.TabIndex = 82
        Me.Button22.Text = "T"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'HaigoKind16
        '
        Me.HaigoKind16.Location = New System.Drawing.Point(50, 575)
        Me.HaigoKind16.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind16.Name = "HaigoKind16"
        Me.HaigoKind16.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind16.TabIndex = 79
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(371, 575)
        Me.TextBox26.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(44, 22)
        Me.TextBox26.TabIndex = 83
        '
        'ComboBox16
        '
        Me.ComboBox16.DropDownHeight = 400
        Me.ComboBox16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox16.DropDownWidth = 200
        Me.ComboBox16.FormattingEnabled = True
        Me.ComboBox16.IntegralHeight = False
        Me.ComboBox16.Location = New System.Drawing.Point(121, 574)
        Me.ComboBox16.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox16.Name = "ComboBox16"
        Me.ComboBox16.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox16.TabIndex = 80
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(310, 606)
        Me.Button23.Margin = New System.Windows.Forms.Padding(4)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(24, 25)
        Me.Button23.TabIndex = 86
        Me.Button23.Text = "S"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(340, 607)
        Me.Button24.Margin = New System.Windows.Forms.Padding(4)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(24, 25)
        Me.Button24.TabIndex = 87
        Me.Button24.Text = "T"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'HaigoKind17
        '
        Me.HaigoKind17.Location = New System.Drawing.Point(50, 608)
        Me.HaigoKind17.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind17.Name = "HaigoKind17"
        Me.HaigoKind17.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind17.TabIndex = 84
        '
        'TextBox28
        '
        Me.TextBox28.Location = New System.Drawing.Point(371, 608)
        Me.TextBox28.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox28.Name = "TextBox28"
        Me.TextBox28.Size = New System.Drawing.Size(44, 22)
        Me.TextBox28.TabIndex = 88
        '
        'ComboBox17
        '
        Me.ComboBox17.DropDownHeight = 400
        Me.ComboBox17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox17.DropDownWidth = 200
        Me.ComboBox17.FormattingEnabled = True
        Me.ComboBox17.IntegralHeight = False
        Me.ComboBox17.Location = New System.Drawing.Point(121, 607)
        Me.ComboBox17.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox17.Name = "ComboBox17"
        Me.ComboBox17.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox17.TabIndex = 85
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(310, 637)
        Me.Button25.Margin = New System.Windows.Forms.Padding(4)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(24, 25)
        Me.Button25.TabIndex = 91
        Me.Button25.Text = "S"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(340, 641)
        Me.Button26.Margin = New System.Windows.Forms.Padding(4)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(24, 25)
        Me.Button26.TabIndex = 92
        Me.Button26.Text = "T"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'HaigoKind18
        '
        Me.HaigoKind18.Location = New System.Drawing.Point(50, 643)
        Me.HaigoKind18.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind18.Name = "HaigoKind18"
        Me.HaigoKind18.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind18.TabIndex = 89
        '
        'TextBox30
        '
        Me.TextBox30.Location = New System.Drawing.Point(371, 644)
        Me.TextBox30.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox30.Name = "TextBox30"
        Me.TextBox30.Size = New System.Drawing.Size(44, 22)
        Me.TextBox30.TabIndex = 93
        '
        'ComboBox18
        '
        Me.ComboBox18.DropDownHeight = 400
        Me.ComboBox18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox18.DropDownWidth = 200
        Me.ComboBox18.FormattingEnabled = True
        Me.ComboBox18.IntegralHeight = False
        Me.ComboBox18.Location = New System.Drawing.Point(121, 640)
        Me.ComboBox18.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox18.Name = "ComboBox18"
        Me.ComboBox18.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox18.TabIndex = 90
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(310, 670)
        Me.Button27.Margin = New System.Windows.Forms.Padding(4)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(24, 25)
        Me.Button27.TabIndex = 96
        Me.Button27.Text = "S"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(340, 671)
        Me.Button28.Margin = New System.Windows.Forms.Padding(4)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(24, 25)
        Me.Button28.TabIndex = 97
        Me.Button28.Text = "T"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'HaigoKind19
        '
        Me.HaigoKind19.Location = New System.Drawing.Point(50, 674)
        Me.HaigoKind19.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind19.Name = "HaigoKind19"
        Me.HaigoKind19.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind19.TabIndex = 94
        '
        'TextBox32
        '
        Me.TextBox32.Location = New System.Drawing.Point(371, 671)
        Me.TextBox32.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(44, 22)
        Me.TextBox32.TabIndex = 98
        '
        'ComboBox19
        '
        Me.ComboBox19.DropDownHeight = 400
        Me.ComboBox19.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox19.DropDownWidth = 200
        Me.ComboBox19.FormattingEnabled = True
        Me.ComboBox19.IntegralHeight = False
        Me.ComboBox19.Location = New System.Drawing.Point(121, 673)
        Me.ComboBox19.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox19.Name = "ComboBox19"
        Me.ComboBox19.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox19.TabIndex = 95
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(310, 704)
        Me.Button29.Margin = New System.Windows.Forms.Padding(4)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(24, 25)
        Me.Button29.TabIndex = 101
        Me.Button29.Text = "S"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(340, 706)
        Me.Button30.Margin = New System.Windows.Forms.Padding(4)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(24, 25)
        Me.Button30.TabIndex = 102
        Me.Button30.Text = "T"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'HaigoKind20
        '
        Me.HaigoKind20.Location = New System.Drawing.Point(50, 707)
        Me.HaigoKind20.Margin = New System.Windows.Forms.Padding(4)
        Me.HaigoKind20.Name = "HaigoKind20"
        Me.HaigoKind20.Size = New System.Drawing.Size(60, 22)
        Me.HaigoKind20.TabIndex = 99
        '
        'TextBox34
        '
        Me.TextBox34.Location = New System.Drawing.Point(371, 706)
        Me.TextBox34.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(44, 22)
        Me.TextBox34.TabIndex = 103
        '
        'ComboBox20
        '
        Me.ComboBox20.DropDownHeight = 400
        Me.ComboBox20.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox20.DropDownWidth = 200
        Me.ComboBox20.FormattingEnabled = True
        Me.ComboBox20.IntegralHeight = False
        Me.ComboBox20.Location = New System.Drawing.Point(121, 706)
        Me.ComboBox20.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox20.Name = "ComboBox20"
        Me.ComboBox20.Size = New System.Drawing.Size(183, 23)
        Me.ComboBox20.TabIndex = 100
        '
        'TreeView7
        '
        Me.TreeView7.Location = New System.Drawing.Point(137, 261)
        Me.TreeView7.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView7.Name = "TreeView7"
        Me.TreeView7.Size = New System.Drawing.Size(136, 281)
        Me.TreeView7.TabIndex = 1676
        Me.TreeView7.Visible = False
        '
        'TreeView8
        '
        Me.TreeView8.Location = New System.Drawing.Point(137, 293)
        Me.TreeView8.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView8.Name = "TreeView8"
        Me.TreeView8.Size = New System.Drawing.Size(136, 281)
        Me.TreeView8.TabIndex = 1677
        Me.TreeView8.Visible = False
        '
        'TreeView9
        '
        Me.TreeView9.Location = New System.Drawing.Point(137, 322)
        Me.TreeView9.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView9.Name = "TreeView9"
        Me.TreeView9.Size = New System.Drawing.Size(136, 281)
        Me.TreeView9.TabIndex = 1678
        Me.TreeView9.Visible = False
        '
        'TreeView19
        '
        Me.TreeView19.Location = New System.Drawing.Point(168, 322)
        Me.TreeView19.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView19.Name = "TreeView19"
        Me.TreeView19.Size = New System.Drawing.Size(136, 312)
        Me.TreeView19.TabIndex = 1679
        Me.TreeView19.Visible = False
        '
        'TreeView20
        '
        Me.TreeView20.Location = New System.Drawing.Point(168, 351)
        Me.TreeView20.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView20.Name = "TreeView20"
        Me.TreeView20.Size = New System.Drawing.Size(136, 312)
        Me.TreeView20.TabIndex = 1680
        Me.TreeView20.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(631, 482)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 15)
        Me.Label17.TabIndex = 1683
        Me.Label17.Text = "%"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(446, 482)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 15)
        Me.Label18.TabIndex = 1682
        Me.Label18.Text = "仕上り重量比"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(547, 475)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(78, 22)
        Me.TextBox20.TabIndex = 108
        Me.TextBox20.Text = "100"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(862, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 15)
        Me.Label19.TabIndex = 1685
        Me.Label19.Text = "単位(食)分"
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(745, 41)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(111, 22)
        Me.TextBox27.TabIndex = 3
        '
        'ListBox9
        '
        Me.ListBox9.FormattingEnabled = True
        Me.ListBox9.ItemHeight = 15
        Me.ListBox9.Location = New System.Drawing.Point(547, 257)
        Me.ListBox9.Name = "ListBox9"
        Me.ListBox9.Size = New System.Drawing.Size(82, 49)
        Me.ListBox9.TabIndex = 1714
        Me.ListBox9.Visible = False
        '
        'ListBox8
        '
        Me.ListBox8.FormattingEnabled = True
        Me.ListBox8.ItemHeight = 15
        Me.ListBox8.Location = New System.Drawing.Point(546, 186)
        Me.ListBox8.Name = "ListBox8"
        Me.ListBox8.Size = New System.Drawing.Size(83, 49)
        Me.ListBox8.TabIndex = 1713
        Me.ListBox8.Visible = False
        '
        'ListBox7
        '
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.ItemHeight = 15
        Me.ListBox7.Location = New System.Drawing.Point(547, 125)
        Me.ListBox7.Name = "ListBox7"
        Me.ListBox7.Size = New System.Drawing.Size(82, 49)
        Me.ListBox7.Sorted = True
        Me.ListBox7.TabIndex = 1712
        Me.ListBox7.Visible = False
        '
        'ListBox6
        '
        Me.ListBox6.FormattingEnabled = True
        Me.ListBox6.ItemHeight = 15
        Me.ListBox6.Location = New System.Drawing.Point(547, 63)
        Me.ListBox6.Name = "ListBox6"
        Me.ListBox6.Size = New System.Drawing.Size(82, 49)
        Me.ListBox6.TabIndex = 1711
        Me.ListBox6.Visible = False
        '
        'ListBox5
        '
        Me.ListBox5.FormattingEnabled = True
        Me.ListBox5.ItemHeight = 15
        Me.ListBox5.Location = New System.Drawing.Point(417, 345)
        Me.ListBox5.Name = "ListBox5"
        Me.ListBox5.Size = New System.Drawing.Size(88, 49)
        Me.ListBox5.TabIndex = 1710
        Me.ListBox5.Visible = False
        '
        'ListBox4
        '
        Me.ListBox4.FormattingEnabled = True
        Me.ListBox4.ItemHeight = 15
        Me.ListBox4.Location = New System.Drawing.Point(417, 287)
        Me.ListBox4.Name = "ListBox4"
        Me.ListBox4.Size = New System.Drawing.Size(88, 49)
        Me.ListBox4.Sorted = True
        Me.ListBox4.TabIndex = 1709
        Me.ListBox4.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(344, 59)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 15)
        Me.Label20.TabIndex = 1715
        Me.Label20.Text = "分量"
        '
        'Form19
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(948, 743)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.ListBox9)
        Me.Controls.Add(Me.ListBox8)
        Me.Controls.Add(Me.ListBox7)
        Me.Controls.Add(Me.ListBox6)
        Me.Controls.Add(Me.ListBox5)
        Me.Controls.Add(Me.ListBox4)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextBox27)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox20)
        Me.Controls.Add(Me.TreeView20)
        Me.Controls.Add(Me.TreeView10)
        Me.Controls.Add(Me.TreeView19)
        Me.Controls.Add(Me.TreeView18)
        Me.Controls.Add(Me.TreeView17)
        Me.Controls.Add(Me.TreeView9)
        Me.Controls.Add(Me.TreeView8)
        Me.Controls.Add(Me.TreeView7)
        Me.Controls.Add(Me.TreeView16)
        Me.Controls.Add(Me.Button29)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.HaigoKind20)
        Me.Controls.Add(Me.TextBox34)
        Me.Controls.Add(Me.ComboBox20)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.Button28)
        Me.Controls.Add(Me.HaigoKind19)
        Me.Controls.Add(Me.TextBox32)
        Me.Controls.Add(Me.ComboBox19)
        Me.Controls.Add(Me.Button25)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.HaigoKind18)
        Me.Controls.Add(Me.TextBox30)
        Me.Controls.Add(Me.ComboBox18)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.HaigoKind17)
        Me.Controls.Add(Me.TextBox28)
        Me.Controls.Add(Me.ComboBox17)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.HaigoKind16)
        Me.Controls.Add(Me.TextBox26)
        Me.Controls.Add(Me.ComboBox16)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox24)
        Me.Controls.Add(Me.TextBox23)
        Me.Controls.Add(Me.TextBox22)
        Me.Controls.Add(Me.TextBox25)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TreeView15)
        Me.Controls.Add(Me.TreeView14)
        Me.Controls.Add(Me.TreeView13)
        Me.Controls.Add(Me.TreeView12)
        Me.Controls.Add(Me.TreeView11)
        Me.Controls.Add(Me.TreeView6)
        Me.Controls.Add(Me.TreeView5)
        Me.Controls.Add(Me.TreeView4)
        Me.Controls.Add(Me.TreeView3)
        Me.Controls.Add(Me.TreeView2)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.TextBox53)
        Me.Controls.Add(Me.TextBox52)
        Me.Controls.Add(Me.TextBox51)
        Me.Controls.Add(Me.TextBox54)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.ComboBox29)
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
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label23)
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
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label1)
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
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ListBox3)
        Me.Controls.Add(Me.ListBox2)
        Me.Controls.Add(Me.TextBox56)
        Me.Controls.Add(Me.TextBox55)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBox21)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form19"
        Me.Text = "単品料理の修正・削除"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
