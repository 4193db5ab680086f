Partial Class frm_AIAE
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_AIAE))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStripStatusMCX_SetViewMode.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusMCX_ViewFreeRotate, Me.ToolStripStatusMCX_ViewFront, Me.ToolStripStatusMCX_ViewBack, Me.ToolStripStatusMCX_ViewTop, Me.ToolStripStatusMCX_ViewBottom, Me.ToolStripStatusMCX_ViewLeft, Me.ToolStripStatusMCX_ViewRight})
        Me.ToolStripStatusMCX_SetViewMode.Image = CType(resources.GetObject("ToolStripStatusMCX_SetViewMode.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_SetViewMode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMCX_SetViewMode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripStatusMCX_SetViewMode.Name = "ToolStripStatusMCX_SetViewMode"
        Me.ToolStripStatusMCX_SetViewMode.Size = New System.Drawing.Size(121, 27)
        Me.ToolStripStatusMCX_SetViewMode.Text = "Set View Mode"
        Me.ToolStripStatusMCX_SetViewMode.ToolTipText = "Set the view direction on the model"
        '
        'ToolStripStatusMCX_ViewFreeRotate
        '
        Me.ToolStripStatusMCX_ViewFreeRotate.Image = CType(resources.GetObject("ToolStripStatusMCX_ViewFreeRotate.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_ViewFreeRotate.Name = "ToolStripStatusMCX_ViewFreeRotate"
        Me.ToolStripStatusMCX_ViewFreeRotate.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripStatusMCX_ViewFreeRotate.Text = "Free Rotate"
        Me.ToolStripStatusMCX_ViewFreeRotate.ToolTipText = "Freely rotate the model"
        '
        'ToolStripStatusMCX_ViewFront
        '
        Me.ToolStripStatusMCX_ViewFront.Image = CType(resources.GetObject("ToolStripStatusMCX_ViewFront.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_ViewFront.Name = "ToolStripStatusMCX_ViewFront"
        Me.ToolStripStatusMCX_ViewFront.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripStatusMCX_ViewFront.Text = "Front View"
        Me.ToolStripStatusMCX_ViewFront.ToolTipText = "View from front"
        '
        'ToolStripStatusMCX_ViewBack
        '
        Me.ToolStripStatusMCX_ViewBack.Image = CType(resources.GetObject("ToolStripStatusMCX_ViewBack.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_ViewBack.Name = "ToolStripStatusMCX_ViewBack"
        Me.ToolStripStatusMCX_ViewBack.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripStatusMCX_ViewBack.Text = "Back View"
        Me.ToolStripStatusMCX_ViewBack.ToolTipText = "View from back"
        '
        'ToolStripStatusMCX_ViewTop
        '
        Me.ToolStripStatusMCX_ViewTop.Image = CType(resources.GetObject("ToolStripStatusMCX_ViewTop.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_ViewTop.Name = "ToolStripStatusMCX_ViewTop"
        Me.ToolStripStatusMCX_ViewTop.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripStatusMCX_ViewTop.Text = "Top View"
        Me.ToolStripStatusMCX_ViewTop.ToolTipText = "View from top"
        '
        'ToolStripStatusMCX_ViewBottom
        '
        Me.ToolStripStatusMCX_ViewBottom.Image = CType(resources.GetObject("ToolStripStatusMCX_ViewBottom.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_ViewBottom.Name = "ToolStripStatusMCX_ViewBottom"
        Me.ToolStripStatusMCX_ViewBottom.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripStatusMCX_ViewBottom.Text = "Bottom View"
        Me.ToolStripStatusMCX_ViewBottom.ToolTipText = "View from bottom"
        '
        'ToolStripStatusMCX_ViewLeft
        '
        Me.ToolStripStatusMCX_ViewLeft.Image = CType(resources.GetObject("ToolStripStatusMCX_ViewLeft.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_ViewLeft.Name = "ToolStripStatusMCX_ViewLeft"
        Me.ToolStripStatusMCX_ViewLeft.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripStatusMCX_ViewLeft.Text = "Left View"
        Me.ToolStripStatusMCX_ViewLeft.ToolTipText = "View from left"
        '
        'ToolStripStatusMCX_ViewRight
        '
        Me.ToolStripStatusMCX_ViewRight.Image = CType(resources.GetObject("ToolStripStatusMCX_ViewRight.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_ViewRight.Name = "ToolStripStatusMCX_ViewRight"
        Me.ToolStripStatusMCX_ViewRight.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripStatusMCX_ViewRight.Text = "Right View"
        Me.ToolStripStatusMCX_ViewRight.ToolTipText = "View from right"
        '
        'ToolStripStatusMCX_Log
        '
        Me.ToolStripStatusMCX_Log.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusMCX_Log.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.ToolStripStatusMCX_Log.Name = "ToolStripStatusMCX_Log"
        Me.ToolStripStatusMCX_Log.Size = New System.Drawing.Size(31, 24)
        Me.ToolStripStatusMCX_Log.Text = "Log"
        Me.ToolStripStatusMCX_Log.ToolTipText = "Shows the MCX component loading log file"
        '
        'ToolStripStatusMCX_CurrentModel
        '
        Me.ToolStripStatusMCX_CurrentModel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusMCX_CurrentModel.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusMCX_CurrentModel.Name = "ToolStripStatusMCX_CurrentModel"
        Me.ToolStripStatusMCX_CurrentModel.Size = New System.Drawing.Size(255, 24)
        Me.ToolStripStatusMCX_CurrentModel.Spring = True
        Me.ToolStripStatusMCX_CurrentModel.Text = "no model"
        Me.ToolStripStatusMCX_CurrentModel.ToolTipText = "Currently loaded model name"
        '
        'ToolStripStatusMCX_CurrentTexture
        '
        Me.ToolStripStatusMCX_CurrentTexture.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusMCX_CurrentTexture.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusMCX_CurrentTexture.Name = "ToolStripStatusMCX_CurrentTexture"
        Me.ToolStripStatusMCX_CurrentTexture.Size = New System.Drawing.Size(65, 24)
        Me.ToolStripStatusMCX_CurrentTexture.Text = "no texture"
        Me.ToolStripStatusMCX_CurrentTexture.ToolTipText = "Currently loaded texture name"
        '
        'ToolStripStatusMCX_Toolbar
        '
        Me.ToolStripStatusMCX_Toolbar.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusMCX_Toolbar.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.ToolStripStatusMCX_Toolbar.Image = CType(resources.GetObject("ToolStripStatusMCX_Toolbar.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_Toolbar.Name = "ToolStripStatusMCX_Toolbar"
        Me.ToolStripStatusMCX_Toolbar.Size = New System.Drawing.Size(107, 24)
        Me.ToolStripStatusMCX_Toolbar.Text = "Toolbar on/off"
        Me.ToolStripStatusMCX_Toolbar.ToolTipText = "Toggle toolbar on/ off"
        '
        'ToolStripStatusMCX_Dummy1
        '
        Me.ToolStripStatusMCX_Dummy1.Name = "ToolStripStatusMCX_Dummy1"
        Me.ToolStripStatusMCX_Dummy1.Size = New System.Drawing.Size(13, 24)
        Me.ToolStripStatusMCX_Dummy1.Text = "  "
        '
        'ToolStripStatusMCX_Screenshot
        '
        Me.ToolStripStatusMCX_Screenshot.Image = CType(resources.GetObject("ToolStripStatusMCX_Screenshot.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_Screenshot.Name = "ToolStripStatusMCX_Screenshot"
        Me.ToolStripStatusMCX_Screenshot.Size = New System.Drawing.Size(20, 24)
        Me.ToolStripStatusMCX_Screenshot.ToolTipText = "Makes a screen shot of the Model Viewer (without toolbars) and offers to save it " & _
    "as file"
        '
        'ToolStripStatusMCX_Dummy2
        '
        Me.ToolStripStatusMCX_Dummy2.AutoSize = False
        Me.ToolStripStatusMCX_Dummy2.Name = "ToolStripStatusMCX_Dummy2"
        Me.ToolStripStatusMCX_Dummy2.Size = New System.Drawing.Size(8, 24)
        '
        'ToolStripStatusMCX_AboutMCX
        '
        Me.ToolStripStatusMCX_AboutMCX.Image = My.Resources.Resources.btn_ico_about
        Me.ToolStripStatusMCX_AboutMCX.Name = "ToolStripStatusMCX_AboutMCX"
        Me.ToolStripStatusMCX_AboutMCX.Size = New System.Drawing.Size(20, 24)
        '
        'Renderer3DControl1
        '
        Me.Renderer3DControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Renderer3DControl1.Location = New System.Drawing.Point(2, 3)
        Me.Renderer3DControl1.Name = "Renderer3DControl1"
        Me.Renderer3DControl1.ShowStatusBar = False
        Me.Renderer3DControl1.ShowToolbar = False
        Me.Renderer3DControl1.Size = New System.Drawing.Size(1080, 544)
        Me.Renderer3DControl1.TabIndex = 4
        '
        'TabPage4
        '
        Me.TabPage4.AccessibleName = "TabPage_Texture"
        Me.TabPage4.Controls.Add(Me.Panel2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1080, 595)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Textures"
        Me.TabPage4.ToolTipText = "Show texture details"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel24)
        Me.Panel2.Location = New System.Drawing.Point(2, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1075, 607)
        Me.Panel2.TabIndex = 1
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel24.ColumnCount = 1
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel24.Controls.Add(Me.TableLayoutPanel21, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.TableLayoutPanel26, 0, 1)
        Me.TableLayoutPanel24.Location = New System.Drawing.Point(5, 2)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.RowCount = 2
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(1064, 608)
        Me.TableLayoutPanel24.TabIndex = 3
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel21.ColumnCount = 3
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel21.Controls.Add(Me.cmd_LoadTextures, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.txt_CountTextures, 1, 0)
        Me.TableLayoutPanel21.Location = New System.Drawing.Point(3, 4)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 1
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(1058, 52)
        Me.TableLayoutPanel21.TabIndex = 4
        '
        'cmd_LoadTextures
        '
        Me.cmd_LoadTextures.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_LoadTextures.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_LoadTextures.Location = New System.Drawing.Point(18, 12)
        Me.cmd_LoadTextures.Name = "cmd_LoadTextures"
        Me.cmd_LoadTextures.Size = New System.Drawing.Size(213, 28)
        Me.cmd_LoadTextures.TabIndex = 2
        Me.cmd_LoadTextures.Text = "Load all textures"
        Me.cmd_LoadTextures.UseVisualStyleBackColor = False
        '
        'txt_CountTextures
        '
        Me.txt_CountTextures.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_CountTextures.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CountTextures.Location = New System.Drawing.Point(276, 16)
        Me.txt_CountTextures.Name = "txt_CountTextures"
        Me.txt_CountTextures.ReadOnly = True
        Me.txt_CountTextures.Size = New System.Drawing.Size(98, 20)
        Me.txt_CountTextures.TabIndex = 3
        Me.txt_CountTextures.Text = "0 texture(s)"
        Me.txt_CountTextures.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel26
        '
        Me.TableLayoutPanel26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel26.ColumnCount = 1
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel26.Controls.Add(Me.DataGridView2, 0, 0)
        Me.TableLayoutPanel26.Location = New System.Drawing.Point(3, 63)
        Me.TableLayoutPanel26.Name = "TableLayoutPanel26"
        Me.TableLayoutPanel26.RowCount = 1
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 542.0!))
        Me.TableLayoutPanel26.Size = New System.Drawing.Size(1058, 542)
        Me.TableLayoutPanel26.TabIndex = 5
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.texture_section, Me.texture_file, Me.texture_format, Me.texture_width, Me.texture_heigth, Me.texture_bit, Me.texture_mip, Me.texture_alpha, Me.texture_dxt, Me.texture_path, Me.texture_Show, Me.texture_Edit, Me.texture_Delete})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView2.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView2.ShowCellToolTips = False
        Me.DataGridView2.Size = New System.Drawing.Size(1052, 536)
        Me.DataGridView2.TabIndex = 8
        '
        'texture_section
        '
        Me.texture_section.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_section.HeaderText = "Texture"
        Me.texture_section.Name = "texture_section"
        Me.texture_section.ReadOnly = True
        Me.texture_section.Width = 68
        '
        'texture_file
        '
        Me.texture_file.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.texture_file.HeaderText = "File"
        Me.texture_file.Name = "texture_file"
        Me.texture_file.ReadOnly = True
        '
        'texture_format
        '
        Me.texture_format.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_format.HeaderText = "Format"
        Me.texture_format.Name = "texture_format"
        Me.texture_format.ReadOnly = True
        Me.texture_format.Width = 64
        '
        'texture_width
        '
        Me.texture_width.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_width.HeaderText = "Width"
        Me.texture_width.Name = "texture_width"
        Me.texture_width.ReadOnly = True
        Me.texture_width.Width = 60
        '
        'texture_heigth
        '
        Me.texture_heigth.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_heigth.HeaderText = "Heigth"
        Me.texture_heigth.Name = "texture_heigth"
        Me.texture_heigth.ReadOnly = True
        Me.texture_heigth.Width = 63
        '
        'texture_bit
        '
        Me.texture_bit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_bit.HeaderText = "Bit"
        Me.texture_bit.Name = "texture_bit"
        Me.texture_bit.ReadOnly = True
        Me.texture_bit.Width = 44
        '
        'texture_mip
        '
        Me.texture_mip.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_mip.HeaderText = "Mips"
        Me.texture_mip.Name = "texture_mip"
        Me.texture_mip.ReadOnly = True
        Me.texture_mip.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.texture_mip.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.texture_mip.Width = 54
        '
        'texture_alpha
        '
        Me.texture_alpha.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_alpha.HeaderText = "Alpha"
        Me.texture_alpha.Name = "texture_alpha"
        Me.texture_alpha.ReadOnly = True
        Me.texture_alpha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.texture_alpha.Width = 59
        '
        'texture_dxt
        '
        Me.texture_dxt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_dxt.HeaderText = "DXT"
        Me.texture_dxt.Name = "texture_dxt"
        Me.texture_dxt.ReadOnly = True
        Me.texture_dxt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.texture_dxt.Width = 54
        '
        'texture_path
        '
        Me.texture_path.HeaderText = "Path"
        Me.texture_path.Name = "texture_path"
        Me.texture_path.ReadOnly = True
        Me.texture_path.Visible = False
        '
        'texture_Show
        '
        Me.texture_Show.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_Show.HeaderText = "View texture"
        Me.texture_Show.Name = "texture_Show"
        Me.texture_Show.ReadOnly = True
        Me.texture_Show.Text = "Show"
        Me.texture_Show.Width = 71
        '
        'texture_Edit
        '
        Me.texture_Edit.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_Edit.HeaderText = "Edit texture"
        Me.texture_Edit.Name = "texture_Edit"
        Me.texture_Edit.ReadOnly = True
        Me.texture_Edit.Text = "Edit"
        Me.texture_Edit.UseColumnTextForButtonValue = True
        Me.texture_Edit.Visible = False
        '
        'texture_Delete
        '
        Me.texture_Delete.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.texture_Delete.HeaderText = "Delete texture"
        Me.texture_Delete.Name = "texture_Delete"
        Me.texture_Delete.ReadOnly = True
        Me.texture_Delete.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.texture_Delete.Text = "Delete"
        Me.texture_Delete.UseColumnTextForButtonValue = True
        Me.texture_Delete.Width = 79
        '
        'TabPage5
        '
        Me.TabPage5.AccessibleName = "TabPage_Backup"
        Me.TabPage5.Controls.Add(Me.Panel3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1080, 595)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Backups (*.owl)"
        Me.TabPage5.ToolTipText = "Manage backups"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel22)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1075, 607)
        Me.Panel3.TabIndex = 1
        '
        'TableLayoutPanel22
        '
        Me.TableLayoutPanel22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel22.ColumnCount = 1
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel22.Controls.Add(Me.TableLayoutPanel25, 0, 1)
        Me.TableLayoutPanel22.Controls.Add(Me.TableLayoutPanel23, 0, 0)
        Me.TableLayoutPanel22.Location = New System.Drawing.Point(5, 2)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.RowCount = 2
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 90.0!))
        Me.TableLayoutPanel22.Size = New System.Drawing.Size(1064, 608)
        Me.TableLayoutPanel22.TabIndex = 0
        '
        'TableLayoutPanel25
        '
        Me.TableLayoutPanel25.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel25.ColumnCount = 1
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel25.Controls.Add(Me.DataGridView3, 0, 0)
        Me.TableLayoutPanel25.Location = New System.Drawing.Point(3, 63)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.RowCount = 1
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel25.Size = New System.Drawing.Size(1058, 542)
        Me.TableLayoutPanel25.TabIndex = 1
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.grid_Backup_Date, Me.grid_Backup_Change, Me.grid_Backup_Path, Me.grid_Backup_Restore, Me.grid_Backup_Delete})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView3.Location = New System.Drawing.Point(3, 3)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(1052, 536)
        Me.DataGridView3.TabIndex = 47
        '
        'grid_Backup_Date
        '
        Me.grid_Backup_Date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.grid_Backup_Date.Frozen = True
        Me.grid_Backup_Date.HeaderText = "Date"
        Me.grid_Backup_Date.Name = "grid_Backup_Date"
        Me.grid_Backup_Date.ReadOnly = True
        Me.grid_Backup_Date.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.grid_Backup_Date.Width = 55
        '
        'grid_Backup_Change
        '
        Me.grid_Backup_Change.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.grid_Backup_Change.HeaderText = "Change"
        Me.grid_Backup_Change.Name = "grid_Backup_Change"
        Me.grid_Backup_Change.ReadOnly = True
        Me.grid_Backup_Change.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'grid_Backup_Path
        '
        Me.grid_Backup_Path.HeaderText = "Path"
        Me.grid_Backup_Path.Name = "grid_Backup_Path"
        Me.grid_Backup_Path.ReadOnly = True
        Me.grid_Backup_Path.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_Backup_Path.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.grid_Backup_Path.Visible = False
        '
        'grid_Backup_Restore
        '
        Me.grid_Backup_Restore.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.grid_Backup_Restore.HeaderText = "Restore"
        Me.grid_Backup_Restore.Name = "grid_Backup_Restore"
        Me.grid_Backup_Restore.ReadOnly = True
        Me.grid_Backup_Restore.Text = "Restore"
        Me.grid_Backup_Restore.ToolTipText = "Restore selected configuration"
        Me.grid_Backup_Restore.UseColumnTextForButtonValue = True
        Me.grid_Backup_Restore.Width = 50
        '
        'grid_Backup_Delete
        '
        Me.grid_Backup_Delete.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.grid_Backup_Delete.HeaderText = "Delete"
        Me.grid_Backup_Delete.Name = "grid_Backup_Delete"
        Me.grid_Backup_Delete.ReadOnly = True
        Me.grid_Backup_Delete.Text = "Delete"
        Me.grid_Backup_Delete.ToolTipText = "Delete this and all newer backups"
        Me.grid_Backup_Delete.UseColumnTextForButtonValue = True
        Me.grid_Backup_Delete.Width = 44
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel23.ColumnCount = 4
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel23.Controls.Add(Me.btn_DeleteAllBackups, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.txt_CountBackup, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label44, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.RichTextBox1, 2, 0)
        Me.TableLayoutPanel23.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.RowCount = 1
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(1058, 52)
        Me.TableLayoutPanel23.TabIndex = 0
        '
        'btn_DeleteAllBackups
        '
        Me.btn_DeleteAllBackups.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_DeleteAllBackups.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_DeleteAllBackups.Location = New System.Drawing.Point(288, 14)
        Me.btn_DeleteAllBackups.Name = "btn_DeleteAllBackups"
        Me.btn_DeleteAllBackups.Size = New System.Drawing.Size(108, 23)
        Me.btn_DeleteAllBackups.TabIndex = 56
        Me.btn_DeleteAllBackups.Text = "Delete all backups"
        Me.btn_DeleteAllBackups.UseVisualStyleBackColor = False
        '
        'txt_CountBackup
        '
        Me.txt_CountBackup.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_CountBackup.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CountBackup.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CountBackup.Location = New System.Drawing.Point(179, 13)
        Me.txt_CountBackup.Name = "txt_CountBackup"
        Me.txt_CountBackup.ReadOnly = True
        Me.txt_CountBackup.Size = New System.Drawing.Size(63, 26)
        Me.txt_CountBackup.TabIndex = 55
        Me.txt_CountBackup.Text = "0"
        Me.txt_CountBackup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label44
        '
        Me.Label44.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(8, 19)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(141, 13)
        Me.Label44.TabIndex = 54
        Me.Label44.Text = "Backup files in current folder"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.Color.White
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox1.Location = New System.Drawing.Point(424, 3)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(631, 46)
        Me.RichTextBox1.TabIndex = 57
        Me.RichTextBox1.Text = "Restore a backup version to replace the current aircraft.cfg, All backups created " & _
    "after the restored version will be discarded and deleted."
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(430, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(314, 226)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 167)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(82, 13)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "prop_anim_ratio"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "ui_type"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "ui_variation"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "ui_manufacturer"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "ui_typerole"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "ui_createdby"
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.NavajoWhite
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ShowAlways = True
        '
        'MenuStripAIAE
        '
        Me.MenuStripAIAE.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStripAIAE.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenu_File, Me.ToolStripMenu_Settings, Me.ToolStripMenu_Tools, Me.ToolStripMenu_Help})
        Me.MenuStripAIAE.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripAIAE.Name = "MenuStripAIAE"
        Me.MenuStripAIAE.Size = New System.Drawing.Size(1384, 24)
        Me.MenuStripAIAE.TabIndex = 14
        Me.MenuStripAIAE.Text = "MenuStrip1"
        '
        'ToolStripMenu_File
        '
        Me.ToolStripMenu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuFile_OpenCFGFile, Me.ToolStripMenuFile_OpenFolderExplorer, Me.ToolStripMenuFile_Separator1, Me.ToolStripMenuFile_ConnectNetworkDrive, Me.ToolStripMenuFile_DisconnetNetworkDrive, Me.ToolStripMenuFile_Separator2, Me.ToolStripMenuFile_ViewLogs, Me.ToolStripMenuFile_Separator3, Me.ToolStripMenuFile_CloseApp})
        Me.ToolStripMenu_File.Name = "ToolStripMenu_File"
        Me.ToolStripMenu_File.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenu_File.Text = "&File"
        '
        'ToolStripMenuFile_OpenCFGFile
        '
        Me.ToolStripMenuFile_OpenCFGFile.Enabled = False
        Me.ToolStripMenuFile_OpenCFGFile.Name = "ToolStripMenuFile_OpenCFGFile"
        Me.ToolStripMenuFile_OpenCFGFile.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuFile_OpenCFGFile.Text = "Open Aircraft.CFG..."
        Me.ToolStripMenuFile_OpenCFGFile.ToolTipText = "Open the current aircraft.cfg in your default text editor"
        '
        'ToolStripMenuFile_OpenFolderExplorer
        '
        Me.ToolStripMenuFile_OpenFolderExplorer.Name = "ToolStripMenuFile_OpenFolderExplorer"
        Me.ToolStripMenuFile_OpenFolderExplorer.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuFile_OpenFolderExplorer.Text = "Open folder in Explorer..."
        Me.ToolStripMenuFile_OpenFolderExplorer.ToolTipText = "Opeen selected aircraft folder in Windows Explorer"
        '
        'ToolStripMenuFile_Separator1
        '
        Me.ToolStripMenuFile_Separator1.Name = "ToolStripMenuFile_Separator1"
        Me.ToolStripMenuFile_Separator1.Size = New System.Drawing.Size(217, 6)
        '
        'ToolStripMenuFile_ConnectNetworkDrive
        '
        Me.ToolStripMenuFile_ConnectNetworkDrive.Name = "ToolStripMenuFile_ConnectNetworkDrive"
        Me.ToolStripMenuFile_ConnectNetworkDrive.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuFile_ConnectNetworkDrive.Text = "Connect Network Drive..."
        Me.ToolStripMenuFile_ConnectNetworkDrive.ToolTipText = "Map a network share with the elevated credentials of AIAE"
        '
        'ToolStripMenuFile_DisconnetNetworkDrive
        '
        Me.ToolStripMenuFile_DisconnetNetworkDrive.Name = "ToolStripMenuFile_DisconnetNetworkDrive"
        Me.ToolStripMenuFile_DisconnetNetworkDrive.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuFile_DisconnetNetworkDrive.Text = "Disconnect Network Drive..."
        Me.ToolStripMenuFile_DisconnetNetworkDrive.ToolTipText = "Disconnect a network share "
        '
        'ToolStripMenuFile_Separator2
        '
        Me.ToolStripMenuFile_Separator2.Name = "ToolStripMenuFile_Separator2"
        Me.ToolStripMenuFile_Separator2.Size = New System.Drawing.Size(217, 6)
        '
        'ToolStripMenuFile_ViewLogs
        '
        Me.ToolStripMenuFile_ViewLogs.Name = "ToolStripMenuFile_ViewLogs"
        Me.ToolStripMenuFile_ViewLogs.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuFile_ViewLogs.Text = "Log-Files..."
        Me.ToolStripMenuFile_ViewLogs.ToolTipText = "View and delete Log Files"
        '
        'ToolStripMenuFile_Separator3
        '
        Me.ToolStripMenuFile_Separator3.Name = "ToolStripMenuFile_Separator3"
        Me.ToolStripMenuFile_Separator3.Size = New System.Drawing.Size(217, 6)
        '
        'ToolStripMenuFile_CloseApp
        '
        Me.ToolStripMenuFile_CloseApp.Name = "ToolStripMenuFile_CloseApp"
        Me.ToolStripMenuFile_CloseApp.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ToolStripMenuFile_CloseApp.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuFile_CloseApp.Text = "Exit"
        Me.ToolStripMenuFile_CloseApp.ToolTipText = "Close AI Aircraft Editor"
        '
        'ToolStripMenu_Settings
        '
        Me.ToolStripMenu_Settings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuSettings_DeleteSettings, Me.ToolStripSeparator8, Me.ToolStripMenuSettings_StrictModelMode, Me.ToolStripMenuSettings_CFGConfirmUpdates, Me.ToolStripMenuSettings_CFGAutoBackup, Me.ToolStripMenuSettings_Separator1, Me.ToolStripMenuSettings_AppCommentSeparator, Me.ToolStripMenuSettings_AppCommentColumn, Me.ToolStripMenuSettings_Separator2, Me.ToolStripMenuSettings_AppAutoUpdate, Me.ToolStripMenuSettings_AppRememberPath, Me.ToolStripMenuSettings_AppShowToolTips, Me.ToolStripMenuSettings_AppExternalViewer, Me.ToolStripMenuSettings_GraphicEditor, Me.ToolStripMenuSettings_ConfirmTextureDeletion, Me.ToolStripMenuSettings_RadiosAutoUpdate, Me.ToolStripMenuSettings_RemoveEmptyKeys, Me.ToolStripMenuSettings_KeySortOrder, Me.ToolStripMenuSettings_AutoLastFltsim, Me.ToolStripMenuSettings_Separator3, Me.ToolStripMenuSettings_ValidationOptions, Me.ToolStripMenuSettings_DisplayColumns})
        Me.ToolStripMenu_Settings.Name = "ToolStripMenu_Settings"
        Me.ToolStripMenu_Settings.Size = New System.Drawing.Size(61, 20)
        Me.ToolStripMenu_Settings.Text = "S&ettings"
        '
        'ToolStripMenuSettings_DeleteSettings
        '
        Me.ToolStripMenuSettings_DeleteSettings.Name = "ToolStripMenuSettings_DeleteSettings"
        Me.ToolStripMenuSettings_DeleteSettings.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_DeleteSettings.Text = "Delete AIAE settings..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(271, 6)
        '
        'ToolStripMenuSettings_StrictModelMode
        '
        Me.ToolStripMenuSettings_StrictModelMode.Name = "ToolStripMenuSettings_StrictModelMode"
        Me.ToolStripMenuSettings_StrictModelMode.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_StrictModelMode.Text = "Strict FS9/FSX/P3D Mode"
        Me.ToolStripMenuSettings_StrictModelMode.ToolTipText = "If disabled allows limited AIAE operation on MSFS aircraft"
        '
        'ToolStripMenuSettings_CFGConfirmUpdates
        '
        Me.ToolStripMenuSettings_CFGConfirmUpdates.Name = "ToolStripMenuSettings_CFGConfirmUpdates"
        Me.ToolStripMenuSettings_CFGConfirmUpdates.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_CFGConfirmUpdates.Text = "Confirm 'aircraft.cfg' updates"
        Me.ToolStripMenuSettings_CFGConfirmUpdates.ToolTipText = "If selected you are asked to confirm changes. If de-selected changes are written " & _
    "automatically if you select another aircraft folder"
        '
        'ToolStripMenuSettings_CFGAutoBackup
        '
        Me.ToolStripMenuSettings_CFGAutoBackup.Name = "ToolStripMenuSettings_CFGAutoBackup"
        Me.ToolStripMenuSettings_CFGAutoBackup.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_CFGAutoBackup.Text = "Auto-Backup 'aircraft.cfg'"
        Me.ToolStripMenuSettings_CFGAutoBackup.ToolTipText = "If selected a backup of the aircraft.cfg is written each time before you make a ch" & _
    "ange"
        '
        'ToolStripMenuSettings_Separator1
        '
        Me.ToolStripMenuSettings_Separator1.Name = "ToolStripMenuSettings_Separator1"
        Me.ToolStripMenuSettings_Separator1.Size = New System.Drawing.Size(271, 6)
        '
        'ToolStripMenuSettings_AppCommentSeparator
        '
        Me.ToolStripMenuSettings_AppCommentSeparator.Name = "ToolStripMenuSettings_AppCommentSeparator"
        Me.ToolStripMenuSettings_AppCommentSeparator.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_AppCommentSeparator.Text = "Comment seperator: '//'"
        Me.ToolStripMenuSettings_AppCommentSeparator.ToolTipText = "Select if comment separator is '//' or ';'"
        '
        'ToolStripMenuSettings_AppCommentColumn
        '
        Me.ToolStripMenuSettings_AppCommentColumn.Name = "ToolStripMenuSettings_AppCommentColumn"
        Me.ToolStripMenuSettings_AppCommentColumn.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_AppCommentColumn.Text = "Comments aligned at column: 140"
        Me.ToolStripMenuSettings_AppCommentColumn.ToolTipText = "Set the column where comments are aligned"
        '
        'ToolStripMenuSettings_Separator2
        '
        Me.ToolStripMenuSettings_Separator2.Name = "ToolStripMenuSettings_Separator2"
        Me.ToolStripMenuSettings_Separator2.Size = New System.Drawing.Size(271, 6)
        '
        'ToolStripMenuSettings_AppAutoUpdate
        '
        Me.ToolStripMenuSettings_AppAutoUpdate.Name = "ToolStripMenuSettings_AppAutoUpdate"
        Me.ToolStripMenuSettings_AppAutoUpdate.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_AppAutoUpdate.Text = "Auto-Check for updates"
        Me.ToolStripMenuSettings_AppAutoUpdate.ToolTipText = "If selelcted the application checks for updates each time on start"
        '
        'ToolStripMenuSettings_AppRememberPath
        '
        Me.ToolStripMenuSettings_AppRememberPath.Name = "ToolStripMenuSettings_AppRememberPath"
        Me.ToolStripMenuSettings_AppRememberPath.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_AppRememberPath.Text = "Remember last path"
        Me.ToolStripMenuSettings_AppRememberPath.ToolTipText = "If selected the application starts in the last folder where you have closed it"
        '
        'ToolStripMenuSettings_AppShowToolTips
        '
        Me.ToolStripMenuSettings_AppShowToolTips.Name = "ToolStripMenuSettings_AppShowToolTips"
        Me.ToolStripMenuSettings_AppShowToolTips.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_AppShowToolTips.Text = "Show ToolTips"
        Me.ToolStripMenuSettings_AppShowToolTips.ToolTipText = "If selected you will see tooltips for all controls on the form"
        '
        'ToolStripMenuSettings_AppExternalViewer
        '
        Me.ToolStripMenuSettings_AppExternalViewer.Name = "ToolStripMenuSettings_AppExternalViewer"
        Me.ToolStripMenuSettings_AppExternalViewer.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_AppExternalViewer.Text = "Show Model Viewer in external form"
        '
        'ToolStripMenuSettings_GraphicEditor
        '
        Me.ToolStripMenuSettings_GraphicEditor.Name = "ToolStripMenuSettings_GraphicEditor"
        Me.ToolStripMenuSettings_GraphicEditor.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_GraphicEditor.Text = "Set default Graphic Editor..."
        '
        'ToolStripMenuSettings_ConfirmTextureDeletion
        '
        Me.ToolStripMenuSettings_ConfirmTextureDeletion.Name = "ToolStripMenuSettings_ConfirmTextureDeletion"
        Me.ToolStripMenuSettings_ConfirmTextureDeletion.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_ConfirmTextureDeletion.Text = "Confirm texture deletion"
        '
        'ToolStripMenuSettings_RadiosAutoUpdate
        '
        Me.ToolStripMenuSettings_RadiosAutoUpdate.Name = "ToolStripMenuSettings_RadiosAutoUpdate"
        Me.ToolStripMenuSettings_RadiosAutoUpdate.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_RadiosAutoUpdate.Text = "Auto-Update Missing [Radios] section"
        '
        'ToolStripMenuSettings_RemoveEmptyKeys
        '
        Me.ToolStripMenuSettings_RemoveEmptyKeys.Name = "ToolStripMenuSettings_RemoveEmptyKeys"
        Me.ToolStripMenuSettings_RemoveEmptyKeys.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_RemoveEmptyKeys.Text = "Delete empty keys"
        Me.ToolStripMenuSettings_RemoveEmptyKeys.ToolTipText = "Delete keys with no value (except title and model)"
        Me.ToolStripMenuSettings_RemoveEmptyKeys.Visible = False
        '
        'ToolStripMenuSettings_KeySortOrder
        '
        Me.ToolStripMenuSettings_KeySortOrder.Name = "ToolStripMenuSettings_KeySortOrder"
        Me.ToolStripMenuSettings_KeySortOrder.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_KeySortOrder.Text = "Key sort order..."
        Me.ToolStripMenuSettings_KeySortOrder.ToolTipText = "Define the order of keys in [fltsim.x] sections"
        '
        'ToolStripMenuSettings_AutoLastFltsim
        '
        Me.ToolStripMenuSettings_AutoLastFltsim.Name = "ToolStripMenuSettings_AutoLastFltsim"
        Me.ToolStripMenuSettings_AutoLastFltsim.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_AutoLastFltsim.Text = "Auto-select last [fltsim.x]"
        Me.ToolStripMenuSettings_AutoLastFltsim.ToolTipText = "Automatically selects the last [fltsim.x] item of the loaded aircraft"
        '
        'ToolStripMenuSettings_Separator3
        '
        Me.ToolStripMenuSettings_Separator3.Name = "ToolStripMenuSettings_Separator3"
        Me.ToolStripMenuSettings_Separator3.Size = New System.Drawing.Size(271, 6)
        '
        'ToolStripMenuSettings_ValidationOptions
        '
        Me.ToolStripMenuSettings_ValidationOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuSettings_Report1, Me.ToolStripMenuSettings_Report2, Me.ToolStripMenuSettings_Report3})
        Me.ToolStripMenuSettings_ValidationOptions.Name = "ToolStripMenuSettings_ValidationOptions"
        Me.ToolStripMenuSettings_ValidationOptions.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_ValidationOptions.Text = "Select Validation Report Style"
        Me.ToolStripMenuSettings_ValidationOptions.ToolTipText = "Select which style will be used when validating aircraft"
        '
        'ToolStripMenuSettings_Report1
        '
        Me.ToolStripMenuSettings_Report1.Checked = True
        Me.ToolStripMenuSettings_Report1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuSettings_Report1.Name = "ToolStripMenuSettings_Report1"
        Me.ToolStripMenuSettings_Report1.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuSettings_Report1.Text = "Overview"
        Me.ToolStripMenuSettings_Report1.ToolTipText = "The report shows the aircraft configuration overview plus configuration errors (if" & _
    " any)"
        '
        'ToolStripMenuSettings_Report2
        '
        Me.ToolStripMenuSettings_Report2.Name = "ToolStripMenuSettings_Report2"
        Me.ToolStripMenuSettings_Report2.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuSettings_Report2.Text = "Detailed"
        Me.ToolStripMenuSettings_Report2.ToolTipText = "The report shows the aircraft details plus configuration errors (if any)"
        '
        'ToolStripMenuSettings_Report3
        '
        Me.ToolStripMenuSettings_Report3.Name = "ToolStripMenuSettings_Report3"
        Me.ToolStripMenuSettings_Report3.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuSettings_Report3.Text = "Error Report"
        Me.ToolStripMenuSettings_Report3.ToolTipText = "The report shows only configuration errors (if any)"
        '
        'ToolStripMenuSettings_DisplayColumns
        '
        Me.ToolStripMenuSettings_DisplayColumns.Name = "ToolStripMenuSettings_DisplayColumns"
        Me.ToolStripMenuSettings_DisplayColumns.Size = New System.Drawing.Size(274, 22)
        Me.ToolStripMenuSettings_DisplayColumns.Text = "Define datagrid columns..."
        Me.ToolStripMenuSettings_DisplayColumns.ToolTipText = "Define which columns you want to see on the  data grid"
        '
        'ToolStripMenu_Tools
        '
        Me.ToolStripMenu_Tools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuTools_DeleteKeys, Me.ToolStripMenuTools_RenumberSections, Me.ToolStripMenuTools_SortSections, Me.ToolStripMenuTools_Separator1, Me.ToolStripMenuTools_FormatComments, Me.ToolStripMenuTools_RemoveAllComments, Me.ToolStripMenuTools_Separator2, Me.ToolStripMenuTools_ValidateAircraft, Me.ToolStripMenuTools_ValidateAllAircraftBelow, Me.ToolStripMenuTools_RepairRadio})
        Me.ToolStripMenu_Tools.Name = "ToolStripMenu_Tools"
        Me.ToolStripMenu_Tools.Size = New System.Drawing.Size(46, 20)
        Me.ToolStripMenu_Tools.Text = "&Tools"
        '
        'ToolStripMenuTools_DeleteKeys
        '
        Me.ToolStripMenuTools_DeleteKeys.Name = "ToolStripMenuTools_DeleteKeys"
        Me.ToolStripMenuTools_DeleteKeys.Size = New System.Drawing.Size(290, 22)
        Me.ToolStripMenuTools_DeleteKeys.Text = "Delete [fltsim.x] keys..."
        Me.ToolStripMenuTools_DeleteKeys.ToolTipText = "Select which keys should be deleted from all [fltsim.x] sections"
        '
        'ToolStripMenuTools_RenumberSections
        '
        Me.ToolStripMenuTools_RenumberSections.Name = "ToolStripMenuTools_RenumberSections"
        Me.ToolStripMenuTools_RenumberSections.Size = New System.Drawing.Size(290, 22)
        Me.ToolStripMenuTools_RenumberSections.Text = "Renumber [fltsim.x] sections as sorted"
        Me.ToolStripMenuTools_RenumberSections.ToolTipText = "Renumber and reorder all [fltsim.x] sections"
        '
        'ToolStripMenuTools_SortSections
        '
        Me.ToolStripMenuTools_SortSections.Name = "ToolStripMenuTools_SortSections"
        Me.ToolStripMenuTools_SortSections.Size = New System.Drawing.Size(290, 22)
        Me.ToolStripMenuTools_SortSections.Text = "Sort aircraft.cfg sections && [fltsim.x] keys"
        Me.ToolStripMenuTools_SortSections.ToolTipText = "Sort keys in [fltsim.x] sections and reorder all sections"
        '
        'ToolStripMenuTools_Separator1
        '
        Me.ToolStripMenuTools_Separator1.Name = "ToolStripMenuTools_Separator1"
        Me.ToolStripMenuTools_Separator1.Size = New System.Drawing.Size(287, 6)
        '
        'ToolStripMenuTools_FormatComments
        '
        Me.ToolStripMenuTools_FormatComments.Name = "ToolStripMenuTools_FormatComments"
        Me.ToolStripMenuTools_FormatComments.Size = New System.Drawing.Size(290, 22)
        Me.ToolStripMenuTools_FormatComments.Text = "Format aircraft.cfg"
        Me.ToolStripMenuTools_FormatComments.ToolTipText = "Align comments, remove unneeded empty lines "
        '
        'ToolStripMenuTools_RemoveAllComments
        '
        Me.ToolStripMenuTools_RemoveAllComments.Name = "ToolStripMenuTools_RemoveAllComments"
        Me.ToolStripMenuTools_RemoveAllComments.Size = New System.Drawing.Size(290, 22)
        Me.ToolStripMenuTools_RemoveAllComments.Text = "Remove all comments"
        Me.ToolStripMenuTools_RemoveAllComments.ToolTipText = "Remove all comments"
        '
        'ToolStripMenuTools_Separator2
        '
        Me.ToolStripMenuTools_Separator2.Name = "ToolStripMenuTools_Separator2"
        Me.ToolStripMenuTools_Separator2.Size = New System.Drawing.Size(287, 6)
        '
        'ToolStripMenuTools_ValidateAircraft
        '
        Me.ToolStripMenuTools_ValidateAircraft.Name = "ToolStripMenuTools_ValidateAircraft"
        Me.ToolStripMenuTools_ValidateAircraft.Size = New System.Drawing.Size(290, 22)
        Me.ToolStripMenuTools_ValidateAircraft.Text = "Validate aircraft"
        Me.ToolStripMenuTools_ValidateAircraft.ToolTipText = "Validate selected aircraft"
        '
        'ToolStripMenuTools_ValidateAllAircraftBelow
        '
        Me.ToolStripMenuTools_ValidateAllAircraftBelow.Name = "ToolStripMenuTools_ValidateAllAircraftBelow"
        Me.ToolStripMenuTools_ValidateAllAircraftBelow.Size = New System.Drawing.Size(290, 22)
        Me.ToolStripMenuTools_ValidateAllAircraftBelow.Text = "Validate all aircraft below"
        Me.ToolStripMenuTools_ValidateAllAircraftBelow.ToolTipText = "Validate all aircraft below selected folder"
        '
        'ToolStripMenuTools_RepairRadio
        '
        Me.ToolStripMenuTools_RepairRadio.Name = "ToolStripMenuTools_RepairRadio"
        Me.ToolStripMenuTools_RepairRadio.Size = New System.Drawing.Size(290, 22)
        Me.ToolStripMenuTools_RepairRadio.Text = "Add missing [Radios] section"
        Me.ToolStripMenuTools_RepairRadio.ToolTipText = "Add missing [Radios] section to all aircraft.cfg below selected folder"
        '
        'ToolStripMenu_Help
        '
        Me.ToolStripMenu_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuHelp_OpenManual, Me.ToolStripMenuHelp_Separator1, Me.ToolStripMenuHelp_VisitGalraFen, Me.ToolStripMenuHelp_CheckForUpdate, Me.ToolStripMenuHelp_ReleaseNotes, Me.ToolStripMenuHelp_WebFeedback, Me.ToolStripMenuHelp_Separator2, Me.ToolStripMenuHelp_About})
        Me.ToolStripMenu_Help.Name = "ToolStripMenu_Help"
        Me.ToolStripMenu_Help.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenu_Help.Text = "&Help"
        '
        'ToolStripMenuHelp_OpenManual
        '
        Me.ToolStripMenuHelp_OpenManual.Name = "ToolStripMenuHelp_OpenManual"
        Me.ToolStripMenuHelp_OpenManual.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuHelp_OpenManual.Text = "Open Manual..."
        Me.ToolStripMenuHelp_OpenManual.ToolTipText = "Open the AIAE PDF Manual"
        '
        'ToolStripMenuHelp_Separator1
        '
        Me.ToolStripMenuHelp_Separator1.Name = "ToolStripMenuHelp_Separator1"
        Me.ToolStripMenuHelp_Separator1.Size = New System.Drawing.Size(235, 6)
        '
        'ToolStripMenuHelp_VisitGalraFen
        '
        Me.ToolStripMenuHelp_VisitGalraFen.Name = "ToolStripMenuHelp_VisitGalraFen"
        Me.ToolStripMenuHelp_VisitGalraFen.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuHelp_VisitGalraFen.Text = "Visit 'Hangar Point'..."
        Me.ToolStripMenuHelp_VisitGalraFen.ToolTipText = "Visit Hangar Point website"
        '
        'ToolStripMenuHelp_CheckForUpdate
        '
        Me.ToolStripMenuHelp_CheckForUpdate.Name = "ToolStripMenuHelp_CheckForUpdate"
        Me.ToolStripMenuHelp_CheckForUpdate.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuHelp_CheckForUpdate.Text = "Check for update..."
        Me.ToolStripMenuHelp_CheckForUpdate.ToolTipText = "Check if there is an AIAE update"
        '
        'ToolStripMenuHelp_ReleaseNotes
        '
        Me.ToolStripMenuHelp_ReleaseNotes.Name = "ToolStripMenuHelp_ReleaseNotes"
        Me.ToolStripMenuHelp_ReleaseNotes.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuHelp_ReleaseNotes.Text = "Release Notes (Web)..."
        Me.ToolStripMenuHelp_ReleaseNotes.ToolTipText = "See web-based Release Notes "
        '
        'ToolStripMenuHelp_WebFeedback
        '
        Me.ToolStripMenuHelp_WebFeedback.Name = "ToolStripMenuHelp_WebFeedback"
        Me.ToolStripMenuHelp_WebFeedback.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuHelp_WebFeedback.Text = "Feedback to Developer (Web)..."
        Me.ToolStripMenuHelp_WebFeedback.ToolTipText = "Open a webform where you can provide feedback, provide a feature request or a bug " & _
    "report"
        '
        'ToolStripMenuHelp_Separator2
        '
        Me.ToolStripMenuHelp_Separator2.Name = "ToolStripMenuHelp_Separator2"
        Me.ToolStripMenuHelp_Separator2.Size = New System.Drawing.Size(235, 6)
        '
        'ToolStripMenuHelp_About
        '
        Me.ToolStripMenuHelp_About.Name = "ToolStripMenuHelp_About"
        Me.ToolStripMenuHelp_About.Size = New System.Drawing.Size(238, 22)
        Me.ToolStripMenuHelp_About.Text = "About AI-Aircraft Editor..."
        Me.ToolStripMenuHelp_About.ToolTipText = "About this application"
        '
        'StatusStripAIAE
        '
        Me.StatusStripAIAE.AutoSize = False
        Me.StatusStripAIAE.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStripAIAE.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusAIAE_FS9, Me.ToolStripStatusAIAE_FSX, Me.ToolStripStatusAIAE_FSXSE, Me.ToolStripStatusAIAE_P3Dv1, Me.ToolStripStatusAIAE_P3Dv2, Me.ToolStripStatusAIAE_P3Dv3, Me.ToolStripStatusAIAE_P3Dv4, Me.ToolStripStatusAIAE_P3Dv5, Me.ToolStripStatusAIAE_P3Dv6, Me.ToolStripStatusAIAE_Dummy1, Me.ToolStripStatusAIAE_IsAC_Folder, Me.ToolStripStatusAIAE_AC_Status, Me.ToolStripStatusAIAE_Dummy5, Me.ToolStripStatusAIAE_ShowError, Me.ToolStripStatusAIAE_Dummy2, Me.ToolStripStatusAIAE_CountVariations, Me.ToolStripStatusAIAE_Dummy3, Me.ToolStripStatusAIAE_ProgressBar1, Me.ToolStripStatusAIAE_ProgressLabel, Me.ToolStripStatusAIAE_Dummy4})
        Me.StatusStripAIAE.Location = New System.Drawing.Point(0, 956)
        Me.StatusStripAIAE.Name = "StatusStripAIAE"
        Me.StatusStripAIAE.Size = New System.Drawing.Size(1384, 25)
        Me.StatusStripAIAE.TabIndex = 15
        Me.StatusStripAIAE.Text = "StatusStrip1"
        '
        'ToolStripStatusAIAE_FS9
        '
        Me.ToolStripStatusAIAE_FS9.AutoSize = False
        Me.ToolStripStatusAIAE_FS9.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusAIAE_FS9.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusAIAE_FS9.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_FS9.Name = "ToolStripStatusAIAE_FS9"
        Me.ToolStripStatusAIAE_FS9.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripStatusAIAE_FS9.Text = "FS9"
        Me.ToolStripStatusAIAE_FS9.ToolTipText = "Green backcolor if FS9 is found"
        '
        'ToolStripStatusAIAE_FSX
        '
        Me.ToolStripStatusAIAE_FSX.AutoSize = False
        Me.ToolStripStatusAIAE_FSX.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusAIAE_FSX.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_FSX.Name = "ToolStripStatusAIAE_FSX"
        Me.ToolStripStatusAIAE_FSX.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripStatusAIAE_FSX.Text = "FSX"
        Me.ToolStripStatusAIAE_FSX.ToolTipText = "Green backcolor if FSX is found"
        '
        'ToolStripStatusAIAE_FSXSE
        '
        Me.ToolStripStatusAIAE_FSXSE.AutoSize = False
        Me.ToolStripStatusAIAE_FSXSE.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusAIAE_FSXSE.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_FSXSE.Name = "ToolStripStatusAIAE_FSXSE"
        Me.ToolStripStatusAIAE_FSXSE.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripStatusAIAE_FSXSE.Text = "FSX-SE"
        Me.ToolStripStatusAIAE_FSXSE.ToolTipText = "Green backcolor if FSX-SE is found"
        '
        'ToolStripStatusAIAE_P3Dv1
        '
        Me.ToolStripStatusAIAE_P3Dv1.AutoSize = False
    End Sub
End Class
