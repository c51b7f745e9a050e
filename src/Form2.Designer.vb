<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboBox29 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.OpenFileDialog1.Filter = "すべてのファイル|*|jpg|*.jpg|gif|*.gif|bmp|*.bmp"
        Me.OpenFileDialog1.Title = "画像ファイルの選択"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "原材料名"
        Me.TextBox1.Location = New System.Drawing.Point(130, 13)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 22)
        Me.TextBox1.TabIndex = 0
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(350, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "ゲンザイリョウメイ"
        Me.TextBox2.Location = New System.Drawing.Point(490, 13)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(180, 22)
        Me.TextBox2.TabIndex = 1
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(13, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "分類"
        Me.ComboBox29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox29.Location = New System.Drawing.Point(130, 43)
        Me.ComboBox29.Name = "ComboBox29"
        Me.ComboBox29.Size = New System.Drawing.Size(200, 23)
        Me.ComboBox29.TabIndex = 2
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(350, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "歩留まり"
        Me.TextBox25.Location = New System.Drawing.Point(490, 43)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(60, 22)
        Me.TextBox25.TabIndex = 3
        Me.TextBox25.Text = "100"
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(555, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "%"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "税率"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Items.AddRange(New Object() {"8%", "10%"})
        Me.ComboBox1.Location = New System.Drawing.Point(130, 73)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(80, 23)
        Me.ComboBox1.TabIndex = 4
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(130, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "数値"
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(230, 106)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "基準量(g)"
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 131)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "価格(円)"
        Me.TextBox5.Location = New System.Drawing.Point(130, 128)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(90, 22)
        Me.TextBox5.TabIndex = 5
        Me.TextBox6.Location = New System.Drawing.Point(230, 128)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(90, 22)
        Me.TextBox6.TabIndex = 6
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 159)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "熱量(kcal)"
        Me.TextBox7.Location = New System.Drawing.Point(130, 156)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(90, 22)
        Me.TextBox7.TabIndex = 7
        Me.TextBox8.Location = New System.Drawing.Point(230, 156)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(90, 22)
        Me.TextBox8.TabIndex = 8
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 187)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "脂質(g)"
        Me.TextBox9.Location = New System.Drawing.Point(130, 184)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(90, 22)
        Me.TextBox9.TabIndex = 9
        Me.TextBox10.Location = New System.Drawing.Point(230, 184)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(90, 22)
        Me.TextBox10.TabIndex = 10
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(13, 215)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "食物繊維総量(g)"
        Me.TextBox11.Location = New System.Drawing.Point(130, 212)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(90, 22)
        Me.TextBox11.TabIndex = 11
        Me.TextBox12.Location = New System.Drawing.Point(230, 212)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(90, 22)
        Me.TextBox12.TabIndex = 12
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 243)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "食塩相当量(g)"
        Me.TextBox13.Location = New System.Drawing.Point(130, 240)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(90, 22)
        Me.TextBox13.TabIndex = 13
        Me.TextBox14.Location = New System.Drawing.Point(230, 240)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(90, 22)
        Me.TextBox14.TabIndex = 14
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 271)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "たんぱく質(g)"
        Me.TextBox15.Location = New System.Drawing.Point(130, 268)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(90, 22)
        Me.TextBox15.TabIndex = 15
        Me.TextBox16.Location = New System.Drawing.Point(230, 268)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(90, 22)
        Me.TextBox16.TabIndex = 16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 299)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "炭水化物(g)"
        Me.TextBox17.Location = New System.Drawing.Point(130, 296)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(90, 22)
        Me.TextBox17.TabIndex = 17
        Me.TextBox18.Location = New System.Drawing.Point(230, 296)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(90, 22)
        Me.TextBox18.TabIndex = 18
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(13, 327)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "予備項目1"
        Me.TextBox19.Location = New System.Drawing.Point(130, 324)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(90, 22)
        Me.TextBox19.TabIndex = 19
        Me.TextBox20.Location = New System.Drawing.Point(230, 324)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(90, 22)
        Me.TextBox20.TabIndex = 20
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 355)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "予備項目2"
        Me.TextBox21.Location = New System.Drawing.Point(130, 352)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(90, 22)
        Me.TextBox21.TabIndex = 21
        Me.TextBox22.Location = New System.Drawing.Point(230, 352)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(90, 22)
        Me.TextBox22.TabIndex = 22
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(13, 383)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "予備項目3"
        Me.TextBox23.Location = New System.Drawing.Point(130, 380)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(90, 22)
        Me.TextBox23.TabIndex = 23
        Me.TextBox24.Location = New System.Drawing.Point(230, 380)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(90, 22)
        Me.TextBox24.TabIndex = 24
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(350, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "説明文"
        Me.TextBox3.Location = New System.Drawing.Point(350, 128)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(320, 100)
        Me.TextBox3.TabIndex = 25
        Me.TextBox3.Multiline = True
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(350, 240)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "画像"
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(350, 260)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(150, 120)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabStop = False
        Me.Button2.Location = New System.Drawing.Point(510, 260)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(160, 29)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "画像ファイルの選択(&G)"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button4.Location = New System.Drawing.Point(510, 295)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(160, 29)
        Me.Button4.TabIndex = 27
        Me.Button4.Text = "画像ファイルの削除(&N)"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button1.Location = New System.Drawing.Point(350, 420)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(127, 29)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "登録(&S)"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button3.Location = New System.Drawing.Point(543, 420)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(127, 29)
        Me.Button3.TabIndex = 29
        Me.Button3.Text = "閉じる(&C)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Form2
        '
        Me.ClientSize = New System.Drawing.Size(690, 465)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.ComboBox29)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox25)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBox15)
        Me.Controls.Add(Me.TextBox16)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TextBox17)
        Me.Controls.Add(Me.TextBox18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TextBox19)
        Me.Controls.Add(Me.TextBox20)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.TextBox22)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextBox23)
        Me.Controls.Add(Me.TextBox24)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Name = "Form2"
        Me.Text = "原材料の登録"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboBox29 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
End Class
