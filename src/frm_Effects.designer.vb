Partial Class frm_Effects
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Effects))
        Me.txt_Information = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmd_Apply_FSX = New System.Windows.Forms.Button()
        Me.cmd_Load_FSX = New System.Windows.Forms.Button()
        Me.chk_FSX_R_10 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_11 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_R_8 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_R_9 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_R_7 = New System.Windows.Forms.CheckBox()
        Me.txt_FSX_10 = New System.Windows.Forms.TextBox()
        Me.txt_FSX_8 = New System.Windows.Forms.TextBox()
        Me.txt_FSX_9 = New System.Windows.Forms.TextBox()
        Me.chk_FSX_10 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_8 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_9 = New System.Windows.Forms.CheckBox()
        Me.txt_FSX_7 = New System.Windows.Forms.TextBox()
        Me.chk_FSX_7 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_R_6 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_R_5 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_R_4 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_R_3 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_R_2 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_R_1 = New System.Windows.Forms.CheckBox()
        Me.txt_FSX_6 = New System.Windows.Forms.TextBox()
        Me.txt_FSX_5 = New System.Windows.Forms.TextBox()
        Me.txt_FSX_4 = New System.Windows.Forms.TextBox()
        Me.txt_FSX_3 = New System.Windows.Forms.TextBox()
        Me.txt_FSX_2 = New System.Windows.Forms.TextBox()
        Me.txt_FSX_1 = New System.Windows.Forms.TextBox()
        Me.chk_FSX_6 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_5 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_4 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_3 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_2 = New System.Windows.Forms.CheckBox()
        Me.chk_FSX_1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chk_FS9_7 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_8 = New System.Windows.Forms.CheckBox()
        Me.txt_FS9_7 = New System.Windows.Forms.TextBox()
        Me.chk_FS9_R_7 = New System.Windows.Forms.CheckBox()
        Me.txt_FS9_8 = New System.Windows.Forms.TextBox()
        Me.chk_FS9_R_8 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_9 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_10 = New System.Windows.Forms.CheckBox()
        Me.cmd_Apply_FS9 = New System.Windows.Forms.Button()
        Me.chk_FS9_R_10 = New System.Windows.Forms.CheckBox()
        Me.txt_FS9_4 = New System.Windows.Forms.TextBox()
        Me.chk_FS9_R_9 = New System.Windows.Forms.CheckBox()
        Me.cmd_Load_FS9 = New System.Windows.Forms.Button()
        Me.txt_FS9_9 = New System.Windows.Forms.TextBox()
        Me.txt_FS9_10 = New System.Windows.Forms.TextBox()
        Me.chk_FS9_1 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_11 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_2 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_3 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_4 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_5 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_6 = New System.Windows.Forms.CheckBox()
        Me.txt_FS9_1 = New System.Windows.Forms.TextBox()
        Me.txt_FS9_2 = New System.Windows.Forms.TextBox()
        Me.txt_FS9_3 = New System.Windows.Forms.TextBox()
        Me.txt_FS9_5 = New System.Windows.Forms.TextBox()
        Me.txt_FS9_6 = New System.Windows.Forms.TextBox()
        Me.chk_FS9_R_1 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_R_2 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_R_6 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_R_3 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_R_5 = New System.Windows.Forms.CheckBox()
        Me.chk_FS9_R_4 = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cmd_Apply_P3D = New System.Windows.Forms.Button()
        Me.cmd_Load_P3D = New System.Windows.Forms.Button()
        Me.chk_P3D_1 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_27 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_2 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_26 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_3 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_25 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_4 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_24 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_5 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_23 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_6 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_22 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_7 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_21 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_8 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_20 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_9 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_19 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_10 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_18 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_11 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_17 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_12 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_16 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_13 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_15 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_14 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_14 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_27 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_1 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_26 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_R_13 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_25 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_2 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_24 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_R_12 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_23 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_3 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_22 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_R_11 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_21 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_4 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_20 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_R_10 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_19 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_5 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_18 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_R_9 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_17 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_6 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_16 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_R_8 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_15 = New System.Windows.Forms.TextBox()
        Me.txt_P3D_7 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_28 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_7 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_27 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_8 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_26 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_6 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_25 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_9 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_24 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_5 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_23 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_10 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_22 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_4 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_21 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_11 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_20 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_3 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_19 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_12 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_18 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_2 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_17 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_13 = New System.Windows.Forms.TextBox()
        Me.chk_P3D_16 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_R_1 = New System.Windows.Forms.CheckBox()
        Me.chk_P3D_15 = New System.Windows.Forms.CheckBox()
        Me.txt_P3D_14 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_Information
        '
        Me.txt_Information.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_Information.ForeColor = System.Drawing.Color.Red
        Me.txt_Information.Location = New System.Drawing.Point(12, 7)
        Me.txt_Information.Name = "txt_Information"
        Me.txt_Information.Size = New System.Drawing.Size(707, 20)
        Me.txt_Information.TabIndex = 0
        Me.txt_Information.TabStop = False
        Me.txt_Information.Text = "Make sure to apply only effects to this aircraft that are compatible with the fli" & _
            "ght simulator you intend to use this aircraft with!!!"
        Me.txt_Information.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 36)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(707, 448)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(699, 422)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "FS9/FSX"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmd_Apply_FSX)
        Me.GroupBox1.Controls.Add(Me.cmd_Load_FSX)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_10)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_11)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_8)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_9)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_7)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_10)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_8)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_9)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_10)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_8)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_9)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_7)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_7)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_6)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_5)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_4)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_3)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_2)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_R_1)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_6)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_5)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_4)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_3)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_2)
        Me.GroupBox1.Controls.Add(Me.txt_FSX_1)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_6)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_5)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_4)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_3)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_2)
        Me.GroupBox1.Controls.Add(Me.chk_FSX_1)
        Me.GroupBox1.Location = New System.Drawing.Point(351, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 332)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "FSX Effects"
        '
        'cmd_Apply_FSX
        '
        Me.cmd_Apply_FSX.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_Apply_FSX.Location = New System.Drawing.Point(183, 292)
        Me.cmd_Apply_FSX.Name = "cmd_Apply_FSX"
        Me.cmd_Apply_FSX.Size = New System.Drawing.Size(133, 26)
        Me.cmd_Apply_FSX.TabIndex = 137
        Me.cmd_Apply_FSX.Text = "Apply Effects"
        Me.ToolTip1.SetToolTip(Me.cmd_Apply_FSX, "Apply Effects to current aircraft.cfg")
        Me.cmd_Apply_FSX.UseVisualStyleBackColor = False
        '
        'cmd_Load_FSX
        '
        Me.cmd_Load_FSX.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_Load_FSX.Location = New System.Drawing.Point(23, 292)
        Me.cmd_Load_FSX.Name = "cmd_Load_FSX"
        Me.cmd_Load_FSX.Size = New System.Drawing.Size(133, 26)
        Me.cmd_Load_FSX.TabIndex = 136
        Me.cmd_Load_FSX.Text = "Load Effects"
        Me.ToolTip1.SetToolTip(Me.cmd_Load_FSX, "Load Effects as defined in currect aircraft.cfg")
        Me.cmd_Load_FSX.UseVisualStyleBackColor = False
        '
        'chk_FSX_R_10
        '
        Me.chk_FSX_R_10.AutoSize = True
        Me.chk_FSX_R_10.Location = New System.Drawing.Point(301, 233)
        Me.chk_FSX_R_10.Name = "chk_FSX_R_10"
        Me.chk_FSX_R_10.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_10.TabIndex = 88
        Me.chk_FSX_R_10.UseVisualStyleBackColor = True
        '
        'chk_FSX_11
        '
        Me.chk_FSX_11.AutoSize = True
        Me.chk_FSX_11.Checked = True
        Me.chk_FSX_11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_FSX_11.Location = New System.Drawing.Point(23, 256)
        Me.chk_FSX_11.Name = "chk_FSX_11"
        Me.chk_FSX_11.Size = New System.Drawing.Size(179, 17)
        Me.chk_FSX_11.TabIndex = 83
        Me.chk_FSX_11.Text = "windshield_rain_effect_available"
        Me.chk_FSX_11.UseVisualStyleBackColor = True
        '
        'chk_FSX_R_8
        '
        Me.chk_FSX_R_8.AutoSize = True
        Me.chk_FSX_R_8.Location = New System.Drawing.Point(301, 187)
        Me.chk_FSX_R_8.Name = "chk_FSX_R_8"
        Me.chk_FSX_R_8.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_8.TabIndex = 85
        Me.chk_FSX_R_8.UseVisualStyleBackColor = True
        '
        'chk_FSX_R_9
        '
        Me.chk_FSX_R_9.AutoSize = True
        Me.chk_FSX_R_9.Location = New System.Drawing.Point(301, 210)
        Me.chk_FSX_R_9.Name = "chk_FSX_R_9"
        Me.chk_FSX_R_9.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_9.TabIndex = 87
        Me.chk_FSX_R_9.UseVisualStyleBackColor = True
        '
        'chk_FSX_R_7
        '
        Me.chk_FSX_R_7.AutoSize = True
        Me.chk_FSX_R_7.Location = New System.Drawing.Point(301, 164)
        Me.chk_FSX_R_7.Name = "chk_FSX_R_7"
        Me.chk_FSX_R_7.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_7.TabIndex = 85
        Me.chk_FSX_R_7.UseVisualStyleBackColor = True
        '
        'txt_FSX_10
        '
        Me.txt_FSX_10.Location = New System.Drawing.Point(156, 231)
        Me.txt_FSX_10.Name = "txt_FSX_10"
        Me.txt_FSX_10.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_10.TabIndex = 86
        Me.txt_FSX_10.Text = "fx_WheelWetSpray"
        '
        'txt_FSX_8
        '
        Me.txt_FSX_8.Location = New System.Drawing.Point(156, 185)
        Me.txt_FSX_8.Name = "txt_FSX_8"
        Me.txt_FSX_8.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_8.TabIndex = 84
        Me.txt_FSX_8.Text = "fx_snowtrack"
        '
        'txt_FSX_9
        '
        Me.txt_FSX_9.Location = New System.Drawing.Point(156, 208)
        Me.txt_FSX_9.Name = "txt_FSX_9"
        Me.txt_FSX_9.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_9.TabIndex = 85
        Me.txt_FSX_9.Text = "fx_WheelSnowSpray"
        '
        'chk_FSX_10
        '
        Me.chk_FSX_10.AutoSize = True
        Me.chk_FSX_10.Location = New System.Drawing.Point(23, 233)
        Me.chk_FSX_10.Name = "chk_FSX_10"
        Me.chk_FSX_10.Size = New System.Drawing.Size(104, 17)
        Me.chk_FSX_10.TabIndex = 84
        Me.chk_FSX_10.Text = "WheelWetSpray"
        Me.chk_FSX_10.UseVisualStyleBackColor = True
        '
        'chk_FSX_8
        '
        Me.chk_FSX_8.AutoSize = True
        Me.chk_FSX_8.Location = New System.Drawing.Point(23, 187)
        Me.chk_FSX_8.Name = "chk_FSX_8"
        Me.chk_FSX_8.Size = New System.Drawing.Size(81, 17)
        Me.chk_FSX_8.TabIndex = 83
        Me.chk_FSX_8.Text = "SnowTrack"
        Me.chk_FSX_8.UseVisualStyleBackColor = True
        '
        'chk_FSX_9
        '
        Me.chk_FSX_9.AutoSize = True
        Me.chk_FSX_9.Location = New System.Drawing.Point(23, 210)
        Me.chk_FSX_9.Name = "chk_FSX_9"
        Me.chk_FSX_9.Size = New System.Drawing.Size(111, 17)
        Me.chk_FSX_9.TabIndex = 83
        Me.chk_FSX_9.Text = "WheelSnowSpray"
        Me.chk_FSX_9.UseVisualStyleBackColor = True
        '
        'txt_FSX_7
        '
        Me.txt_FSX_7.Location = New System.Drawing.Point(156, 162)
        Me.txt_FSX_7.Name = "txt_FSX_7"
        Me.txt_FSX_7.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_7.TabIndex = 84
        Me.txt_FSX_7.Text = "fx_engfire"
        '
        'chk_FSX_7
        '
        Me.chk_FSX_7.AutoSize = True
        Me.chk_FSX_7.Location = New System.Drawing.Point(23, 164)
        Me.chk_FSX_7.Name = "chk_FSX_7"
        Me.chk_FSX_7.Size = New System.Drawing.Size(76, 17)
        Me.chk_FSX_7.TabIndex = 83
        Me.chk_FSX_7.Text = "EngineFire"
        Me.chk_FSX_7.UseVisualStyleBackColor = True
        '
        'chk_FSX_R_6
        '
        Me.chk_FSX_R_6.AutoSize = True
        Me.chk_FSX_R_6.Checked = True
        Me.chk_FSX_R_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_FSX_R_6.Location = New System.Drawing.Point(301, 141)
        Me.chk_FSX_R_6.Name = "chk_FSX_R_6"
        Me.chk_FSX_R_6.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_6.TabIndex = 95
        Me.chk_FSX_R_6.UseVisualStyleBackColor = True
        '
        'chk_FSX_R_5
        '
        Me.chk_FSX_R_5.AutoSize = True
        Me.chk_FSX_R_5.Checked = True
        Me.chk_FSX_R_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_FSX_R_5.Location = New System.Drawing.Point(301, 118)
        Me.chk_FSX_R_5.Name = "chk_FSX_R_5"
        Me.chk_FSX_R_5.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_5.TabIndex = 93
        Me.chk_FSX_R_5.UseVisualStyleBackColor = True
        '
        'chk_FSX_R_4
        '
        Me.chk_FSX_R_4.AutoSize = True
        Me.chk_FSX_R_4.Location = New System.Drawing.Point(301, 95)
        Me.chk_FSX_R_4.Name = "chk_FSX_R_4"
        Me.chk_FSX_R_4.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_4.TabIndex = 92
        Me.chk_FSX_R_4.UseVisualStyleBackColor = True
        '
        'chk_FSX_R_3
        '
        Me.chk_FSX_R_3.AutoSize = True
        Me.chk_FSX_R_3.Location = New System.Drawing.Point(301, 72)
        Me.chk_FSX_R_3.Name = "chk_FSX_R_3"
        Me.chk_FSX_R_3.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_3.TabIndex = 91
        Me.chk_FSX_R_3.UseVisualStyleBackColor = True
        '
        'chk_FSX_R_2
        '
        Me.chk_FSX_R_2.AutoSize = True
        Me.chk_FSX_R_2.Location = New System.Drawing.Point(301, 49)
        Me.chk_FSX_R_2.Name = "chk_FSX_R_2"
        Me.chk_FSX_R_2.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_2.TabIndex = 89
        Me.chk_FSX_R_2.UseVisualStyleBackColor = True
        '
        'chk_FSX_R_1
        '
        Me.chk_FSX_R_1.AutoSize = True
        Me.chk_FSX_R_1.Location = New System.Drawing.Point(301, 26)
        Me.chk_FSX_R_1.Name = "chk_FSX_R_1"
        Me.chk_FSX_R_1.Size = New System.Drawing.Size(15, 14)
        Me.chk_FSX_R_1.TabIndex = 67
        Me.chk_FSX_R_1.UseVisualStyleBackColor = True
        '
        'txt_FSX_6
        '
        Me.txt_FSX_6.Location = New System.Drawing.Point(156, 139)
        Me.txt_FSX_6.Name = "txt_FSX_6"
        Me.txt_FSX_6.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_6.TabIndex = 85
        Me.txt_FSX_6.Text = "fx_engstrt"
        '
        'txt_FSX_5
        '
        Me.txt_FSX_5.Location = New System.Drawing.Point(156, 116)
        Me.txt_FSX_5.Name = "txt_FSX_5"
        Me.txt_FSX_5.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_5.TabIndex = 83
        Me.txt_FSX_5.Text = "fx_tchdwn"
        '
        'txt_FSX_4
        '
        Me.txt_FSX_4.Location = New System.Drawing.Point(156, 93)
        Me.txt_FSX_4.Name = "txt_FSX_4"
        Me.txt_FSX_4.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_4.TabIndex = 82
        Me.txt_FSX_4.Text = "fx_sparks"
        '
        'txt_FSX_3
        '
        Me.txt_FSX_3.Location = New System.Drawing.Point(156, 70)
        Me.txt_FSX_3.Name = "txt_FSX_3"
        Me.txt_FSX_3.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_3.TabIndex = 81
        Me.txt_FSX_3.Text = "fx_tchdrt"
        '
        'txt_FSX_2
        '
        Me.txt_FSX_2.Location = New System.Drawing.Point(156, 47)
        Me.txt_FSX_2.Name = "txt_FSX_2"
        Me.txt_FSX_2.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_2.TabIndex = 79
        Me.txt_FSX_2.Text = "fx_spray"
        '
        'txt_FSX_1
        '
        Me.txt_FSX_1.Location = New System.Drawing.Point(156, 24)
        Me.txt_FSX_1.Name = "txt_FSX_1"
        Me.txt_FSX_1.Size = New System.Drawing.Size(139, 20)
        Me.txt_FSX_1.TabIndex = 78
        Me.txt_FSX_1.Text = "fx_wake"
        '
        'chk_FSX_6
        '
        Me.chk_FSX_6.AutoSize = True
        Me.chk_FSX_6.Location = New System.Drawing.Point(23, 141)
        Me.chk_FSX_6.Name = "chk_FSX_6"
        Me.chk_FSX_6.Size = New System.Drawing.Size(58, 17)
        Me.chk_FSX_6.TabIndex = 74
        Me.chk_FSX_6.Text = "startup"
        Me.chk_FSX_6.UseVisualStyleBackColor = True
        '
        'chk_FSX_5
        '
        Me.chk_FSX_5.AutoSize = True
        Me.chk_FSX_5.Location = New System.Drawing.Point(23, 118)
        Me.chk_FSX_5.Name = "chk_FSX_5"
        Me.chk_FSX_5.Size = New System.Drawing.Size(79, 17)
        Me.chk_FSX_5.TabIndex = 72
        Me.chk_FSX_5.Text = "touchdown"
        Me.chk_FSX_5.UseVisualStyleBackColor = True
        '
        'chk_FSX_4
        '
        Me.chk_FSX_4.AutoSize = True
        Me.chk_FSX_4.Location = New System.Drawing.Point(23, 95)
        Me.chk_FSX_4.Name = "chk_FSX_4"
        Me.chk_FSX_4.Size = New System.Drawing.Size(68, 17)
        Me.chk_FSX_4.TabIndex = 71
        Me.chk_FSX_4.Text = "concrete"
        Me.chk_FSX_4.UseVisualStyleBackColor = True
        '
        'chk_FSX_3
        '
        Me.chk_FSX_3.AutoSize = True
        Me.chk_FSX_3.Location = New System.Drawing.Point(23, 72)
        Me.chk_FSX_3.Name = "chk_FSX_3"
        Me.chk_FSX_3.Size = New System.Drawing.Size(40, 17)
        Me.chk_FSX_3.TabIndex = 70
        Me.chk_FSX_3.Text = "dirt"
        Me.chk_FSX_3.UseVisualStyleBackColor = True
        '
        'chk_FSX_2
        '
        Me.chk_FSX_2.AutoSize = True
        Me.chk_FSX_2.Location = New System.Drawing.Point(23, 49)
        Me.chk_FSX_2.Name = "chk_FSX_2"
        Me.chk_FSX_2.Size = New System.Drawing.Size(52, 17)
        Me.chk_FSX_2.TabIndex = 68
        Me.chk_FSX_2.Text = "water"
        Me.chk_FSX_2.UseVisualStyleBackColor = True
        '
        'chk_FSX_1
        '
        Me.chk_FSX_1.AutoSize = True
        Me.chk_FSX_1.Location = New System.Drawing.Point(23, 26)
        Me.chk_FSX_1.Name = "chk_FSX_1"
        Me.chk_FSX_1.Size = New System.Drawing.Size(52, 17)
        Me.chk_FSX_1.TabIndex = 66
        Me.chk_FSX_1.Text = "wake"
        Me.chk_FSX_1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chk_FS9_7)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_8)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_7)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_7)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_8)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_8)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_9)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_10)
        Me.GroupBox2.Controls.Add(Me.cmd_Apply_FS9)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_10)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_4)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_9)
        Me.GroupBox2.Controls.Add(Me.cmd_Load_FS9)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_9)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_10)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_1)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_11)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_2)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_3)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_4)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_5)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_6)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_1)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_2)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_3)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_5)
        Me.GroupBox2.Controls.Add(Me.txt_FS9_6)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_1)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_2)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_6)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_3)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_5)
        Me.GroupBox2.Controls.Add(Me.chk_FS9_R_4)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 332)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "FS9 Effects"
        '
        'chk_FS9_7
        '
        Me.chk_FS9_7.AutoSize = True
        Me.chk_FS9_7.Location = New System.Drawing.Point(23, 164)
        Me.chk_FS9_7.Name = "chk_FS9_7"
        Me.chk_FS9_7.Size = New System.Drawing.Size(60, 17)
        Me.chk_FS9_7.TabIndex = 83
        Me.chk_FS9_7.Text = "contrail"
        Me.chk_FS9_7.UseVisualStyleBackColor = True
        '
        'chk_FS9_8
        '
        Me.chk_FS9_8.AutoSize = True
        Me.chk_FS9_8.Location = New System.Drawing.Point(23, 187)
        Me.chk_FS9_8.Name = "chk_FS9_8"
        Me.chk_FS9_8.Size = New System.Drawing.Size(81, 17)
        Me.chk_FS9_8.TabIndex = 133
        Me.chk_FS9_8.Text = "waterspeed"
        Me.chk_FS9_8.UseVisualStyleBackColor = True
        '
        'txt_FS9_7
        '
        Me.txt_FS9_7.Location = New System.Drawing.Point(156, 162)
        Me.txt_FS9_7.Name = "txt_FS9_7"
        Me.txt_FS9_7.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_7.TabIndex = 84
        Me.txt_FS9_7.Text = "fx_contrail_l"
        '
        'chk_FS9_R_7
        '
        Me.chk_FS9_R_7.AutoSize = True
        Me.chk_FS9_R_7.Location = New System.Drawing.Point(301, 164)
        Me.chk_FS9_R_7.Name = "chk_FS9_R_7"
        Me.chk_FS9_R_7.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_7.TabIndex = 85
        Me.chk_FS9_R_7.UseVisualStyleBackColor = True
        '
        'txt_FS9_8
        '
        Me.txt_FS9_8.Location = New System.Drawing.Point(156, 185)
        Me.txt_FS9_8.Name = "txt_FS9_8"
        Me.txt_FS9_8.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_8.TabIndex = 134
        Me.txt_FS9_8.Text = "fx_spray"
        '
        'chk_FS9_R_8
        '
        Me.chk_FS9_R_8.AutoSize = True
        Me.chk_FS9_R_8.Location = New System.Drawing.Point(301, 187)
        Me.chk_FS9_R_8.Name = "chk_FS9_R_8"
        Me.chk_FS9_R_8.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_8.TabIndex = 135
        Me.chk_FS9_R_8.UseVisualStyleBackColor = True
        '
        'chk_FS9_9
        '
        Me.chk_FS9_9.AutoSize = True
        Me.chk_FS9_9.Location = New System.Drawing.Point(23, 210)
        Me.chk_FS9_9.Name = "chk_FS9_9"
        Me.chk_FS9_9.Size = New System.Drawing.Size(92, 17)
        Me.chk_FS9_9.TabIndex = 83
        Me.chk_FS9_9.Text = "landrotorwash"
        Me.chk_FS9_9.UseVisualStyleBackColor = True
        '
        'chk_FS9_10
        '
        Me.chk_FS9_10.AutoSize = True
        Me.chk_FS9_10.Location = New System.Drawing.Point(23, 233)
        Me.chk_FS9_10.Name = "chk_FS9_10"
        Me.chk_FS9_10.Size = New System.Drawing.Size(98, 17)
        Me.chk_FS9_10.TabIndex = 84
        Me.chk_FS9_10.Text = "waterrotorwash"
        Me.chk_FS9_10.UseVisualStyleBackColor = True
        '
        'cmd_Apply_FS9
        '
        Me.cmd_Apply_FS9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_Apply_FS9.Location = New System.Drawing.Point(183, 292)
        Me.cmd_Apply_FS9.Name = "cmd_Apply_FS9"
        Me.cmd_Apply_FS9.Size = New System.Drawing.Size(133, 26)
        Me.cmd_Apply_FS9.TabIndex = 100
        Me.cmd_Apply_FS9.Text = "Apply Effects"
        Me.ToolTip1.SetToolTip(Me.cmd_Apply_FS9, "Apply Effects to current aircraft.cfg")
        Me.cmd_Apply_FS9.UseVisualStyleBackColor = False
        '
        'chk_FS9_R_10
        '
        Me.chk_FS9_R_10.AutoSize = True
        Me.chk_FS9_R_10.Location = New System.Drawing.Point(301, 233)
        Me.chk_FS9_R_10.Name = "chk_FS9_R_10"
        Me.chk_FS9_R_10.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_10.TabIndex = 88
        Me.chk_FS9_R_10.UseVisualStyleBackColor = True
        '
        'txt_FS9_4
        '
        Me.txt_FS9_4.Location = New System.Drawing.Point(156, 93)
        Me.txt_FS9_4.Name = "txt_FS9_4"
        Me.txt_FS9_4.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_4.TabIndex = 110
        Me.txt_FS9_4.Text = "fx_sparks"
        '
        'chk_FS9_R_9
        '
        Me.chk_FS9_R_9.AutoSize = True
        Me.chk_FS9_R_9.Location = New System.Drawing.Point(301, 210)
        Me.chk_FS9_R_9.Name = "chk_FS9_R_9"
        Me.chk_FS9_R_9.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_9.TabIndex = 87
        Me.chk_FS9_R_9.UseVisualStyleBackColor = True
        '
        'cmd_Load_FS9
        '
        Me.cmd_Load_FS9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_Load_FS9.Location = New System.Drawing.Point(23, 292)
        Me.cmd_Load_FS9.Name = "cmd_Load_FS9"
        Me.cmd_Load_FS9.Size = New System.Drawing.Size(133, 26)
        Me.cmd_Load_FS9.TabIndex = 99
        Me.cmd_Load_FS9.Text = "Load Effects"
        Me.ToolTip1.SetToolTip(Me.cmd_Load_FS9, "Load Effects as defined in currect aircraft.cfg")
        Me.cmd_Load_FS9.UseVisualStyleBackColor = False
        '
        'txt_FS9_9
        '
        Me.txt_FS9_9.Location = New System.Drawing.Point(156, 208)
        Me.txt_FS9_9.Name = "txt_FS9_9"
        Me.txt_FS9_9.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_9.TabIndex = 85
        Me.txt_FS9_9.Text = "fx_rtr_lnd"
        '
        'txt_FS9_10
        '
        Me.txt_FS9_10.Location = New System.Drawing.Point(156, 231)
        Me.txt_FS9_10.Name = "txt_FS9_10"
        Me.txt_FS9_10.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_10.TabIndex = 86
        Me.txt_FS9_10.Text = "fx_rtr_wtr"
        '
        'chk_FS9_1
        '
        Me.chk_FS9_1.AutoSize = True
        Me.chk_FS9_1.Location = New System.Drawing.Point(23, 26)
        Me.chk_FS9_1.Name = "chk_FS9_1"
        Me.chk_FS9_1.Size = New System.Drawing.Size(52, 17)
        Me.chk_FS9_1.TabIndex = 100
        Me.chk_FS9_1.Text = "wake"
        Me.chk_FS9_1.UseVisualStyleBackColor = True
        '
        'chk_FS9_11
        '
        Me.chk_FS9_11.AutoSize = True
        Me.chk_FS9_11.Checked = True
        Me.chk_FS9_11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_FS9_11.Location = New System.Drawing.Point(23, 256)
        Me.chk_FS9_11.Name = "chk_FS9_11"
        Me.chk_FS9_11.Size = New System.Drawing.Size(179, 17)
        Me.chk_FS9_11.TabIndex = 112
        Me.chk_FS9_11.Text = "windshield_rain_effect_available"
        Me.chk_FS9_11.UseVisualStyleBackColor = True
        '
        'chk_FS9_2
        '
        Me.chk_FS9_2.AutoSize = True
        Me.chk_FS9_2.Location = New System.Drawing.Point(23, 49)
        Me.chk_FS9_2.Name = "chk_FS9_2"
        Me.chk_FS9_2.Size = New System.Drawing.Size(52, 17)
        Me.chk_FS9_2.TabIndex = 102
        Me.chk_FS9_2.Text = "water"
        Me.chk_FS9_2.UseVisualStyleBackColor = True
        '
        'chk_FS9_3
        '
        Me.chk_FS9_3.AutoSize = True
        Me.chk_FS9_3.Location = New System.Drawing.Point(23, 72)
        Me.chk_FS9_3.Name = "chk_FS9_3"
        Me.chk_FS9_3.Size = New System.Drawing.Size(40, 17)
        Me.chk_FS9_3.TabIndex = 103
        Me.chk_FS9_3.Text = "dirt"
        Me.chk_FS9_3.UseVisualStyleBackColor = True
        '
        'chk_FS9_4
        '
        Me.chk_FS9_4.AutoSize = True
        Me.chk_FS9_4.Location = New System.Drawing.Point(23, 95)
        Me.chk_FS9_4.Name = "chk_FS9_4"
        Me.chk_FS9_4.Size = New System.Drawing.Size(68, 17)
        Me.chk_FS9_4.TabIndex = 104
        Me.chk_FS9_4.Text = "concrete"
        Me.chk_FS9_4.UseVisualStyleBackColor = True
        '
        'chk_FS9_5
        '
        Me.chk_FS9_5.AutoSize = True
        Me.chk_FS9_5.Location = New System.Drawing.Point(23, 118)
        Me.chk_FS9_5.Name = "chk_FS9_5"
        Me.chk_FS9_5.Size = New System.Drawing.Size(79, 17)
        Me.chk_FS9_5.TabIndex = 105
        Me.chk_FS9_5.Text = "touchdown"
        Me.chk_FS9_5.UseVisualStyleBackColor = True
        '
        'chk_FS9_6
        '
        Me.chk_FS9_6.AutoSize = True
        Me.chk_FS9_6.Location = New System.Drawing.Point(23, 141)
        Me.chk_FS9_6.Name = "chk_FS9_6"
        Me.chk_FS9_6.Size = New System.Drawing.Size(58, 17)
        Me.chk_FS9_6.TabIndex = 106
        Me.chk_FS9_6.Text = "startup"
        Me.chk_FS9_6.UseVisualStyleBackColor = True
        '
        'txt_FS9_1
        '
        Me.txt_FS9_1.Location = New System.Drawing.Point(156, 24)
        Me.txt_FS9_1.Name = "txt_FS9_1"
        Me.txt_FS9_1.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_1.TabIndex = 107
        Me.txt_FS9_1.Text = "fx_wake"
        '
        'txt_FS9_2
        '
        Me.txt_FS9_2.Location = New System.Drawing.Point(156, 47)
        Me.txt_FS9_2.Name = "txt_FS9_2"
        Me.txt_FS9_2.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_2.TabIndex = 108
        Me.txt_FS9_2.Text = "fx_spray"
        '
        'txt_FS9_3
        '
        Me.txt_FS9_3.Location = New System.Drawing.Point(156, 70)
        Me.txt_FS9_3.Name = "txt_FS9_3"
        Me.txt_FS9_3.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_3.TabIndex = 109
        Me.txt_FS9_3.Text = "fx_tchdrt"
        '
        'txt_FS9_5
        '
        Me.txt_FS9_5.Location = New System.Drawing.Point(156, 116)
        Me.txt_FS9_5.Name = "txt_FS9_5"
        Me.txt_FS9_5.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_5.TabIndex = 113
        Me.txt_FS9_5.Text = "fx_tchdwn"
        '
        'txt_FS9_6
        '
        Me.txt_FS9_6.Location = New System.Drawing.Point(156, 139)
        Me.txt_FS9_6.Name = "txt_FS9_6"
        Me.txt_FS9_6.Size = New System.Drawing.Size(139, 20)
        Me.txt_FS9_6.TabIndex = 120
        Me.txt_FS9_6.Text = "fx_engstrt"
        '
        'chk_FS9_R_1
        '
        Me.chk_FS9_R_1.AutoSize = True
        Me.chk_FS9_R_1.Location = New System.Drawing.Point(301, 26)
        Me.chk_FS9_R_1.Name = "chk_FS9_R_1"
        Me.chk_FS9_R_1.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_1.TabIndex = 101
        Me.chk_FS9_R_1.UseVisualStyleBackColor = True
        '
        'chk_FS9_R_2
        '
        Me.chk_FS9_R_2.AutoSize = True
        Me.chk_FS9_R_2.Location = New System.Drawing.Point(301, 49)
        Me.chk_FS9_R_2.Name = "chk_FS9_R_2"
        Me.chk_FS9_R_2.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_2.TabIndex = 128
        Me.chk_FS9_R_2.UseVisualStyleBackColor = True
        '
        'chk_FS9_R_6
        '
        Me.chk_FS9_R_6.AutoSize = True
        Me.chk_FS9_R_6.Checked = True
        Me.chk_FS9_R_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_FS9_R_6.Location = New System.Drawing.Point(301, 141)
        Me.chk_FS9_R_6.Name = "chk_FS9_R_6"
        Me.chk_FS9_R_6.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_6.TabIndex = 132
        Me.chk_FS9_R_6.UseVisualStyleBackColor = True
        '
        'chk_FS9_R_3
        '
        Me.chk_FS9_R_3.AutoSize = True
        Me.chk_FS9_R_3.Location = New System.Drawing.Point(301, 72)
        Me.chk_FS9_R_3.Name = "chk_FS9_R_3"
        Me.chk_FS9_R_3.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_3.TabIndex = 129
        Me.chk_FS9_R_3.UseVisualStyleBackColor = True
        '
        'chk_FS9_R_5
        '
        Me.chk_FS9_R_5.AutoSize = True
        Me.chk_FS9_R_5.Checked = True
        Me.chk_FS9_R_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_FS9_R_5.Location = New System.Drawing.Point(301, 118)
        Me.chk_FS9_R_5.Name = "chk_FS9_R_5"
        Me.chk_FS9_R_5.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_5.TabIndex = 131
        Me.chk_FS9_R_5.UseVisualStyleBackColor = True
        '
        'chk_FS9_R_4
        '
        Me.chk_FS9_R_4.AutoSize = True
        Me.chk_FS9_R_4.Location = New System.Drawing.Point(301, 95)
        Me.chk_FS9_R_4.Name = "chk_FS9_R_4"
        Me.chk_FS9_R_4.Size = New System.Drawing.Size(15, 14)
        Me.chk_FS9_R_4.TabIndex = 130
        Me.chk_FS9_R_4.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(699, 422)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "P3D"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmd_Apply_P3D)
        Me.GroupBox4.Controls.Add(Me.cmd_Load_P3D)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_1)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_27)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_2)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_26)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_3)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_25)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_4)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_24)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_5)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_23)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_6)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_22)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_7)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_21)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_8)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_20)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_9)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_19)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_10)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_18)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_11)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_17)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_12)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_16)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_13)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_15)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_14)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_14)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_27)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_1)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_26)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_13)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_25)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_2)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_24)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_12)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_23)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_3)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_22)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_11)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_21)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_4)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_20)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_10)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_19)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_5)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_18)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_9)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_17)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_6)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_16)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_8)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_15)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_7)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_28)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_7)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_27)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_8)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_26)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_6)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_25)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_9)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_24)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_5)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_23)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_10)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_22)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_4)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_21)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_11)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_20)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_3)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_19)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_12)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_18)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_2)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_17)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_13)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_16)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_R_1)
        Me.GroupBox4.Controls.Add(Me.chk_P3D_15)
        Me.GroupBox4.Controls.Add(Me.txt_P3D_14)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(679, 404)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "P3D Effects"
        '
        'cmd_Apply_P3D
        '
        Me.cmd_Apply_P3D.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_Apply_P3D.Location = New System.Drawing.Point(352, 372)
        Me.cmd_Apply_P3D.Name = "cmd_Apply_P3D"
        Me.cmd_Apply_P3D.Size = New System.Drawing.Size(133, 26)
        Me.cmd_Apply_P3D.TabIndex = 102
        Me.cmd_Apply_P3D.Text = "Apply Effects"
        Me.ToolTip1.SetToolTip(Me.cmd_Apply_P3D, "Apply Effects to current aircraft.cfg")
        Me.cmd_Apply_P3D.UseVisualStyleBackColor = False
        '
        'cmd_Load_P3D
        '
        Me.cmd_Load_P3D.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_Load_P3D.Location = New System.Drawing.Point(192, 372)
        Me.cmd_Load_P3D.Name = "cmd_Load_P3D"
        Me.cmd_Load_P3D.Size = New System.Drawing.Size(133, 26)
        Me.cmd_Load_P3D.TabIndex = 101
        Me.cmd_Load_P3D.Text = "Load Effects"
        Me.ToolTip1.SetToolTip(Me.cmd_Load_P3D, "Load Effects as defined in currect aircraft.cfg")
        Me.cmd_Load_P3D.UseVisualStyleBackColor = False
        '
        'chk_P3D_1
        '
        Me.chk_P3D_1.AutoSize = True
        Me.chk_P3D_1.Location = New System.Drawing.Point(23, 30)
        Me.chk_P3D_1.Name = "chk_P3D_1"
        Me.chk_P3D_1.Size = New System.Drawing.Size(52, 17)
        Me.chk_P3D_1.TabIndex = 0
        Me.chk_P3D_1.Text = "wake"
        Me.chk_P3D_1.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_27
        '
        Me.chk_P3D_R_27.AutoSize = True
        Me.chk_P3D_R_27.Location = New System.Drawing.Point(652, 306)
        Me.chk_P3D_R_27.Name = "chk_P3D_R_27"
        Me.chk_P3D_R_27.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_27.TabIndex = 81
        Me.chk_P3D_R_27.UseVisualStyleBackColor = True
        '
        'chk_P3D_2
        '
        Me.chk_P3D_2.AutoSize = True
        Me.chk_P3D_2.Location = New System.Drawing.Point(23, 53)
        Me.chk_P3D_2.Name = "chk_P3D_2"
        Me.chk_P3D_2.Size = New System.Drawing.Size(52, 17)
        Me.chk_P3D_2.TabIndex = 1
        Me.chk_P3D_2.Text = "water"
        Me.chk_P3D_2.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_26
        '
        Me.chk_P3D_R_26.AutoSize = True
        Me.chk_P3D_R_26.Checked = True
        Me.chk_P3D_R_26.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_P3D_R_26.Location = New System.Drawing.Point(652, 283)
        Me.chk_P3D_R_26.Name = "chk_P3D_R_26"
        Me.chk_P3D_R_26.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_26.TabIndex = 80
        Me.chk_P3D_R_26.UseVisualStyleBackColor = True
        '
        'chk_P3D_3
        '
        Me.chk_P3D_3.AutoSize = True
        Me.chk_P3D_3.Location = New System.Drawing.Point(23, 76)
        Me.chk_P3D_3.Name = "chk_P3D_3"
        Me.chk_P3D_3.Size = New System.Drawing.Size(81, 17)
        Me.chk_P3D_3.TabIndex = 2
        Me.chk_P3D_3.Text = "waterspeed"
        Me.chk_P3D_3.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_25
        '
        Me.chk_P3D_R_25.AutoSize = True
        Me.chk_P3D_R_25.Location = New System.Drawing.Point(652, 260)
        Me.chk_P3D_R_25.Name = "chk_P3D_R_25"
        Me.chk_P3D_R_25.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_25.TabIndex = 79
        Me.chk_P3D_R_25.UseVisualStyleBackColor = True
        '
        'chk_P3D_4
        '
        Me.chk_P3D_4.AutoSize = True
        Me.chk_P3D_4.Location = New System.Drawing.Point(23, 99)
        Me.chk_P3D_4.Name = "chk_P3D_4"
        Me.chk_P3D_4.Size = New System.Drawing.Size(40, 17)
        Me.chk_P3D_4.TabIndex = 3
        Me.chk_P3D_4.Text = "dirt"
        Me.chk_P3D_4.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_24
        '
        Me.chk_P3D_R_24.AutoSize = True
        Me.chk_P3D_R_24.Location = New System.Drawing.Point(652, 237)
        Me.chk_P3D_R_24.Name = "chk_P3D_R_24"
        Me.chk_P3D_R_24.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_24.TabIndex = 78
        Me.chk_P3D_R_24.UseVisualStyleBackColor = True
        '
        'chk_P3D_5
        '
        Me.chk_P3D_5.AutoSize = True
        Me.chk_P3D_5.Location = New System.Drawing.Point(23, 122)
        Me.chk_P3D_5.Name = "chk_P3D_5"
        Me.chk_P3D_5.Size = New System.Drawing.Size(68, 17)
        Me.chk_P3D_5.TabIndex = 4
        Me.chk_P3D_5.Text = "concrete"
        Me.chk_P3D_5.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_23
        '
        Me.chk_P3D_R_23.AutoSize = True
        Me.chk_P3D_R_23.Location = New System.Drawing.Point(652, 214)
        Me.chk_P3D_R_23.Name = "chk_P3D_R_23"
        Me.chk_P3D_R_23.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_23.TabIndex = 77
        Me.chk_P3D_R_23.UseVisualStyleBackColor = True
        '
        'chk_P3D_6
        '
        Me.chk_P3D_6.AutoSize = True
        Me.chk_P3D_6.Location = New System.Drawing.Point(23, 145)
        Me.chk_P3D_6.Name = "chk_P3D_6"
        Me.chk_P3D_6.Size = New System.Drawing.Size(79, 17)
        Me.chk_P3D_6.TabIndex = 5
        Me.chk_P3D_6.Text = "touchdown"
        Me.chk_P3D_6.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_22
        '
        Me.chk_P3D_R_22.AutoSize = True
        Me.chk_P3D_R_22.Location = New System.Drawing.Point(652, 191)
        Me.chk_P3D_R_22.Name = "chk_P3D_R_22"
        Me.chk_P3D_R_22.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_22.TabIndex = 76
        Me.chk_P3D_R_22.UseVisualStyleBackColor = True
        '
        'chk_P3D_7
        '
        Me.chk_P3D_7.AutoSize = True
        Me.chk_P3D_7.Location = New System.Drawing.Point(23, 168)
        Me.chk_P3D_7.Name = "chk_P3D_7"
        Me.chk_P3D_7.Size = New System.Drawing.Size(60, 17)
        Me.chk_P3D_7.TabIndex = 6
        Me.chk_P3D_7.Text = "contrail"
        Me.chk_P3D_7.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_21
        '
        Me.chk_P3D_R_21.AutoSize = True
        Me.chk_P3D_R_21.Location = New System.Drawing.Point(652, 168)
        Me.chk_P3D_R_21.Name = "chk_P3D_R_21"
        Me.chk_P3D_R_21.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_21.TabIndex = 75
        Me.chk_P3D_R_21.UseVisualStyleBackColor = True
        '
        'chk_P3D_8
        '
        Me.chk_P3D_8.AutoSize = True
        Me.chk_P3D_8.Location = New System.Drawing.Point(23, 191)
        Me.chk_P3D_8.Name = "chk_P3D_8"
        Me.chk_P3D_8.Size = New System.Drawing.Size(58, 17)
        Me.chk_P3D_8.TabIndex = 7
        Me.chk_P3D_8.Text = "startup"
        Me.chk_P3D_8.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_20
        '
        Me.chk_P3D_R_20.AutoSize = True
        Me.chk_P3D_R_20.Location = New System.Drawing.Point(652, 145)
        Me.chk_P3D_R_20.Name = "chk_P3D_R_20"
        Me.chk_P3D_R_20.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_20.TabIndex = 74
        Me.chk_P3D_R_20.UseVisualStyleBackColor = True
        '
        'chk_P3D_9
        '
        Me.chk_P3D_9.AutoSize = True
        Me.chk_P3D_9.Location = New System.Drawing.Point(23, 214)
        Me.chk_P3D_9.Name = "chk_P3D_9"
        Me.chk_P3D_9.Size = New System.Drawing.Size(92, 17)
        Me.chk_P3D_9.TabIndex = 8
        Me.chk_P3D_9.Text = "landrotorwash"
        Me.chk_P3D_9.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_19
        '
        Me.chk_P3D_R_19.AutoSize = True
        Me.chk_P3D_R_19.Location = New System.Drawing.Point(652, 122)
        Me.chk_P3D_R_19.Name = "chk_P3D_R_19"
        Me.chk_P3D_R_19.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_19.TabIndex = 73
        Me.chk_P3D_R_19.UseVisualStyleBackColor = True
        '
        'chk_P3D_10
        '
        Me.chk_P3D_10.AutoSize = True
        Me.chk_P3D_10.Location = New System.Drawing.Point(23, 237)
        Me.chk_P3D_10.Name = "chk_P3D_10"
        Me.chk_P3D_10.Size = New System.Drawing.Size(98, 17)
        Me.chk_P3D_10.TabIndex = 9
        Me.chk_P3D_10.Text = "waterrotorwash"
        Me.chk_P3D_10.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_18
        '
        Me.chk_P3D_R_18.AutoSize = True
        Me.chk_P3D_R_18.Location = New System.Drawing.Point(652, 99)
        Me.chk_P3D_R_18.Name = "chk_P3D_R_18"
        Me.chk_P3D_R_18.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_18.TabIndex = 72
        Me.chk_P3D_R_18.UseVisualStyleBackColor = True
        '
        'chk_P3D_11
        '
        Me.chk_P3D_11.AutoSize = True
        Me.chk_P3D_11.Location = New System.Drawing.Point(23, 260)
        Me.chk_P3D_11.Name = "chk_P3D_11"
        Me.chk_P3D_11.Size = New System.Drawing.Size(77, 17)
        Me.chk_P3D_11.TabIndex = 10
        Me.chk_P3D_11.Text = "vaportrail_l"
        Me.chk_P3D_11.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_17
        '
        Me.chk_P3D_R_17.AutoSize = True
        Me.chk_P3D_R_17.Location = New System.Drawing.Point(652, 76)
        Me.chk_P3D_R_17.Name = "chk_P3D_R_17"
        Me.chk_P3D_R_17.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_17.TabIndex = 71
        Me.chk_P3D_R_17.UseVisualStyleBackColor = True
        '
        'chk_P3D_12
        '
        Me.chk_P3D_12.AutoSize = True
        Me.chk_P3D_12.Location = New System.Drawing.Point(23, 283)
        Me.chk_P3D_12.Name = "chk_P3D_12"
        Me.chk_P3D_12.Size = New System.Drawing.Size(78, 17)
        Me.chk_P3D_12.TabIndex = 11
        Me.chk_P3D_12.Text = "vaportrail_r"
        Me.chk_P3D_12.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_16
        '
        Me.chk_P3D_R_16.AutoSize = True
        Me.chk_P3D_R_16.Location = New System.Drawing.Point(652, 53)
        Me.chk_P3D_R_16.Name = "chk_P3D_R_16"
        Me.chk_P3D_R_16.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_16.TabIndex = 70
        Me.chk_P3D_R_16.UseVisualStyleBackColor = True
        '
        'chk_P3D_13
        '
        Me.chk_P3D_13.AutoSize = True
        Me.chk_P3D_13.Location = New System.Drawing.Point(23, 306)
        Me.chk_P3D_13.Name = "chk_P3D_13"
        Me.chk_P3D_13.Size = New System.Drawing.Size(99, 17)
        Me.chk_P3D_13.TabIndex = 12
        Me.chk_P3D_13.Text = "l_wingtipvortice"
        Me.chk_P3D_13.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_15
        '
        Me.chk_P3D_R_15.AutoSize = True
        Me.chk_P3D_R_15.Location = New System.Drawing.Point(652, 30)
        Me.chk_P3D_R_15.Name = "chk_P3D_R_15"
        Me.chk_P3D_R_15.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_15.TabIndex = 69
        Me.chk_P3D_R_15.UseVisualStyleBackColor = True
        '
        'chk_P3D_14
        '
        Me.chk_P3D_14.AutoSize = True
        Me.chk_P3D_14.Location = New System.Drawing.Point(23, 329)
        Me.chk_P3D_14.Name = "chk_P3D_14"
        Me.chk_P3D_14.Size = New System.Drawing.Size(100, 17)
        Me.chk_P3D_14.TabIndex = 13
        Me.chk_P3D_14.Text = "r_wingtipvortice"
        Me.chk_P3D_14.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_14
        '
        Me.chk_P3D_R_14.AutoSize = True
        Me.chk_P3D_R_14.Checked = True
        Me.chk_P3D_R_14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_P3D_R_14.Location = New System.Drawing.Point(301, 329)
        Me.chk_P3D_R_14.Name = "chk_P3D_R_14"
        Me.chk_P3D_R_14.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_14.TabIndex = 68
        Me.chk_P3D_R_14.UseVisualStyleBackColor = True
        '
        'txt_P3D_27
        '
        Me.txt_P3D_27.Location = New System.Drawing.Point(507, 304)
        Me.txt_P3D_27.Name = "txt_P3D_27"
        Me.txt_P3D_27.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_27.TabIndex = 54
        Me.txt_P3D_27.Text = "fx_FlamingDebris"
        '
        'txt_P3D_1
        '
        Me.txt_P3D_1.Location = New System.Drawing.Point(156, 28)
        Me.txt_P3D_1.Name = "txt_P3D_1"
        Me.txt_P3D_1.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_1.TabIndex = 28
        Me.txt_P3D_1.Text = "fx_wake"
        '
        'txt_P3D_26
        '
        Me.txt_P3D_26.Location = New System.Drawing.Point(507, 281)
        Me.txt_P3D_26.Name = "txt_P3D_26"
        Me.txt_P3D_26.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_26.TabIndex = 53
        Me.txt_P3D_26.Text = "fx_PistonFailure"
        '
        'chk_P3D_R_13
        '
        Me.chk_P3D_R_13.AutoSize = True
        Me.chk_P3D_R_13.Checked = True
        Me.chk_P3D_R_13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_P3D_R_13.Location = New System.Drawing.Point(301, 306)
        Me.chk_P3D_R_13.Name = "chk_P3D_R_13"
        Me.chk_P3D_R_13.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_13.TabIndex = 67
        Me.chk_P3D_R_13.UseVisualStyleBackColor = True
        '
        'txt_P3D_25
        '
        Me.txt_P3D_25.Location = New System.Drawing.Point(507, 258)
        Me.txt_P3D_25.Name = "txt_P3D_25"
        Me.txt_P3D_25.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_25.TabIndex = 52
        Me.txt_P3D_25.Text = "fx_WaterBallastDrain"
        '
        'txt_P3D_2
        '
        Me.txt_P3D_2.Location = New System.Drawing.Point(156, 51)
        Me.txt_P3D_2.Name = "txt_P3D_2"
        Me.txt_P3D_2.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_2.TabIndex = 29
        Me.txt_P3D_2.Text = "fx_spray"
        '
        'txt_P3D_24
        '
        Me.txt_P3D_24.Location = New System.Drawing.Point(507, 235)
        Me.txt_P3D_24.Name = "txt_P3D_24"
        Me.txt_P3D_24.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_24.TabIndex = 51
        Me.txt_P3D_24.Text = "fx_SnowEngineWash"
        '
        'chk_P3D_R_12
        '
        Me.chk_P3D_R_12.AutoSize = True
        Me.chk_P3D_R_12.Location = New System.Drawing.Point(301, 283)
        Me.chk_P3D_R_12.Name = "chk_P3D_R_12"
        Me.chk_P3D_R_12.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_12.TabIndex = 66
        Me.chk_P3D_R_12.UseVisualStyleBackColor = True
        '
        'txt_P3D_23
        '
        Me.txt_P3D_23.Location = New System.Drawing.Point(507, 212)
        Me.txt_P3D_23.Name = "txt_P3D_23"
        Me.txt_P3D_23.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_23.TabIndex = 50
        Me.txt_P3D_23.Text = "fx_WetEngineWash"
        '
        'txt_P3D_3
        '
        Me.txt_P3D_3.Location = New System.Drawing.Point(156, 74)
        Me.txt_P3D_3.Name = "txt_P3D_3"
        Me.txt_P3D_3.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_3.TabIndex = 30
        Me.txt_P3D_3.Text = "fx_spray"
        '
        'txt_P3D_22
        '
        Me.txt_P3D_22.Location = New System.Drawing.Point(507, 189)
        Me.txt_P3D_22.Name = "txt_P3D_22"
        Me.txt_P3D_22.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_22.TabIndex = 49
        Me.txt_P3D_22.Text = "fx_WheelWetSpray"
        '
        'chk_P3D_R_11
        '
        Me.chk_P3D_R_11.AutoSize = True
        Me.chk_P3D_R_11.Location = New System.Drawing.Point(301, 260)
        Me.chk_P3D_R_11.Name = "chk_P3D_R_11"
        Me.chk_P3D_R_11.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_11.TabIndex = 65
        Me.chk_P3D_R_11.UseVisualStyleBackColor = True
        '
        'txt_P3D_21
        '
        Me.txt_P3D_21.Location = New System.Drawing.Point(507, 166)
        Me.txt_P3D_21.Name = "txt_P3D_21"
        Me.txt_P3D_21.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_21.TabIndex = 48
        Me.txt_P3D_21.Text = "fx_WheelSnowSpray"
        '
        'txt_P3D_4
        '
        Me.txt_P3D_4.Location = New System.Drawing.Point(156, 97)
        Me.txt_P3D_4.Name = "txt_P3D_4"
        Me.txt_P3D_4.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_4.TabIndex = 31
        Me.txt_P3D_4.Text = "fx_tchdrt"
        '
        'txt_P3D_20
        '
        Me.txt_P3D_20.Location = New System.Drawing.Point(507, 143)
        Me.txt_P3D_20.Name = "txt_P3D_20"
        Me.txt_P3D_20.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_20.TabIndex = 47
        Me.txt_P3D_20.Text = "fx_SnowSkiTrack"
        '
        'chk_P3D_R_10
        '
        Me.chk_P3D_R_10.AutoSize = True
        Me.chk_P3D_R_10.Location = New System.Drawing.Point(301, 237)
        Me.chk_P3D_R_10.Name = "chk_P3D_R_10"
        Me.chk_P3D_R_10.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_10.TabIndex = 64
        Me.chk_P3D_R_10.UseVisualStyleBackColor = True
        '
        'txt_P3D_19
        '
        Me.txt_P3D_19.Location = New System.Drawing.Point(507, 120)
        Me.txt_P3D_19.Name = "txt_P3D_19"
        Me.txt_P3D_19.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_19.TabIndex = 46
        Me.txt_P3D_19.Text = "fx_skidmark"
        '
        'txt_P3D_5
        '
        Me.txt_P3D_5.Location = New System.Drawing.Point(156, 120)
        Me.txt_P3D_5.Name = "txt_P3D_5"
        Me.txt_P3D_5.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_5.TabIndex = 32
        Me.txt_P3D_5.Text = "fx_sparks"
        '
        'txt_P3D_18
        '
        Me.txt_P3D_18.Location = New System.Drawing.Point(507, 97)
        Me.txt_P3D_18.Name = "txt_P3D_18"
        Me.txt_P3D_18.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_18.TabIndex = 45
        Me.txt_P3D_18.Text = "fx_OilLeak"
        '
        'chk_P3D_R_9
        '
        Me.chk_P3D_R_9.AutoSize = True
        Me.chk_P3D_R_9.Location = New System.Drawing.Point(301, 214)
        Me.chk_P3D_R_9.Name = "chk_P3D_R_9"
        Me.chk_P3D_R_9.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_9.TabIndex = 63
        Me.chk_P3D_R_9.UseVisualStyleBackColor = True
        '
        'txt_P3D_17
        '
        Me.txt_P3D_17.Location = New System.Drawing.Point(507, 74)
        Me.txt_P3D_17.Name = "txt_P3D_17"
        Me.txt_P3D_17.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_17.TabIndex = 44
        Me.txt_P3D_17.Text = "fx_engsmoke"
        '
        'txt_P3D_6
        '
        Me.txt_P3D_6.Location = New System.Drawing.Point(156, 143)
        Me.txt_P3D_6.Name = "txt_P3D_6"
        Me.txt_P3D_6.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_6.TabIndex = 33
        Me.txt_P3D_6.Text = "fx_tchdwn"
        '
        'txt_P3D_16
        '
        Me.txt_P3D_16.Location = New System.Drawing.Point(507, 51)
        Me.txt_P3D_16.Name = "txt_P3D_16"
        Me.txt_P3D_16.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_16.TabIndex = 43
        Me.txt_P3D_16.Text = "fx_engfire"
        '
        'chk_P3D_R_8
        '
        Me.chk_P3D_R_8.AutoSize = True
        Me.chk_P3D_R_8.Checked = True
        Me.chk_P3D_R_8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_P3D_R_8.Location = New System.Drawing.Point(301, 191)
        Me.chk_P3D_R_8.Name = "chk_P3D_R_8"
        Me.chk_P3D_R_8.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_8.TabIndex = 62
        Me.chk_P3D_R_8.UseVisualStyleBackColor = True
        '
        'txt_P3D_15
        '
        Me.txt_P3D_15.Location = New System.Drawing.Point(507, 28)
        Me.txt_P3D_15.Name = "txt_P3D_15"
        Me.txt_P3D_15.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_15.TabIndex = 42
        Me.txt_P3D_15.Text = "fx_fueldump"
        '
        'txt_P3D_7
        '
        Me.txt_P3D_7.Location = New System.Drawing.Point(156, 166)
        Me.txt_P3D_7.Name = "txt_P3D_7"
        Me.txt_P3D_7.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_7.TabIndex = 34
        Me.txt_P3D_7.Text = "fx_contrail_l"
        '
        'chk_P3D_28
        '
        Me.chk_P3D_28.AutoSize = True
        Me.chk_P3D_28.Checked = True
        Me.chk_P3D_28.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_P3D_28.Location = New System.Drawing.Point(374, 329)
        Me.chk_P3D_28.Name = "chk_P3D_28"
        Me.chk_P3D_28.Size = New System.Drawing.Size(179, 17)
        Me.chk_P3D_28.TabIndex = 27
        Me.chk_P3D_28.Text = "windshield_rain_effect_available"
        Me.chk_P3D_28.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_7
        '
        Me.chk_P3D_R_7.AutoSize = True
        Me.chk_P3D_R_7.Location = New System.Drawing.Point(301, 168)
        Me.chk_P3D_R_7.Name = "chk_P3D_R_7"
        Me.chk_P3D_R_7.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_7.TabIndex = 61
        Me.chk_P3D_R_7.UseVisualStyleBackColor = True
        '
        'chk_P3D_27
        '
        Me.chk_P3D_27.AutoSize = True
        Me.chk_P3D_27.Location = New System.Drawing.Point(374, 306)
        Me.chk_P3D_27.Name = "chk_P3D_27"
        Me.chk_P3D_27.Size = New System.Drawing.Size(51, 17)
        Me.chk_P3D_27.TabIndex = 26
        Me.chk_P3D_27.Text = "Killed"
        Me.chk_P3D_27.UseVisualStyleBackColor = True
        '
        'txt_P3D_8
        '
        Me.txt_P3D_8.Location = New System.Drawing.Point(156, 189)
        Me.txt_P3D_8.Name = "txt_P3D_8"
        Me.txt_P3D_8.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_8.TabIndex = 35
        Me.txt_P3D_8.Text = "fx_engstrt"
        '
        'chk_P3D_26
        '
        Me.chk_P3D_26.AutoSize = True
        Me.chk_P3D_26.Location = New System.Drawing.Point(374, 283)
        Me.chk_P3D_26.Name = "chk_P3D_26"
        Me.chk_P3D_26.Size = New System.Drawing.Size(86, 17)
        Me.chk_P3D_26.TabIndex = 25
        Me.chk_P3D_26.Text = "PistonFailure"
        Me.chk_P3D_26.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_6
        '
        Me.chk_P3D_R_6.AutoSize = True
        Me.chk_P3D_R_6.Checked = True
        Me.chk_P3D_R_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_P3D_R_6.Location = New System.Drawing.Point(301, 145)
        Me.chk_P3D_R_6.Name = "chk_P3D_R_6"
        Me.chk_P3D_R_6.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_6.TabIndex = 60
        Me.chk_P3D_R_6.UseVisualStyleBackColor = True
        '
        'chk_P3D_25
        '
        Me.chk_P3D_25.AutoSize = True
        Me.chk_P3D_25.Location = New System.Drawing.Point(374, 260)
        Me.chk_P3D_25.Name = "chk_P3D_25"
        Me.chk_P3D_25.Size = New System.Drawing.Size(111, 17)
        Me.chk_P3D_25.TabIndex = 24
        Me.chk_P3D_25.Text = "WaterBallastDrain"
        Me.chk_P3D_25.UseVisualStyleBackColor = True
        '
        'txt_P3D_9
        '
        Me.txt_P3D_9.Location = New System.Drawing.Point(156, 212)
        Me.txt_P3D_9.Name = "txt_P3D_9"
        Me.txt_P3D_9.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_9.TabIndex = 36
        Me.txt_P3D_9.Text = "fx_rtr_lnd"
        '
        'chk_P3D_24
        '
        Me.chk_P3D_24.AutoSize = True
        Me.chk_P3D_24.Location = New System.Drawing.Point(374, 237)
        Me.chk_P3D_24.Name = "chk_P3D_24"
        Me.chk_P3D_24.Size = New System.Drawing.Size(114, 17)
        Me.chk_P3D_24.TabIndex = 23
        Me.chk_P3D_24.Text = "SnowEngineWash"
        Me.chk_P3D_24.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_5
        '
        Me.chk_P3D_R_5.AutoSize = True
        Me.chk_P3D_R_5.Location = New System.Drawing.Point(301, 122)
        Me.chk_P3D_R_5.Name = "chk_P3D_R_5"
        Me.chk_P3D_R_5.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_5.TabIndex = 59
        Me.chk_P3D_R_5.UseVisualStyleBackColor = True
        '
        'chk_P3D_23
        '
        Me.chk_P3D_23.AutoSize = True
        Me.chk_P3D_23.Location = New System.Drawing.Point(374, 214)
        Me.chk_P3D_23.Name = "chk_P3D_23"
        Me.chk_P3D_23.Size = New System.Drawing.Size(107, 17)
        Me.chk_P3D_23.TabIndex = 22
        Me.chk_P3D_23.Text = "WetEngineWash"
        Me.chk_P3D_23.UseVisualStyleBackColor = True
        '
        'txt_P3D_10
        '
        Me.txt_P3D_10.Location = New System.Drawing.Point(156, 235)
        Me.txt_P3D_10.Name = "txt_P3D_10"
        Me.txt_P3D_10.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_10.TabIndex = 37
        Me.txt_P3D_10.Text = "fx_rtr_wtr"
        '
        'chk_P3D_22
        '
        Me.chk_P3D_22.AutoSize = True
        Me.chk_P3D_22.Location = New System.Drawing.Point(374, 191)
        Me.chk_P3D_22.Name = "chk_P3D_22"
        Me.chk_P3D_22.Size = New System.Drawing.Size(104, 17)
        Me.chk_P3D_22.TabIndex = 21
        Me.chk_P3D_22.Text = "WheelWetSpray"
        Me.chk_P3D_22.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_4
        '
        Me.chk_P3D_R_4.AutoSize = True
        Me.chk_P3D_R_4.Location = New System.Drawing.Point(301, 99)
        Me.chk_P3D_R_4.Name = "chk_P3D_R_4"
        Me.chk_P3D_R_4.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_4.TabIndex = 58
        Me.chk_P3D_R_4.UseVisualStyleBackColor = True
        '
        'chk_P3D_21
        '
        Me.chk_P3D_21.AutoSize = True
        Me.chk_P3D_21.Location = New System.Drawing.Point(374, 168)
        Me.chk_P3D_21.Name = "chk_P3D_21"
        Me.chk_P3D_21.Size = New System.Drawing.Size(111, 17)
        Me.chk_P3D_21.TabIndex = 20
        Me.chk_P3D_21.Text = "WheelSnowSpray"
        Me.chk_P3D_21.UseVisualStyleBackColor = True
        '
        'txt_P3D_11
        '
        Me.txt_P3D_11.Location = New System.Drawing.Point(156, 258)
        Me.txt_P3D_11.Name = "txt_P3D_11"
        Me.txt_P3D_11.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_11.TabIndex = 38
        Me.txt_P3D_11.Text = "fx_vaportrail_l"
        '
        'chk_P3D_20
        '
        Me.chk_P3D_20.AutoSize = True
        Me.chk_P3D_20.Location = New System.Drawing.Point(374, 145)
        Me.chk_P3D_20.Name = "chk_P3D_20"
        Me.chk_P3D_20.Size = New System.Drawing.Size(96, 17)
        Me.chk_P3D_20.TabIndex = 19
        Me.chk_P3D_20.Text = "SnowSkiTrack"
        Me.chk_P3D_20.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_3
        '
        Me.chk_P3D_R_3.AutoSize = True
        Me.chk_P3D_R_3.Location = New System.Drawing.Point(301, 76)
        Me.chk_P3D_R_3.Name = "chk_P3D_R_3"
        Me.chk_P3D_R_3.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_3.TabIndex = 57
        Me.chk_P3D_R_3.UseVisualStyleBackColor = True
        '
        'chk_P3D_19
        '
        Me.chk_P3D_19.AutoSize = True
        Me.chk_P3D_19.Location = New System.Drawing.Point(374, 122)
        Me.chk_P3D_19.Name = "chk_P3D_19"
        Me.chk_P3D_19.Size = New System.Drawing.Size(95, 17)
        Me.chk_P3D_19.TabIndex = 18
        Me.chk_P3D_19.Text = "SkidPavement"
        Me.chk_P3D_19.UseVisualStyleBackColor = True
        '
        'txt_P3D_12
        '
        Me.txt_P3D_12.Location = New System.Drawing.Point(156, 281)
        Me.txt_P3D_12.Name = "txt_P3D_12"
        Me.txt_P3D_12.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_12.TabIndex = 39
        Me.txt_P3D_12.Text = "fx_vaportrail_r"
        '
        'chk_P3D_18
        '
        Me.chk_P3D_18.AutoSize = True
        Me.chk_P3D_18.Location = New System.Drawing.Point(374, 99)
        Me.chk_P3D_18.Name = "chk_P3D_18"
        Me.chk_P3D_18.Size = New System.Drawing.Size(95, 17)
        Me.chk_P3D_18.TabIndex = 17
        Me.chk_P3D_18.Text = "EngineOilLeak"
        Me.chk_P3D_18.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_2
        '
        Me.chk_P3D_R_2.AutoSize = True
        Me.chk_P3D_R_2.Location = New System.Drawing.Point(301, 53)
        Me.chk_P3D_R_2.Name = "chk_P3D_R_2"
        Me.chk_P3D_R_2.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_2.TabIndex = 56
        Me.chk_P3D_R_2.UseVisualStyleBackColor = True
        '
        'chk_P3D_17
        '
        Me.chk_P3D_17.AutoSize = True
        Me.chk_P3D_17.Location = New System.Drawing.Point(374, 76)
        Me.chk_P3D_17.Name = "chk_P3D_17"
        Me.chk_P3D_17.Size = New System.Drawing.Size(99, 17)
        Me.chk_P3D_17.TabIndex = 16
        Me.chk_P3D_17.Text = "EngineDamage"
        Me.chk_P3D_17.UseVisualStyleBackColor = True
        '
        'txt_P3D_13
        '
        Me.txt_P3D_13.Location = New System.Drawing.Point(156, 304)
        Me.txt_P3D_13.Name = "txt_P3D_13"
        Me.txt_P3D_13.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_13.TabIndex = 40
        Me.txt_P3D_13.Text = "fx_wingtipvortice_l"
        '
        'chk_P3D_16
        '
        Me.chk_P3D_16.AutoSize = True
        Me.chk_P3D_16.Location = New System.Drawing.Point(374, 53)
        Me.chk_P3D_16.Name = "chk_P3D_16"
        Me.chk_P3D_16.Size = New System.Drawing.Size(76, 17)
        Me.chk_P3D_16.TabIndex = 15
        Me.chk_P3D_16.Text = "EngineFire"
        Me.chk_P3D_16.UseVisualStyleBackColor = True
        '
        'chk_P3D_R_1
        '
        Me.chk_P3D_R_1.AutoSize = True
        Me.chk_P3D_R_1.Location = New System.Drawing.Point(301, 30)
        Me.chk_P3D_R_1.Name = "chk_P3D_R_1"
        Me.chk_P3D_R_1.Size = New System.Drawing.Size(15, 14)
        Me.chk_P3D_R_1.TabIndex = 0
        Me.chk_P3D_R_1.UseVisualStyleBackColor = True
        '
        'chk_P3D_15
        '
        Me.chk_P3D_15.AutoSize = True
        Me.chk_P3D_15.Location = New System.Drawing.Point(374, 30)
        Me.chk_P3D_15.Name = "chk_P3D_15"
        Me.chk_P3D_15.Size = New System.Drawing.Size(69, 17)
        Me.chk_P3D_15.TabIndex = 14
        Me.chk_P3D_15.Text = "fueldump"
        Me.chk_P3D_15.UseVisualStyleBackColor = True
        '
        'txt_P3D_14
        '
        Me.txt_P3D_14.Location = New System.Drawing.Point(156, 327)
        Me.txt_P3D_14.Name = "txt_P3D_14"
        Me.txt_P3D_14.Size = New System.Drawing.Size(139, 20)
        Me.txt_P3D_14.TabIndex = 41
        Me.txt_P3D_14.Text = "fx_wingtipvortice_r"
        '
        'frm_Effects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 488)
        Me.Controls.Add(Me.txt_Information)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Effects"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Assign Effects"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
