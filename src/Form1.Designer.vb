<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button9 = New System.Windows.Forms.Button
        Me.CheckBox04 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CheckBox03 = New System.Windows.Forms.CheckBox
        Me.CheckBox01 = New System.Windows.Forms.CheckBox
        Me.CheckBox02 = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button6 = New System.Windows.Forms.Button
        Me.CheckBox14 = New System.Windows.Forms.CheckBox
        Me.CheckBox11 = New System.Windows.Forms.CheckBox
        Me.CheckBox13 = New System.Windows.Forms.CheckBox
        Me.CheckBox12 = New System.Windows.Forms.CheckBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Button7 = New System.Windows.Forms.Button
        Me.RadioButton204 = New System.Windows.Forms.RadioButton
        Me.RadioButton201 = New System.Windows.Forms.RadioButton
        Me.RadioButton207 = New System.Windows.Forms.RadioButton
        Me.RadioButton205 = New System.Windows.Forms.RadioButton
        Me.RadioButton203 = New System.Windows.Forms.RadioButton
        Me.RadioButton206 = New System.Windows.Forms.RadioButton
        Me.RadioButton202 = New System.Windows.Forms.RadioButton
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button8 = New System.Windows.Forms.Button
        Me.RadioButton305 = New System.Windows.Forms.RadioButton
        Me.RadioButton301 = New System.Windows.Forms.RadioButton
        Me.RadioButton303 = New System.Windows.Forms.RadioButton
        Me.RadioButton302 = New System.Windows.Forms.RadioButton
        Me.RadioButton304 = New System.Windows.Forms.RadioButton
        Me.RadioButton309 = New System.Windows.Forms.RadioButton
        Me.RadioButton308 = New System.Windows.Forms.RadioButton
        Me.RadioButton307 = New System.Windows.Forms.RadioButton
        Me.RadioButton306 = New System.Windows.Forms.RadioButton
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 20.0!)
        Me.Label1.Location = New System.Drawing.Point(358, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(201, 27)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "数学计算出题器"
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(769, 498)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(132, 35)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "打印"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(35, 276)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(705, 267)
        Me.RichTextBox1.TabIndex = 5
        Me.RichTextBox1.Text = ""
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Location = New System.Drawing.Point(769, 347)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(132, 35)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "显示答案"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Location = New System.Drawing.Point(769, 405)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(132, 35)
        Me.Button5.TabIndex = 7
        Me.Button5.Text = "显示原题"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(35, 153)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(888, 117)
        Me.TabControl1.TabIndex = 8
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.CheckBox04)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.CheckBox03)
        Me.TabPage1.Controls.Add(Me.CheckBox01)
        Me.TabPage1.Controls.Add(Me.CheckBox02)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(880, 91)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "幼儿园"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(730, 35)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(132, 35)
        Me.Button9.TabIndex = 11
        Me.Button9.Text = "生成试卷"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'CheckBox04
        '
        Me.CheckBox04.AutoSize = True
        Me.CheckBox04.Location = New System.Drawing.Point(237, 40)
        Me.CheckBox04.Name = "CheckBox04"
        Me.CheckBox04.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox04.TabIndex = 0
        Me.CheckBox04.Text = "÷"
        Me.CheckBox04.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(294, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(360, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "说明：因幼儿园题目区间小，出题可能会有重复。"
        '
        'CheckBox03
        '
        Me.CheckBox03.AutoSize = True
        Me.CheckBox03.Location = New System.Drawing.Point(164, 40)
        Me.CheckBox03.Name = "CheckBox03"
        Me.CheckBox03.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox03.TabIndex = 0
        Me.CheckBox03.Text = "×"
        Me.CheckBox03.UseVisualStyleBackColor = True
        '
        'CheckBox01
        '
        Me.CheckBox01.AutoSize = True
        Me.CheckBox01.Location = New System.Drawing.Point(32, 40)
        Me.CheckBox01.Name = "CheckBox01"
        Me.CheckBox01.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox01.TabIndex = 0
        Me.CheckBox01.Text = "＋"
        Me.CheckBox01.UseVisualStyleBackColor = True
        '
        'CheckBox02
        '
        Me.CheckBox02.AutoSize = True
        Me.CheckBox02.Location = New System.Drawing.Point(104, 40)
        Me.CheckBox02.Name = "CheckBox02"
        Me.CheckBox02.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox02.TabIndex = 0
        Me.CheckBox02.Text = "－"
        Me.CheckBox02.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.CheckBox14)
        Me.TabPage2.Controls.Add(Me.CheckBox11)
        Me.TabPage2.Controls.Add(Me.CheckBox13)
        Me.TabPage2.Controls.Add(Me.CheckBox12)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(880, 91)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "一年级"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(730, 35)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(132, 35)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "生成试卷"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Location = New System.Drawing.Point(237, 40)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox14.TabIndex = 0
        Me.CheckBox14.Text = "÷"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.Location = New System.Drawing.Point(32, 40)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox11.TabIndex = 0
        Me.CheckBox11.Text = "＋"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Location = New System.Drawing.Point(164, 40)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox13.TabIndex = 0
        Me.CheckBox13.Text = "×"
        Me.CheckBox13.UseVisualStyleBackColor = True
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Location = New System.Drawing.Point(104, 40)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(36, 16)
        Me.CheckBox12.TabIndex = 0
        Me.CheckBox12.Text = "－"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button7)
        Me.TabPage3.Controls.Add(Me.RadioButton204)
        Me.TabPage3.Controls.Add(Me.RadioButton201)
        Me.TabPage3.Controls.Add(Me.RadioButton207)
        Me.TabPage3.Controls.Add(Me.RadioButton205)
        Me.TabPage3.Controls.Add(Me.RadioButton203)
        Me.TabPage3.Controls.Add(Me.RadioButton206)
        Me.TabPage3.Controls.Add(Me.RadioButton202)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(880, 91)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "二年级"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(730, 35)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(132, 35)
        Me.Button7.TabIndex = 5
        Me.Button7.Text = "生成试卷"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'RadioButton204
        '
        Me.RadioButton204.AutoSize = True
        Me.RadioButton204.Location = New System.Drawing.Point(340, 19)
        Me.RadioButton204.Name = "RadioButton204"
        Me.RadioButton204.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton204.TabIndex = 2
        Me.RadioButton204.Text = "1000以内乘除法"
        Me.RadioButton204.UseVisualStyleBackColor = True
        '
        'RadioButton201
        '
        Me.RadioButton201.AutoSize = True
        Me.RadioButton201.Checked = True
        Me.RadioButton201.Location = New System.Drawing.Point(23, 19)
        Me.RadioButton201.Name = "RadioButton201"
        Me.RadioButton201.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton201.TabIndex = 1
        Me.RadioButton201.TabStop = True
        Me.RadioButton201.Text = "加减混合"
        Me.RadioButton201.UseVisualStyleBackColor = True
        '
        'RadioButton207
        '
        Me.RadioButton207.AutoSize = True
        Me.RadioButton207.Location = New System.Drawing.Point(295, 54)
        Me.RadioButton207.Name = "RadioButton207"
        Me.RadioButton207.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton207.TabIndex = 2
        Me.RadioButton207.Text = "1000以内加减法"
        Me.RadioButton207.UseVisualStyleBackColor = True
        '
        'RadioButton205
        '
        Me.RadioButton205.AutoSize = True
        Me.RadioButton205.Location = New System.Drawing.Point(23, 54)
        Me.RadioButton205.Name = "RadioButton205"
        Me.RadioButton205.Size = New System.Drawing.Size(83, 16)
        Me.RadioButton205.TabIndex = 1
        Me.RadioButton205.Text = "九九表乘法"
        Me.RadioButton205.UseVisualStyleBackColor = True
        '
        'RadioButton203
        '
        Me.RadioButton203.AutoSize = True
        Me.RadioButton203.Location = New System.Drawing.Point(231, 19)
        Me.RadioButton203.Name = "RadioButton203"
        Me.RadioButton203.Size = New System.Drawing.Size(71, 16)
        Me.RadioButton203.TabIndex = 1
        Me.RadioButton203.Text = "加减进阶"
        Me.RadioButton203.UseVisualStyleBackColor = True
        '
        'RadioButton206
        '
        Me.RadioButton206.AutoSize = True
        Me.RadioButton206.Location = New System.Drawing.Point(131, 55)
        Me.RadioButton206.Name = "RadioButton206"
        Me.RadioButton206.Size = New System.Drawing.Size(149, 16)
        Me.RadioButton206.TabIndex = 1
        Me.RadioButton206.Text = "100以内除法（含余数）"
        Me.RadioButton206.UseVisualStyleBackColor = True
        '
        'RadioButton202
        '
        Me.RadioButton202.AutoSize = True
        Me.RadioButton202.Location = New System.Drawing.Point(131, 19)
        Me.RadioButton202.Name = "RadioButton202"
        Me.RadioButton202.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton202.TabIndex = 1
        Me.RadioButton202.Text = "A×B±C"
        Me.RadioButton202.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.CheckBox1)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Controls.Add(Me.RadioButton305)
        Me.TabPage4.Controls.Add(Me.RadioButton301)
        Me.TabPage4.Controls.Add(Me.RadioButton303)
        Me.TabPage4.Controls.Add(Me.RadioButton302)
        Me.TabPage4.Controls.Add(Me.RadioButton304)
        Me.TabPage4.Controls.Add(Me.RadioButton309)
        Me.TabPage4.Controls.Add(Me.RadioButton308)
        Me.TabPage4.Controls.Add(Me.RadioButton307)
        Me.TabPage4.Controls.Add(Me.RadioButton306)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(880, 91)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "三年级"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(601, 19)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1.TabIndex = 7
        Me.CheckBox1.Text = "竖式计算"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(257, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(431, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "说明：2位数加减法是100以内，3位数加减法是1000以内。上面的难度选择无效。"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(730, 35)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(132, 35)
        Me.Button8.TabIndex = 5
        Me.Button8.Text = "生成试卷"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'RadioButton305
        '
        Me.RadioButton305.AutoSize = True
        Me.RadioButton305.Location = New System.Drawing.Point(18, 52)
        Me.RadioButton305.Name = "RadioButton305"
        Me.RadioButton305.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton305.TabIndex = 2
        Me.RadioButton305.Text = "2个3位数加减法"
        Me.RadioButton305.UseVisualStyleBackColor = True
        '
        'RadioButton301
        '
        Me.RadioButton301.AutoSize = True
        Me.RadioButton301.Checked = True
        Me.RadioButton301.Location = New System.Drawing.Point(18, 19)
        Me.RadioButton301.Name = "RadioButton301"
        Me.RadioButton301.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton301.TabIndex = 1
        Me.RadioButton301.TabStop = True
        Me.RadioButton301.Text = "2个2位数加减法"
        Me.RadioButton301.UseVisualStyleBackColor = True
        '
        'RadioButton303
        '
        Me.RadioButton303.AutoSize = True
        Me.RadioButton303.Location = New System.Drawing.Point(283, 18)
        Me.RadioButton303.Name = "RadioButton303"
        Me.RadioButton303.Size = New System.Drawing.Size(143, 16)
        Me.RadioButton303.TabIndex = 1
        Me.RadioButton303.Text = "2个2位数不进位加减法"
        Me.RadioButton303.UseVisualStyleBackColor = True
        '
        'RadioButton302
        '
        Me.RadioButton302.AutoSize = True
        Me.RadioButton302.Location = New System.Drawing.Point(135, 19)
        Me.RadioButton302.Name = "RadioButton302"
        Me.RadioButton302.Size = New System.Drawing.Size(131, 16)
        Me.RadioButton302.TabIndex = 1
        Me.RadioButton302.Text = "2个2位数进位加减法"
        Me.RadioButton302.UseVisualStyleBackColor = True
        '
        'RadioButton304
        '
        Me.RadioButton304.AutoSize = True
        Me.RadioButton304.Location = New System.Drawing.Point(455, 19)
        Me.RadioButton304.Name = "RadioButton304"
        Me.RadioButton304.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton304.TabIndex = 1
        Me.RadioButton304.Text = "3个2位数加减法"
        Me.RadioButton304.UseVisualStyleBackColor = True
        '
        'RadioButton309
        '
        Me.RadioButton309.AutoSize = True
        Me.RadioButton309.Location = New System.Drawing.Point(561, 51)
        Me.RadioButton309.Name = "RadioButton309"
        Me.RadioButton309.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton309.TabIndex = 1
        Me.RadioButton309.Text = "？？ × ？？"
        Me.RadioButton309.UseVisualStyleBackColor = True
        '
        'RadioButton308
        '
        Me.RadioButton308.AutoSize = True
        Me.RadioButton308.Location = New System.Drawing.Point(417, 52)
        Me.RadioButton308.Name = "RadioButton308"
        Me.RadioButton308.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton308.TabIndex = 1
        Me.RadioButton308.Text = "？？？ ÷ ？"
        Me.RadioButton308.UseVisualStyleBackColor = True
        '
        'RadioButton307
        '
        Me.RadioButton307.AutoSize = True
        Me.RadioButton307.Location = New System.Drawing.Point(277, 52)
        Me.RadioButton307.Name = "RadioButton307"
        Me.RadioButton307.Size = New System.Drawing.Size(95, 16)
        Me.RadioButton307.TabIndex = 1
        Me.RadioButton307.Text = "？？？ × ？"
        Me.RadioButton307.UseVisualStyleBackColor = True
        '
        'RadioButton306
        '
        Me.RadioButton306.AutoSize = True
        Me.RadioButton306.Location = New System.Drawing.Point(136, 52)
        Me.RadioButton306.Name = "RadioButton306"
        Me.RadioButton306.Size = New System.Drawing.Size(107, 16)
        Me.RadioButton306.TabIndex = 1
        Me.RadioButton306.Text = "3个3位数加减法"
        Me.RadioButton306.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(880, 91)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "四年级"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(235, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "待补充……"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Label4)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(880, 91)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "五年级"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(235, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "待补充……"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label6)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(880, 91)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "六年级"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(235, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "待补充……"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton7)
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Location = New System.Drawing.Point(453, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(287, 74)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "题目数量"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(209, 34)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.Text = "20道"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(120, 34)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(53, 16)
        Me.RadioButton6.TabIndex = 0
        Me.RadioButton6.Text = "100道"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(27, 34)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "50道"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(37, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(387, 74)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "选择题目难度"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(296, 34)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.Text = "100以内"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(206, 34)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.Text = "50以内"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(112, 34)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.Text = "20以内"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(25, 34)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "10以内"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(769, 82)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 44)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "自定义标题"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(769, 287)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(132, 35)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "清  空"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 553)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "计算题出题器3.2        By     【示例工作室】"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
