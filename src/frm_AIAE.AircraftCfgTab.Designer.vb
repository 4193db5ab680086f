Partial Class frm_AIAE
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_AIAE))
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox15, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox10, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupBox7, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 376)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1065, 206)
        Me.TableLayoutPanel5.TabIndex = 4
        '
        'GroupBox15
        '
        Me.GroupBox15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox15.Controls.Add(Me.TableLayoutPanel17)
        Me.GroupBox15.Location = New System.Drawing.Point(855, 3)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(207, 200)
        Me.GroupBox15.TabIndex = 17
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "[General]"
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel18, 0, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel19, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel20, 0, 0)
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(7, 15)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 3
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(196, 182)
        Me.TableLayoutPanel17.TabIndex = 0
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel18.ColumnCount = 2
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.cmd_ShowLog, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.btn_MCXViewer, 1, 0)
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(3, 123)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(190, 56)
        Me.TableLayoutPanel18.TabIndex = 0
        '
        'cmd_ShowLog
        '
        Me.cmd_ShowLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_ShowLog.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmd_ShowLog.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_ShowLog.BackgroundImage = My.Resources.Resources.LogViewer
        Me.cmd_ShowLog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmd_ShowLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_ShowLog.Location = New System.Drawing.Point(3, 3)
        Me.cmd_ShowLog.Name = "cmd_ShowLog"
        Me.cmd_ShowLog.Size = New System.Drawing.Size(89, 50)
        Me.cmd_ShowLog.TabIndex = 44
        Me.cmd_ShowLog.UseVisualStyleBackColor = False
        '
        'btn_MCXViewer
        '
        Me.btn_MCXViewer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_MCXViewer.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_MCXViewer.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_MCXViewer.BackgroundImage = My.Resources.Resources.MCXViewer
        Me.btn_MCXViewer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_MCXViewer.Location = New System.Drawing.Point(98, 3)
        Me.btn_MCXViewer.Name = "btn_MCXViewer"
        Me.btn_MCXViewer.Size = New System.Drawing.Size(89, 50)
        Me.btn_MCXViewer.TabIndex = 48
        Me.btn_MCXViewer.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel19.ColumnCount = 1
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.btn_Save, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.Btn_Reload, 0, 1)
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(3, 63)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 2
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(190, 54)
        Me.TableLayoutPanel19.TabIndex = 1
        '
        'btn_Save
        '
        Me.btn_Save.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Save.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_Save.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Save.Location = New System.Drawing.Point(3, 3)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(184, 21)
        Me.btn_Save.TabIndex = 37
        Me.btn_Save.Text = "&Save"
        Me.btn_Save.UseVisualStyleBackColor = False
        '
        'Btn_Reload
        '
        Me.Btn_Reload.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Reload.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Btn_Reload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Reload.Location = New System.Drawing.Point(3, 30)
        Me.Btn_Reload.Name = "Btn_Reload"
        Me.Btn_Reload.Size = New System.Drawing.Size(184, 21)
        Me.Btn_Reload.TabIndex = 43
        Me.Btn_Reload.Text = "&Reload"
        Me.Btn_Reload.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel20.ColumnCount = 2
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.txt_general_atc_type, 1, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.txt_general_atc_model, 1, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.Label43, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Label42, 0, 1)
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 2
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(190, 54)
        Me.TableLayoutPanel20.TabIndex = 2
        '
        'txt_general_atc_type
        '
        Me.txt_general_atc_type.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_general_atc_type.Location = New System.Drawing.Point(65, 3)
        Me.txt_general_atc_type.Name = "txt_general_atc_type"
        Me.txt_general_atc_type.Size = New System.Drawing.Size(122, 20)
        Me.txt_general_atc_type.TabIndex = 0
        '
        'txt_general_atc_model
        '
        Me.txt_general_atc_model.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_general_atc_model.Location = New System.Drawing.Point(65, 30)
        Me.txt_general_atc_model.Name = "txt_general_atc_model"
        Me.txt_general_atc_model.Size = New System.Drawing.Size(122, 20)
        Me.txt_general_atc_model.TabIndex = 1
        '
        'Label43
        '
        Me.Label43.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 7)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(48, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "atc_type"
        '
        'Label42
        '
        Me.Label42.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(3, 34)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(56, 13)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "atc_model"
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.TableLayoutPanel9)
        Me.GroupBox10.Location = New System.Drawing.Point(429, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(420, 200)
        Me.GroupBox10.TabIndex = 16
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Jetways"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel9.ColumnCount = 6
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.93621!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.9362!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.9362!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.9362!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.96172!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.293461!))
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_0_0, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_0_1, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_0_2, 2, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_0_3, 3, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_0_4, 4, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_1_0, 0, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_1_1, 1, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_1_2, 2, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_1_3, 3, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_1_4, 4, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_2_0, 0, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_2_1, 1, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_2_2, 2, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_2_4, 4, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.txt_Exit_2_3, 3, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.Label30, 0, 5)
        Me.TableLayoutPanel9.Controls.Add(Me.Label55, 5, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label54, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label32, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Label53, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label52, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label33, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label26, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.chk_Exit_2, 5, 6)
        Me.TableLayoutPanel9.Controls.Add(Me.chk_Exit_0, 5, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.chk_Exit_1, 5, 4)
        Me.TableLayoutPanel9.Controls.Add(Me.Label25, 0, 0)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(9, 16)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 7
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28572!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(408, 181)
        Me.TableLayoutPanel9.TabIndex = 0
        '
        'txt_Exit_0_0
        '
        Me.txt_Exit_0_0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_0_0.Location = New System.Drawing.Point(3, 53)
        Me.txt_Exit_0_0.Name = "txt_Exit_0_0"
        Me.txt_Exit_0_0.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_0_0.TabIndex = 0
        '
        'txt_Exit_0_1
        '
        Me.txt_Exit_0_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_0_1.Location = New System.Drawing.Point(84, 53)
        Me.txt_Exit_0_1.Name = "txt_Exit_0_1"
        Me.txt_Exit_0_1.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_0_1.TabIndex = 1
        '
        'txt_Exit_0_2
        '
        Me.txt_Exit_0_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_0_2.Location = New System.Drawing.Point(165, 53)
        Me.txt_Exit_0_2.Name = "txt_Exit_0_2"
        Me.txt_Exit_0_2.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_0_2.TabIndex = 2
        '
        'txt_Exit_0_3
        '
        Me.txt_Exit_0_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_0_3.Location = New System.Drawing.Point(246, 53)
        Me.txt_Exit_0_3.Name = "txt_Exit_0_3"
        Me.txt_Exit_0_3.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_0_3.TabIndex = 3
        '
        'txt_Exit_0_4
        '
        Me.txt_Exit_0_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_0_4.Location = New System.Drawing.Point(327, 53)
        Me.txt_Exit_0_4.Name = "txt_Exit_0_4"
        Me.txt_Exit_0_4.Size = New System.Drawing.Size(42, 20)
        Me.txt_Exit_0_4.TabIndex = 4
        '
        'txt_Exit_1_0
        '
        Me.txt_Exit_1_0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_1_0.Location = New System.Drawing.Point(3, 103)
        Me.txt_Exit_1_0.Name = "txt_Exit_1_0"
        Me.txt_Exit_1_0.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_1_0.TabIndex = 6
        '
        'txt_Exit_1_1
        '
        Me.txt_Exit_1_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_1_1.Location = New System.Drawing.Point(84, 103)
        Me.txt_Exit_1_1.Name = "txt_Exit_1_1"
        Me.txt_Exit_1_1.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_1_1.TabIndex = 7
        '
        'txt_Exit_1_2
        '
        Me.txt_Exit_1_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_1_2.Location = New System.Drawing.Point(165, 103)
        Me.txt_Exit_1_2.Name = "txt_Exit_1_2"
        Me.txt_Exit_1_2.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_1_2.TabIndex = 8
        '
        'txt_Exit_1_3
        '
        Me.txt_Exit_1_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_1_3.Location = New System.Drawing.Point(246, 103)
        Me.txt_Exit_1_3.Name = "txt_Exit_1_3"
        Me.txt_Exit_1_3.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_1_3.TabIndex = 9
        '
        'txt_Exit_1_4
        '
        Me.txt_Exit_1_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_1_4.Location = New System.Drawing.Point(327, 103)
        Me.txt_Exit_1_4.Name = "txt_Exit_1_4"
        Me.txt_Exit_1_4.Size = New System.Drawing.Size(42, 20)
        Me.txt_Exit_1_4.TabIndex = 10
        '
        'txt_Exit_2_0
        '
        Me.txt_Exit_2_0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_2_0.Location = New System.Drawing.Point(3, 153)
        Me.txt_Exit_2_0.Name = "txt_Exit_2_0"
        Me.txt_Exit_2_0.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_2_0.TabIndex = 12
        '
        'txt_Exit_2_1
        '
        Me.txt_Exit_2_1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_2_1.Location = New System.Drawing.Point(84, 153)
        Me.txt_Exit_2_1.Name = "txt_Exit_2_1"
        Me.txt_Exit_2_1.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_2_1.TabIndex = 13
        '
        'txt_Exit_2_2
        '
        Me.txt_Exit_2_2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_2_2.Location = New System.Drawing.Point(165, 153)
        Me.txt_Exit_2_2.Name = "txt_Exit_2_2"
        Me.txt_Exit_2_2.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_2_2.TabIndex = 14
        '
        'txt_Exit_2_4
        '
        Me.txt_Exit_2_4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_2_4.Location = New System.Drawing.Point(327, 153)
        Me.txt_Exit_2_4.Name = "txt_Exit_2_4"
        Me.txt_Exit_2_4.Size = New System.Drawing.Size(42, 20)
        Me.txt_Exit_2_4.TabIndex = 16
        '
        'txt_Exit_2_3
        '
        Me.txt_Exit_2_3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Exit_2_3.Location = New System.Drawing.Point(246, 153)
        Me.txt_Exit_2_3.Name = "txt_Exit_2_3"
        Me.txt_Exit_2_3.Size = New System.Drawing.Size(75, 20)
        Me.txt_Exit_2_3.TabIndex = 15
        '
        'Label30
        '
        Me.Label30.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(24, 131)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 13)
        Me.Label30.TabIndex = 23
        Me.Label30.Text = "exit.2"
        '
        'Label55
        '
        Me.Label55.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(379, 6)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(22, 13)
        Me.Label55.TabIndex = 23
        Me.Label55.Text = "OK"
        '
        'Label54
        '
        Me.Label54.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(334, 6)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(27, 13)
        Me.Label54.TabIndex = 22
        Me.Label54.Text = "type"
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(24, 81)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(32, 13)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "exit.1"
        '
        'Label53
        '
        Me.Label53.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(263, 6)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(41, 13)
        Me.Label53.TabIndex = 21
        Me.Label53.Text = "vertical"
        '
        'Label52
        '
        Me.Label52.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(177, 6)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(51, 13)
        Me.Label52.TabIndex = 20
        Me.Label52.Text = "latitudinal"
        '
        'Label33
        '
        Me.Label33.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(24, 31)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "exit.0"
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(91, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(60, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "longitudinal"
        '
        'chk_Exit_2
        '
        Me.chk_Exit_2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_Exit_2.AutoCheck = False
        Me.chk_Exit_2.AutoSize = True
        Me.chk_Exit_2.Location = New System.Drawing.Point(382, 158)
        Me.chk_Exit_2.Name = "chk_Exit_2"
        Me.chk_Exit_2.Size = New System.Drawing.Size(15, 14)
        Me.chk_Exit_2.TabIndex = 17
        Me.chk_Exit_2.UseVisualStyleBackColor = True
        '
        'chk_Exit_0
        '
        Me.chk_Exit_0.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_Exit_0.AutoCheck = False
        Me.chk_Exit_0.AutoSize = True
        Me.chk_Exit_0.Location = New System.Drawing.Point(382, 55)
        Me.chk_Exit_0.Name = "chk_Exit_0"
        Me.chk_Exit_0.Size = New System.Drawing.Size(15, 14)
        Me.chk_Exit_0.TabIndex = 5
        Me.chk_Exit_0.UseVisualStyleBackColor = True
        '
        'chk_Exit_1
        '
        Me.chk_Exit_1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_Exit_1.AutoCheck = False
        Me.chk_Exit_1.AutoSize = True
        Me.chk_Exit_1.Location = New System.Drawing.Point(382, 105)
        Me.chk_Exit_1.Name = "chk_Exit_1"
        Me.chk_Exit_1.Size = New System.Drawing.Size(15, 14)
        Me.chk_Exit_1.TabIndex = 11
        Me.chk_Exit_1.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(9, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(62, 13)
        Me.Label25.TabIndex = 18
        Me.Label25.Text = "closure rate"
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.GroupBox9)
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(420, 200)
        Me.GroupBox7.TabIndex = 15
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Model Radius (FS9) / Wingspan (FSX)"
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 89)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(410, 110)
        Me.GroupBox9.TabIndex = 31
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "FSX"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel8.ColumnCount = 4
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.fsx_is_wingspan, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.fsx_is_meter, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.fsx_is_half, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.fsx_is_spotsize, 3, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.fsx_new_wingspan, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.fsx_new_spotsize, 3, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.fsx_new_meter, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.fsx_new_half, 2, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label51, 3, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label50, 2, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label49, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label48, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label47, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label29, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label28, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label27, 0, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 4
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(401, 91)
        Me.TableLayoutPanel8.TabIndex = 0
        '
        'fsx_is_wingspan
        '
        Me.fsx_is_wingspan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fsx_is_wingspan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fsx_is_wingspan.Location = New System.Drawing.Point(3, 16)
        Me.fsx_is_wingspan.Name = "fsx_is_wingspan"
        Me.fsx_is_wingspan.ReadOnly = True
        Me.fsx_is_wingspan.Size = New System.Drawing.Size(94, 20)
        Me.fsx_is_wingspan.TabIndex = 19
        Me.fsx_is_wingspan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fsx_is_meter
        '
        Me.fsx_is_meter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fsx_is_meter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fsx_is_meter.Location = New System.Drawing.Point(103, 16)
        Me.fsx_is_meter.Name = "fsx_is_meter"
        Me.fsx_is_meter.ReadOnly = True
        Me.fsx_is_meter.Size = New System.Drawing.Size(94, 20)
        Me.fsx_is_meter.TabIndex = 20
        Me.fsx_is_meter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fsx_is_half
        '
        Me.fsx_is_half.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fsx_is_half.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fsx_is_half.Location = New System.Drawing.Point(203, 16)
        Me.fsx_is_half.Name = "fsx_is_half"
        Me.fsx_is_half.ReadOnly = True
        Me.fsx_is_half.Size = New System.Drawing.Size(94, 20)
        Me.fsx_is_half.TabIndex = 21
        Me.fsx_is_half.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fsx_is_spotsize
        '
        Me.fsx_is_spotsize.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fsx_is_spotsize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fsx_is_spotsize.Location = New System.Drawing.Point(303, 16)
        Me.fsx_is_spotsize.Name = "fsx_is_spotsize"
        Me.fsx_is_spotsize.ReadOnly = True
        Me.fsx_is_spotsize.Size = New System.Drawing.Size(95, 20)
        Me.fsx_is_spotsize.TabIndex = 22
        Me.fsx_is_spotsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fsx_new_wingspan
        '
        Me.fsx_new_wingspan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fsx_new_wingspan.BackColor = System.Drawing.SystemColors.Window
        Me.fsx_new_wingspan.Location = New System.Drawing.Point(3, 61)
        Me.fsx_new_wingspan.Name = "fsx_new_wingspan"
        Me.fsx_new_wingspan.Size = New System.Drawing.Size(94, 20)
        Me.fsx_new_wingspan.TabIndex = 23
        Me.fsx_new_wingspan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fsx_new_spotsize
        '
        Me.fsx_new_spotsize.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fsx_new_spotsize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fsx_new_spotsize.Location = New System.Drawing.Point(303, 61)
        Me.fsx_new_spotsize.Name = "fsx_new_spotsize"
        Me.fsx_new_spotsize.ReadOnly = True
        Me.fsx_new_spotsize.Size = New System.Drawing.Size(95, 20)
        Me.fsx_new_spotsize.TabIndex = 26
        Me.fsx_new_spotsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fsx_new_meter
        '
        Me.fsx_new_meter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fsx_new_meter.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fsx_new_meter.Location = New System.Drawing.Point(103, 61)
        Me.fsx_new_meter.Name = "fsx_new_meter"
        Me.fsx_new_meter.ReadOnly = True
        Me.fsx_new_meter.Size = New System.Drawing.Size(94, 20)
        Me.fsx_new_meter.TabIndex = 24
        Me.fsx_new_meter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fsx_new_half
        '
        Me.fsx_new_half.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fsx_new_half.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.fsx_new_half.Location = New System.Drawing.Point(203, 61)
        Me.fsx_new_half.Name = "fsx_new_half"
        Me.fsx_new_half.ReadOnly = True
        Me.fsx_new_half.Size = New System.Drawing.Size(94, 20)
        Me.fsx_new_half.TabIndex = 25
        Me.fsx_new_half.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(326, 45)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(48, 13)
        Me.Label51.TabIndex = 34
        Me.Label51.Text = "spot size"
        '
        'Label50
        '
        Me.Label50.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(222, 45)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(55, 13)
        Me.Label50.TabIndex = 33
        Me.Label50.Text = "div by two"
        '
        'Label49
        '
        Me.Label49.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(117, 45)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(66, 13)
        Me.Label49.TabIndex = 32
        Me.Label49.Text = "converted m"
        '
        'Label48
        '
        Me.Label48.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(16, 45)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(68, 13)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = "new span (ft)"
        '
        'Label47
        '
        Me.Label47.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(326, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(48, 13)
        Me.Label47.TabIndex = 30
        Me.Label47.Text = "spot size"
        '
        'Label29
        '
        Me.Label29.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(222, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(55, 13)
        Me.Label29.TabIndex = 29
        Me.Label29.Text = "div by two"
        '
        'Label28
        '
        Me.Label28.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(117, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(66, 13)
        Me.Label28.TabIndex = 28
        Me.Label28.Text = "converted m"
        '
        'Label27
        '
        Me.Label27.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(16, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(67, 13)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "wingspan (ft)"
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.TableLayoutPanel10)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(410, 70)
        Me.GroupBox8.TabIndex = 32
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "FS9"
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.cmd_ChangeFS9Radius, 3, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.cmb_fs9_models, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txt_AC_Radius, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txt_AC_NewRadius, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label56, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label41, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label40, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label39, 0, 0)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(3, 17)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 44.44444!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.55556!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(401, 51)
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'cmd_ChangeFS9Radius
        '
        Me.cmd_ChangeFS9Radius.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_ChangeFS9Radius.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_ChangeFS9Radius.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_ChangeFS9Radius.Location = New System.Drawing.Point(323, 25)
        Me.cmd_ChangeFS9Radius.Name = "cmd_ChangeFS9Radius"
        Me.cmd_ChangeFS9Radius.Size = New System.Drawing.Size(75, 23)
        Me.cmd_ChangeFS9Radius.TabIndex = 33
        Me.cmd_ChangeFS9Radius.Text = "Change"
        Me.cmd_ChangeFS9Radius.UseVisualStyleBackColor = False
        '
        'cmb_fs9_models
        '
        Me.cmb_fs9_models.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_fs9_models.FormattingEnabled = True
        Me.cmb_fs9_models.Location = New System.Drawing.Point(3, 25)
        Me.cmb_fs9_models.Name = "cmb_fs9_models"
        Me.cmb_fs9_models.Size = New System.Drawing.Size(154, 21)
        Me.cmb_fs9_models.TabIndex = 30
        '
        'txt_AC_Radius
        '
        Me.txt_AC_Radius.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AC_Radius.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_AC_Radius.Location = New System.Drawing.Point(163, 25)
        Me.txt_AC_Radius.Name = "txt_AC_Radius"
        Me.txt_AC_Radius.ReadOnly = True
        Me.txt_AC_Radius.Size = New System.Drawing.Size(74, 20)
        Me.txt_AC_Radius.TabIndex = 17
        Me.txt_AC_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_AC_NewRadius
        '
        Me.txt_AC_NewRadius.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AC_NewRadius.Location = New System.Drawing.Point(243, 25)
        Me.txt_AC_NewRadius.Name = "txt_AC_NewRadius"
        Me.txt_AC_NewRadius.Size = New System.Drawing.Size(74, 20)
        Me.txt_AC_NewRadius.TabIndex = 32
        Me.txt_AC_NewRadius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label56
        '
        Me.Label56.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(344, 4)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(33, 13)
        Me.Label56.TabIndex = 37
        Me.Label56.Text = "Apply"
        '
        'Label41
        '
        Me.Label41.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(260, 4)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 13)
        Me.Label41.TabIndex = 36
        Me.Label41.Text = "New Ø"
        '
        'Label40
        '
        Me.Label40.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(192, 4)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(15, 13)
        Me.Label40.TabIndex = 35
        Me.Label40.Text = "Ø"
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(62, 4)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(36, 13)
        Me.Label39.TabIndex = 34
        Me.Label39.Text = "Model"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel15.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel15.ColumnCount = 3
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        Me.TableLayoutPanel15.Controls.Add(Me.txt_description, 1, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.btn_description, 2, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.txt_title, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Label46, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Label45, 0, 0)
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 2
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(1065, 75)
        Me.TableLayoutPanel15.TabIndex = 2
        '
        'txt_description
        '
        Me.txt_description.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_description.Location = New System.Drawing.Point(50, 45)
        Me.txt_description.Multiline = True
        Me.txt_description.Name = "txt_description"
        Me.txt_description.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_description.Size = New System.Drawing.Size(921, 22)
        Me.txt_description.TabIndex = 44
        '
        'btn_description
        '
        Me.btn_description.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_description.Image = CType(resources.GetObject("btn_description.Image"), System.Drawing.Image)
        Me.btn_description.Location = New System.Drawing.Point(1004, 42)
        Me.btn_description.Name = "btn_description"
        Me.btn_description.Size = New System.Drawing.Size(31, 27)
        Me.btn_description.TabIndex = 47
        Me.btn_description.UseVisualStyleBackColor = True
        '
        'txt_title
        '
        Me.txt_title.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_title.Location = New System.Drawing.Point(50, 9)
        Me.txt_title.Name = "txt_title"
        Me.txt_title.Size = New System.Drawing.Size(921, 20)
        Me.txt_title.TabIndex = 43
        '
        'Label46
        '
        Me.Label46.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(5, 49)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(36, 13)
        Me.Label46.TabIndex = 46
        Me.Label46.Text = "descr."
        '
        'Label45
        '
        Me.Label45.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(12, 12)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(23, 13)
        Me.Label45.TabIndex = 45
        Me.Label45.Text = "title"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox13, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox5, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox6, 1, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 84)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1065, 286)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.TableLayoutPanel11)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(366, 204)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel11.ColumnCount = 3
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel11.Controls.Add(Me.cmb_modelMulti, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btn_model, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.btn_atc_heavy, 2, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.chk_atc_heavy, 1, 4)
        Me.TableLayoutPanel11.Controls.Add(Me.btn_airfile, 2, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.cmb_sim, 1, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.txt_AC_MdlVer, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.cmb_texture, 1, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.Label24, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.txt_ac_model_status, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label15, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label13, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.Label14, 0, 2)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(1, 11)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 5
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(360, 191)
        Me.TableLayoutPanel11.TabIndex = 0
        '
        'cmb_modelMulti
        '
        Me.cmb_modelMulti.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_modelMulti.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cmb_modelMulti.FormattingEnabled = True
        Me.cmb_modelMulti.Location = New System.Drawing.Point(72, 8)
        Me.cmb_modelMulti.Name = "cmb_modelMulti"
        Me.cmb_modelMulti.Size = New System.Drawing.Size(247, 21)
        Me.cmb_modelMulti.TabIndex = 47
        '
        'btn_model
        '
        Me.btn_model.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_model.Image = CType(resources.GetObject("btn_model.Image"), System.Drawing.Image)
        Me.btn_model.Location = New System.Drawing.Point(326, 7)
        Me.btn_model.Name = "btn_model"
        Me.btn_model.Size = New System.Drawing.Size(29, 24)
        Me.btn_model.TabIndex = 41
        Me.btn_model.UseVisualStyleBackColor = True
        '
        'btn_atc_heavy
        '
        Me.btn_atc_heavy.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_atc_heavy.Image = CType(resources.GetObject("btn_atc_heavy.Image"), System.Drawing.Image)
        Me.btn_atc_heavy.Location = New System.Drawing.Point(326, 159)
        Me.btn_atc_heavy.Name = "btn_atc_heavy"
        Me.btn_atc_heavy.Size = New System.Drawing.Size(29, 24)
        Me.btn_atc_heavy.TabIndex = 13
        Me.btn_atc_heavy.UseVisualStyleBackColor = True
        '
        'chk_atc_heavy
        '
        Me.chk_atc_heavy.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.chk_atc_heavy.AutoSize = True
        Me.chk_atc_heavy.Location = New System.Drawing.Point(243, 163)
        Me.chk_atc_heavy.Name = "chk_atc_heavy"
        Me.chk_atc_heavy.Size = New System.Drawing.Size(76, 17)
        Me.chk_atc_heavy.TabIndex = 6
        Me.chk_atc_heavy.Text = "atc_heavy"
        Me.chk_atc_heavy.UseVisualStyleBackColor = True
        '
        'btn_airfile
        '
        Me.btn_airfile.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_airfile.Image = CType(resources.GetObject("btn_airfile.Image"), System.Drawing.Image)
        Me.btn_airfile.Location = New System.Drawing.Point(326, 121)
        Me.btn_airfile.Name = "btn_airfile"
        Me.btn_airfile.Size = New System.Drawing.Size(29, 24)
        Me.btn_airfile.TabIndex = 42
        Me.btn_airfile.UseVisualStyleBackColor = True
        '
        'cmb_sim
        '
        Me.cmb_sim.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_sim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_sim.FormattingEnabled = True
        Me.cmb_sim.Location = New System.Drawing.Point(72, 122)
        Me.cmb_sim.Name = "cmb_sim"
        Me.cmb_sim.Size = New System.Drawing.Size(247, 21)
        Me.cmb_sim.TabIndex = 2
        '
        'txt_AC_MdlVer
        '
        Me.txt_AC_MdlVer.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AC_MdlVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_AC_MdlVer.Location = New System.Drawing.Point(72, 47)
        Me.txt_AC_MdlVer.Name = "txt_AC_MdlVer"
        Me.txt_AC_MdlVer.Size = New System.Drawing.Size(247, 20)
        Me.txt_AC_MdlVer.TabIndex = 46
        Me.txt_AC_MdlVer.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmb_texture
        '
        Me.cmb_texture.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_texture.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_texture.FormattingEnabled = True
        Me.cmb_texture.Location = New System.Drawing.Point(72, 84)
        Me.cmb_texture.Name = "cmb_texture"
        Me.cmb_texture.Size = New System.Drawing.Size(247, 21)
        Me.cmb_texture.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 50)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 13)
        Me.Label24.TabIndex = 49
        Me.Label24.Text = "vers./status"
        '
        'txt_ac_model_status
        '
        Me.txt_ac_model_status.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ac_model_status.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_ac_model_status.Location = New System.Drawing.Point(325, 47)
        Me.txt_ac_model_status.Name = "txt_ac_model_status"
        Me.txt_ac_model_status.Size = New System.Drawing.Size(32, 20)
        Me.txt_ac_model_status.TabIndex = 48
        Me.txt_ac_model_status.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "model"
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 126)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "sim/airfile"
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(3, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 13)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "texture"
        '
    End Sub

End Class
