Partial Class frm_AIAE
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_AIAE))
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel13)
        Me.GroupBox2.Location = New System.Drawing.Point(747, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(315, 204)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel13.ColumnCount = 3
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.Controls.Add(Me.btn_atc_parking_types, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.btn_atc_flight_number, 2, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.btn_atc_model, 2, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.btn_atc_id, 2, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.btn_atc_airline, 2, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.btn_atc_parking_codes, 2, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.cmb_ATC_ParkingTypes, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.txt_atc_flight_number, 1, 5)
        Me.TableLayoutPanel13.Controls.Add(Me.txt_atc_model, 1, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.txt_atc_id, 1, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.txt_atc_airline, 1, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.txt_atc_parking_codes, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label22, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label21, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Label18, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.Label20, 0, 4)
        Me.TableLayoutPanel13.Controls.Add(Me.Label19, 0, 5)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(6, 11)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 6
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(303, 191)
        Me.TableLayoutPanel13.TabIndex = 0
        '
        'btn_atc_parking_types
        '
        Me.btn_atc_parking_types.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_atc_parking_types.Image = CType(resources.GetObject("btn_atc_parking_types.Image"), System.Drawing.Image)
        Me.btn_atc_parking_types.Location = New System.Drawing.Point(269, 3)
        Me.btn_atc_parking_types.Name = "btn_atc_parking_types"
        Me.btn_atc_parking_types.Size = New System.Drawing.Size(31, 24)
        Me.btn_atc_parking_types.TabIndex = 7
        Me.btn_atc_parking_types.UseVisualStyleBackColor = True
        '
        'btn_atc_flight_number
        '
        Me.btn_atc_flight_number.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_atc_flight_number.Image = CType(resources.GetObject("btn_atc_flight_number.Image"), System.Drawing.Image)
        Me.btn_atc_flight_number.Location = New System.Drawing.Point(269, 161)
        Me.btn_atc_flight_number.Name = "btn_atc_flight_number"
        Me.btn_atc_flight_number.Size = New System.Drawing.Size(31, 24)
        Me.btn_atc_flight_number.TabIndex = 12
        Me.btn_atc_flight_number.UseVisualStyleBackColor = True
        '
        'btn_atc_model
        '
        Me.btn_atc_model.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_atc_model.Image = CType(resources.GetObject("btn_atc_model.Image"), System.Drawing.Image)
        Me.btn_atc_model.Location = New System.Drawing.Point(269, 127)
        Me.btn_atc_model.Name = "btn_atc_model"
        Me.btn_atc_model.Size = New System.Drawing.Size(31, 24)
        Me.btn_atc_model.TabIndex = 11
        Me.btn_atc_model.UseVisualStyleBackColor = True
        '
        'btn_atc_id
        '
        Me.btn_atc_id.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_atc_id.Image = CType(resources.GetObject("btn_atc_id.Image"), System.Drawing.Image)
        Me.btn_atc_id.Location = New System.Drawing.Point(269, 96)
        Me.btn_atc_id.Name = "btn_atc_id"
        Me.btn_atc_id.Size = New System.Drawing.Size(31, 24)
        Me.btn_atc_id.TabIndex = 10
        Me.btn_atc_id.UseVisualStyleBackColor = True
        '
        'btn_atc_airline
        '
        Me.btn_atc_airline.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_atc_airline.Image = CType(resources.GetObject("btn_atc_airline.Image"), System.Drawing.Image)
        Me.btn_atc_airline.Location = New System.Drawing.Point(269, 65)
        Me.btn_atc_airline.Name = "btn_atc_airline"
        Me.btn_atc_airline.Size = New System.Drawing.Size(31, 24)
        Me.btn_atc_airline.TabIndex = 9
        Me.btn_atc_airline.UseVisualStyleBackColor = True
        '
        'btn_atc_parking_codes
        '
        Me.btn_atc_parking_codes.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_atc_parking_codes.Image = CType(resources.GetObject("btn_atc_parking_codes.Image"), System.Drawing.Image)
        Me.btn_atc_parking_codes.Location = New System.Drawing.Point(269, 34)
        Me.btn_atc_parking_codes.Name = "btn_atc_parking_codes"
        Me.btn_atc_parking_codes.Size = New System.Drawing.Size(31, 24)
        Me.btn_atc_parking_codes.TabIndex = 8
        Me.btn_atc_parking_codes.UseVisualStyleBackColor = True
        '
        'cmb_ATC_ParkingTypes
        '
        Me.cmb_ATC_ParkingTypes.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmb_ATC_ParkingTypes.CheckedComboboxItems.Add("MIL_COMBAT")
        Me.cmb_ATC_ParkingTypes.CheckedComboboxItems.Add("MIL_CARGO")
        Me.cmb_ATC_ParkingTypes.CheckedComboboxItems.Add("RAMP")
        Me.cmb_ATC_ParkingTypes.CheckedComboboxItems.Add("CARGO")
        Me.cmb_ATC_ParkingTypes.CheckedComboboxItems.Add("GATE")
        Me.cmb_ATC_ParkingTypes.CheckedComboboxItems.Add("DOCK")
        Me.cmb_ATC_ParkingTypes.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.cmb_ATC_ParkingTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_ATC_ParkingTypes.FormattingEnabled = True
        Me.cmb_ATC_ParkingTypes.Items.AddRange(New Object() {"MIL_COMBAT", "MIL_CARGO", "RAMP", "CARGO", "GATE", "DOCK"})
        Me.cmb_ATC_ParkingTypes.Location = New System.Drawing.Point(107, 5)
        Me.cmb_ATC_ParkingTypes.Name = "cmb_ATC_ParkingTypes"
        Me.cmb_ATC_ParkingTypes.Size = New System.Drawing.Size(156, 21)
        Me.cmb_ATC_ParkingTypes.TabIndex = 37
        '
        'txt_atc_flight_number
        '
        Me.txt_atc_flight_number.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_atc_flight_number.Location = New System.Drawing.Point(107, 163)
        Me.txt_atc_flight_number.Name = "txt_atc_flight_number"
        Me.txt_atc_flight_number.Size = New System.Drawing.Size(156, 20)
        Me.txt_atc_flight_number.TabIndex = 5
        '
        'txt_atc_model
        '
        Me.txt_atc_model.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_atc_model.Location = New System.Drawing.Point(107, 129)
        Me.txt_atc_model.Name = "txt_atc_model"
        Me.txt_atc_model.Size = New System.Drawing.Size(156, 20)
        Me.txt_atc_model.TabIndex = 4
        '
        'txt_atc_id
        '
        Me.txt_atc_id.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_atc_id.Location = New System.Drawing.Point(107, 98)
        Me.txt_atc_id.Name = "txt_atc_id"
        Me.txt_atc_id.Size = New System.Drawing.Size(156, 20)
        Me.txt_atc_id.TabIndex = 3
        '
        'txt_atc_airline
        '
        Me.txt_atc_airline.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_atc_airline.Location = New System.Drawing.Point(107, 67)
        Me.txt_atc_airline.Name = "txt_atc_airline"
        Me.txt_atc_airline.Size = New System.Drawing.Size(156, 20)
        Me.txt_atc_airline.TabIndex = 2
        '
        'txt_atc_parking_codes
        '
        Me.txt_atc_parking_codes.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_atc_parking_codes.Location = New System.Drawing.Point(107, 36)
        Me.txt_atc_parking_codes.Name = "txt_atc_parking_codes"
        Me.txt_atc_parking_codes.Size = New System.Drawing.Size(156, 20)
        Me.txt_atc_parking_codes.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(94, 13)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "atc_parking_types"
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 13)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "atc_parking_codes"
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 71)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 26
        Me.Label21.Text = "atc_airline"
        '
        'Label18
        '
        Me.Label18.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 102)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 13)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = "atc_id"
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 133)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 13)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "atc_model"
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 166)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(91, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "atc_flight_number"
        '
        'GroupBox13
        '
        Me.GroupBox13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox13.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupBox13.Location = New System.Drawing.Point(747, 213)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(315, 65)
        Me.GroupBox13.TabIndex = 47
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Visible in FS selection screen"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.txt_CountOwlPanel, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmd_ShowSelection, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txt_CountPanel, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.cmd_HideSelection, 1, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(4, 13)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(306, 48)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'txt_CountOwlPanel
        '
        Me.txt_CountOwlPanel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_CountOwlPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CountOwlPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CountOwlPanel.Location = New System.Drawing.Point(163, 11)
        Me.txt_CountOwlPanel.Name = "txt_CountOwlPanel"
        Me.txt_CountOwlPanel.ReadOnly = True
        Me.txt_CountOwlPanel.Size = New System.Drawing.Size(54, 26)
        Me.txt_CountOwlPanel.TabIndex = 43
        Me.txt_CountOwlPanel.Text = "0"
        Me.txt_CountOwlPanel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmd_ShowSelection
        '
        Me.cmd_ShowSelection.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_ShowSelection.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_ShowSelection.Location = New System.Drawing.Point(240, 11)
        Me.cmd_ShowSelection.Name = "cmd_ShowSelection"
        Me.cmd_ShowSelection.Size = New System.Drawing.Size(54, 25)
        Me.cmd_ShowSelection.TabIndex = 39
        Me.cmd_ShowSelection.Text = "Show"
        Me.cmd_ShowSelection.UseVisualStyleBackColor = False
        '
        'txt_CountPanel
        '
        Me.txt_CountPanel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_CountPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txt_CountPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_CountPanel.Location = New System.Drawing.Point(11, 11)
        Me.txt_CountPanel.Name = "txt_CountPanel"
        Me.txt_CountPanel.ReadOnly = True
        Me.txt_CountPanel.Size = New System.Drawing.Size(54, 26)
        Me.txt_CountPanel.TabIndex = 42
        Me.txt_CountPanel.Text = "0"
        Me.txt_CountPanel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmd_HideSelection
        '
        Me.cmd_HideSelection.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_HideSelection.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_HideSelection.Location = New System.Drawing.Point(87, 11)
        Me.cmd_HideSelection.Name = "cmd_HideSelection"
        Me.cmd_HideSelection.Size = New System.Drawing.Size(54, 25)
        Me.cmd_HideSelection.TabIndex = 0
        Me.cmd_HideSelection.Text = "Hide"
        Me.cmd_HideSelection.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel12)
        Me.GroupBox1.Location = New System.Drawing.Point(375, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(366, 204)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel12.ColumnCount = 3
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.Controls.Add(Me.btn_ui_createdby, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.btn_ui_typerole, 2, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.btn_ui_manufacturer, 2, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.btn_ui_variation, 2, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.btn_ui_type, 2, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.btn_prop_anim_ratio, 2, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.txt_prop_anim_ratio, 1, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.txt_ui_type, 1, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.txt_ui_variation, 1, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.txt_ui_manufacturer, 1, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.txt_ui_createdby, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.txt_ui_typerole, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.Label11, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Label9, 0, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.Label10, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Label12, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 11)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 6
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(359, 191)
        Me.TableLayoutPanel12.TabIndex = 0
        '
        'btn_ui_createdby
        '
        Me.btn_ui_createdby.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_ui_createdby.Image = CType(resources.GetObject("btn_ui_createdby.Image"), System.Drawing.Image)
        Me.btn_ui_createdby.Location = New System.Drawing.Point(325, 3)
        Me.btn_ui_createdby.Name = "btn_ui_createdby"
        Me.btn_ui_createdby.Size = New System.Drawing.Size(31, 24)
        Me.btn_ui_createdby.TabIndex = 6
        Me.btn_ui_createdby.UseVisualStyleBackColor = True
        '
        'btn_ui_typerole
        '
        Me.btn_ui_typerole.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_ui_typerole.Image = CType(resources.GetObject("btn_ui_typerole.Image"), System.Drawing.Image)
        Me.btn_ui_typerole.Location = New System.Drawing.Point(325, 34)
        Me.btn_ui_typerole.Name = "btn_ui_typerole"
        Me.btn_ui_typerole.Size = New System.Drawing.Size(31, 24)
        Me.btn_ui_typerole.TabIndex = 7
        Me.btn_ui_typerole.UseVisualStyleBackColor = True
        '
        'btn_ui_manufacturer
        '
        Me.btn_ui_manufacturer.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_ui_manufacturer.Image = CType(resources.GetObject("btn_ui_manufacturer.Image"), System.Drawing.Image)
        Me.btn_ui_manufacturer.Location = New System.Drawing.Point(325, 65)
        Me.btn_ui_manufacturer.Name = "btn_ui_manufacturer"
        Me.btn_ui_manufacturer.Size = New System.Drawing.Size(31, 24)
        Me.btn_ui_manufacturer.TabIndex = 8
        Me.btn_ui_manufacturer.UseVisualStyleBackColor = True
        '
        'btn_ui_variation
        '
        Me.btn_ui_variation.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_ui_variation.Image = CType(resources.GetObject("btn_ui_variation.Image"), System.Drawing.Image)
        Me.btn_ui_variation.Location = New System.Drawing.Point(325, 96)
        Me.btn_ui_variation.Name = "btn_ui_variation"
        Me.btn_ui_variation.Size = New System.Drawing.Size(31, 24)
        Me.btn_ui_variation.TabIndex = 9
        Me.btn_ui_variation.UseVisualStyleBackColor = True
        '
        'btn_ui_type
        '
        Me.btn_ui_type.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_ui_type.Image = CType(resources.GetObject("btn_ui_type.Image"), System.Drawing.Image)
        Me.btn_ui_type.Location = New System.Drawing.Point(325, 127)
        Me.btn_ui_type.Name = "btn_ui_type"
        Me.btn_ui_type.Size = New System.Drawing.Size(31, 24)
        Me.btn_ui_type.TabIndex = 10
        Me.btn_ui_type.UseVisualStyleBackColor = True
        '
        'btn_prop_anim_ratio
        '
        Me.btn_prop_anim_ratio.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_prop_anim_ratio.Image = CType(resources.GetObject("btn_prop_anim_ratio.Image"), System.Drawing.Image)
        Me.btn_prop_anim_ratio.Location = New System.Drawing.Point(325, 161)
        Me.btn_prop_anim_ratio.Name = "btn_prop_anim_ratio"
        Me.btn_prop_anim_ratio.Size = New System.Drawing.Size(31, 24)
        Me.btn_prop_anim_ratio.TabIndex = 11
        Me.btn_prop_anim_ratio.UseVisualStyleBackColor = True
        '
        'txt_prop_anim_ratio
        '
        Me.txt_prop_anim_ratio.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_prop_anim_ratio.Location = New System.Drawing.Point(92, 163)
        Me.txt_prop_anim_ratio.Name = "txt_prop_anim_ratio"
        Me.txt_prop_anim_ratio.Size = New System.Drawing.Size(227, 20)
        Me.txt_prop_anim_ratio.TabIndex = 5
        '
        'txt_ui_type
        '
        Me.txt_ui_type.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ui_type.Location = New System.Drawing.Point(92, 129)
        Me.txt_ui_type.Name = "txt_ui_type"
        Me.txt_ui_type.Size = New System.Drawing.Size(227, 20)
        Me.txt_ui_type.TabIndex = 4
        '
        'txt_ui_variation
        '
        Me.txt_ui_variation.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ui_variation.Location = New System.Drawing.Point(92, 98)
        Me.txt_ui_variation.Name = "txt_ui_variation"
        Me.txt_ui_variation.Size = New System.Drawing.Size(227, 20)
        Me.txt_ui_variation.TabIndex = 3
        '
        'txt_ui_manufacturer
        '
        Me.txt_ui_manufacturer.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ui_manufacturer.Location = New System.Drawing.Point(92, 67)
        Me.txt_ui_manufacturer.Name = "txt_ui_manufacturer"
        Me.txt_ui_manufacturer.Size = New System.Drawing.Size(227, 20)
        Me.txt_ui_manufacturer.TabIndex = 2
        '
        'txt_ui_createdby
        '
        Me.txt_ui_createdby.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ui_createdby.Location = New System.Drawing.Point(92, 5)
        Me.txt_ui_createdby.Name = "txt_ui_createdby"
        Me.txt_ui_createdby.Size = New System.Drawing.Size(227, 20)
        Me.txt_ui_createdby.TabIndex = 0
        '
        'txt_ui_typerole
        '
        Me.txt_ui_typerole.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_ui_typerole.Location = New System.Drawing.Point(92, 36)
        Me.txt_ui_typerole.Name = "txt_ui_typerole"
        Me.txt_ui_typerole.Size = New System.Drawing.Size(227, 20)
        Me.txt_ui_typerole.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "prop_anim_ratio"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 71)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "ui_manufacturer"
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "ui_type"
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "ui_variation"
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "ui_typerole"
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "ui_createdby"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 213)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(366, 65)
        Me.GroupBox5.TabIndex = 41
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "aircraft type (.air)    ->   changes applied immediately"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel7.ColumnCount = 4
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.opt_ac_Unknown, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.opt_ac_Normal, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.opt_ac_AI, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.opt_ac_Helicopter, 1, 0)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(1, 17)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(362, 25)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'opt_ac_Unknown
        '
        Me.opt_ac_Unknown.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.opt_ac_Unknown.AutoCheck = False
        Me.opt_ac_Unknown.AutoSize = True
        Me.opt_ac_Unknown.Location = New System.Drawing.Point(281, 4)
        Me.opt_ac_Unknown.Name = "opt_ac_Unknown"
        Me.opt_ac_Unknown.Size = New System.Drawing.Size(69, 17)
        Me.opt_ac_Unknown.TabIndex = 3
        Me.opt_ac_Unknown.TabStop = True
        Me.opt_ac_Unknown.Text = "unknown"
        Me.opt_ac_Unknown.UseVisualStyleBackColor = True
        '
        'opt_ac_Normal
        '
        Me.opt_ac_Normal.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.opt_ac_Normal.AutoSize = True
        Me.opt_ac_Normal.Location = New System.Drawing.Point(16, 4)
        Me.opt_ac_Normal.Name = "opt_ac_Normal"
        Me.opt_ac_Normal.Size = New System.Drawing.Size(58, 17)
        Me.opt_ac_Normal.TabIndex = 0
        Me.opt_ac_Normal.TabStop = True
        Me.opt_ac_Normal.Text = "Flyable"
        Me.opt_ac_Normal.UseVisualStyleBackColor = True
        '
        'opt_ac_AI
        '
        Me.opt_ac_AI.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.opt_ac_AI.AutoSize = True
        Me.opt_ac_AI.Location = New System.Drawing.Point(207, 4)
        Me.opt_ac_AI.Name = "opt_ac_AI"
        Me.opt_ac_AI.Size = New System.Drawing.Size(35, 17)
        Me.opt_ac_AI.TabIndex = 2
        Me.opt_ac_AI.TabStop = True
        Me.opt_ac_AI.Text = "AI"
        Me.opt_ac_AI.UseVisualStyleBackColor = True
        '
        'opt_ac_Helicopter
        '
        Me.opt_ac_Helicopter.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.opt_ac_Helicopter.AutoSize = True
        Me.opt_ac_Helicopter.Location = New System.Drawing.Point(98, 4)
        Me.opt_ac_Helicopter.Name = "opt_ac_Helicopter"
        Me.opt_ac_Helicopter.Size = New System.Drawing.Size(73, 17)
        Me.opt_ac_Helicopter.TabIndex = 1
        Me.opt_ac_Helicopter.TabStop = True
        Me.opt_ac_Helicopter.Text = "Helicopter"
        Me.opt_ac_Helicopter.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.txt_Dirty)
        Me.GroupBox6.Location = New System.Drawing.Point(375, 213)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(366, 65)
        Me.GroupBox6.TabIndex = 46
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Change status"
        '
        'txt_Dirty
        '
        Me.txt_Dirty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Dirty.BackColor = System.Drawing.Color.LightGreen
        Me.txt_Dirty.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Dirty.Location = New System.Drawing.Point(9, 25)
        Me.txt_Dirty.Name = "txt_Dirty"
        Me.txt_Dirty.ReadOnly = True
        Me.txt_Dirty.Size = New System.Drawing.Size(334, 26)
        Me.txt_Dirty.TabIndex = 36
        Me.txt_Dirty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage2
        '
        Me.TabPage2.AccessibleName = "TabPage_Log"
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1080, 595)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Sections/Effects"
        Me.ToolTip1.SetToolTip(Me.TabPage2, "Show duplicate sections")
        Me.TabPage2.ToolTipText = "Show duplicate sections"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel16, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel14, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(5, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 56.90789!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.09211!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1064, 608)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel16.AutoSize = True
        Me.TableLayoutPanel16.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel16.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.TextBox1, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.TextBox2, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.TableLayoutPanel27, 1, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.ListView1, 0, 1)
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 348)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 2
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(1058, 257)
        Me.TableLayoutPanel16.TabIndex = 5
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TextBox1.ForeColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(4, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(521, 20)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "Effects found in current aircraft.cfg"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TextBox2.ForeColor = System.Drawing.Color.White
        Me.TextBox2.Location = New System.Drawing.Point(532, 4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(522, 20)
        Me.TextBox2.TabIndex = 6
        Me.TextBox2.Text = "You need to make sure that the effects you activate are available!"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel27
        '
        Me.TableLayoutPanel27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel27.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel27.ColumnCount = 2
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel27.Controls.Add(Me.cmd_OpenEffects, 0, 4)
        Me.TableLayoutPanel27.Controls.Add(Me.cmd_ApplyEffects, 1, 4)
        Me.TableLayoutPanel27.Controls.Add(Me.chk_Effect_Water, 1, 3)
        Me.TableLayoutPanel27.Controls.Add(Me.chk_Effect_Wake, 1, 2)
        Me.TableLayoutPanel27.Controls.Add(Me.chk_Effect_Dirt, 1, 1)
        Me.TableLayoutPanel27.Controls.Add(Me.chk_Effect_Concrete, 1, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.chk_Effect_Touchdown_L, 0, 3)
        Me.TableLayoutPanel27.Controls.Add(Me.chk_Effect_Touchdown_S, 0, 1)
        Me.TableLayoutPanel27.Controls.Add(Me.chk_Effect_Contrail, 0, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.chk_Effect_Touchdown_M, 0, 2)
        Me.TableLayoutPanel27.Location = New System.Drawing.Point(532, 31)
        Me.TableLayoutPanel27.Name = "TableLayoutPanel27"
        Me.TableLayoutPanel27.RowCount = 5
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel27.Size = New System.Drawing.Size(522, 203)
        Me.TableLayoutPanel27.TabIndex = 7
        '
        'cmd_OpenEffects
        '
        Me.cmd_OpenEffects.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_OpenEffects.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_OpenEffects.Location = New System.Drawing.Point(28, 170)
        Me.cmd_OpenEffects.Name = "cmd_OpenEffects"
        Me.cmd_OpenEffects.Size = New System.Drawing.Size(204, 22)
        Me.cmd_OpenEffects.TabIndex = 30
        Me.cmd_OpenEffects.Text = "Open Effect Manager"
        Me.cmd_OpenEffects.UseVisualStyleBackColor = False
        '
        'cmd_ApplyEffects
        '
        Me.cmd_ApplyEffects.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_ApplyEffects.BackColor = System.Drawing.Color.LightSteelBlue
        Me.cmd_ApplyEffects.Location = New System.Drawing.Point(289, 170)
        Me.cmd_ApplyEffects.Name = "cmd_ApplyEffects"
        Me.cmd_ApplyEffects.Size = New System.Drawing.Size(204, 22)
        Me.cmd_ApplyEffects.TabIndex = 29
        Me.cmd_ApplyEffects.Text = "Apply Effects"
        Me.cmd_ApplyEffects.UseVisualStyleBackColor = False
        '
        'chk_Effect_Water
        '
        Me.chk_Effect_Water.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Effect_Water.AutoSize = True
        Me.chk_Effect_Water.Location = New System.Drawing.Point(264, 132)
        Me.chk_Effect_Water.Name = "chk_Effect_Water"
        Me.chk_Effect_Water.Size = New System.Drawing.Size(103, 17)
        Me.chk_Effect_Water.TabIndex = 24
        Me.chk_Effect_Water.Text = "water = fx_spray"
        Me.chk_Effect_Water.UseVisualStyleBackColor = True
        '
        'chk_Effect_Wake
        '
        Me.chk_Effect_Wake.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Effect_Wake.AutoSize = True
        Me.chk_Effect_Wake.Location = New System.Drawing.Point(264, 92)
        Me.chk_Effect_Wake.Name = "chk_Effect_Wake"
        Me.chk_Effect_Wake.Size = New System.Drawing.Size(104, 17)
        Me.chk_Effect_Wake.TabIndex = 23
        Me.chk_Effect_Wake.Text = "wake = fx_wake"
        Me.chk_Effect_Wake.UseVisualStyleBackColor = True
        '
        'chk_Effect_Dirt
        '
        Me.chk_Effect_Dirt.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Effect_Dirt.AutoSize = True
        Me.chk_Effect_Dirt.Location = New System.Drawing.Point(264, 52)
        Me.chk_Effect_Dirt.Name = "chk_Effect_Dirt"
        Me.chk_Effect_Dirt.Size = New System.Drawing.Size(93, 17)
        Me.chk_Effect_Dirt.TabIndex = 22
        Me.chk_Effect_Dirt.Text = "dirt = fx_tchdrt"
        Me.chk_Effect_Dirt.UseVisualStyleBackColor = True
        '
        'chk_Effect_Concrete
        '
        Me.chk_Effect_Concrete.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Effect_Concrete.AutoSize = True
        Me.chk_Effect_Concrete.Location = New System.Drawing.Point(264, 12)
        Me.chk_Effect_Concrete.Name = "chk_Effect_Concrete"
        Me.chk_Effect_Concrete.Size = New System.Drawing.Size(125, 17)
        Me.chk_Effect_Concrete.TabIndex = 21
        Me.chk_Effect_Concrete.Text = "concrete = fx_sparks"
        Me.chk_Effect_Concrete.UseVisualStyleBackColor = True
        '
        'chk_Effect_Touchdown_L
        '
        Me.chk_Effect_Touchdown_L.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Effect_Touchdown_L.AutoSize = True
        Me.chk_Effect_Touchdown_L.Location = New System.Drawing.Point(4, 132)
        Me.chk_Effect_Touchdown_L.Name = "chk_Effect_Touchdown_L"
        Me.chk_Effect_Touchdown_L.Size = New System.Drawing.Size(191, 17)
        Me.chk_Effect_Touchdown_L.TabIndex = 28
        Me.chk_Effect_Touchdown_L.Text = "touchdown = fx_nicks_tchdwn_l, 1"
        Me.chk_Effect_Touchdown_L.UseVisualStyleBackColor = True
        '
        'chk_Effect_Touchdown_S
        '
        Me.chk_Effect_Touchdown_S.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Effect_Touchdown_S.AutoSize = True
        Me.chk_Effect_Touchdown_S.Location = New System.Drawing.Point(4, 52)
        Me.chk_Effect_Touchdown_S.Name = "chk_Effect_Touchdown_S"
        Me.chk_Effect_Touchdown_S.Size = New System.Drawing.Size(194, 17)
        Me.chk_Effect_Touchdown_S.TabIndex = 26
        Me.chk_Effect_Touchdown_S.Text = "touchdown = fx_nicks_tchdwn_s, 1"
        Me.chk_Effect_Touchdown_S.UseVisualStyleBackColor = True
        '
        'chk_Effect_Contrail
        '
        Me.chk_Effect_Contrail.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Effect_Contrail.AutoSize = True
        Me.chk_Effect_Contrail.Location = New System.Drawing.Point(4, 12)
        Me.chk_Effect_Contrail.Name = "chk_Effect_Contrail"
        Me.chk_Effect_Contrail.Size = New System.Drawing.Size(169, 17)
        Me.chk_Effect_Contrail.TabIndex = 25
        Me.chk_Effect_Contrail.Text = "contrail = fx_ai_fighter_contrail"
        Me.chk_Effect_Contrail.UseVisualStyleBackColor = True
        '
        'chk_Effect_Touchdown_M
        '
        Me.chk_Effect_Touchdown_M.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_Effect_Touchdown_M.AutoSize = True
        Me.chk_Effect_Touchdown_M.Location = New System.Drawing.Point(4, 92)
        Me.chk_Effect_Touchdown_M.Name = "chk_Effect_Touchdown_M"
        Me.chk_Effect_Touchdown_M.Size = New System.Drawing.Size(197, 17)
        Me.chk_Effect_Touchdown_M.TabIndex = 27
        Me.chk_Effect_Touchdown_M.Text = "touchdown = fx_nicks_tchdwn_m, 1"
        Me.chk_Effect_Touchdown_M.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Type, Me.Effect})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(4, 31)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(521, 203)
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Type
        '
        Me.Type.Text = "Type"
        Me.Type.Width = 82
        '
        'Effect
        '
        Me.Effect.Text = "Effect"
        Me.Effect.Width = 445
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel14.AutoSize = True
        Me.TableLayoutPanel14.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel14.ColumnCount = 2
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.GroupBox16, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.GroupBox17, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel33, 1, 1)
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 2
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(1058, 339)
        Me.TableLayoutPanel14.TabIndex = 4
        '
        'GroupBox16
        '
        Me.GroupBox16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox16.Controls.Add(Me.txt_DupSectWarning)
        Me.GroupBox16.Controls.Add(Me.lst_DuplicateSections)
        Me.GroupBox16.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(523, 298)
        Me.GroupBox16.TabIndex = 11
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Duplicate sections"
        '
        'txt_DupSectWarning
        '
        Me.txt_DupSectWarning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_DupSectWarning.BackColor = System.Drawing.Color.CornflowerBlue
        Me.txt_DupSectWarning.ForeColor = System.Drawing.Color.White
        Me.txt_DupSectWarning.Location = New System.Drawing.Point(6, 19)
        Me.txt_DupSectWarning.Name = "txt_DupSectWarning"
        Me.txt_DupSectWarning.ReadOnly = True
        Me.txt_DupSectWarning.Size = New System.Drawing.Size(511, 20)
        Me.txt_DupSectWarning.TabIndex = 3
        Me.txt_DupSectWarning.Text = "must be fixed manually in cfg!!!"
        Me.txt_DupSectWarning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lst_DuplicateSections
        '
        Me.lst_DuplicateSections.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_DuplicateSections.ForeColor = System.Drawing.Color.Red
        Me.lst_DuplicateSections.FormattingEnabled = True
        Me.lst_DuplicateSections.HorizontalScrollbar = True
        Me.lst_DuplicateSections.Location = New System.Drawing.Point(6, 45)
        Me.lst_DuplicateSections.Name = "lst_DuplicateSections"
        Me.lst_DuplicateSections.Size = New System.Drawing.Size(511, 238)
        Me.lst_DuplicateSections.TabIndex = 2
        '
        'GroupBox17
        '
        Me.GroupBox17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox17.Controls.Add(Me.txt_AIRemovables)
        Me.GroupBox17.Controls.Add(Me.lst_AI_removables)
        Me.GroupBox17.Location = New System.Drawing.Point(532, 3)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(523, 298)
        Me.GroupBox17.TabIndex = 12
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "AI removable sections"
        '
        'txt_AIRemovables
        '
        Me.txt_AIRemovables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_AIRemovables.BackColor = System.Drawing.Color.CornflowerBlue
        Me.txt_AIRemovables.ForeColor = System.Drawing.Color.White
        Me.txt_AIRemovables.Location = New System.Drawing.Point(6, 19)
        Me.txt_AIRemovables.Name = "txt_AIRemovables"
        Me.txt_AIRemovables.ReadOnly = True
        Me.txt_AIRemovables.Size = New System.Drawing.Size(511, 20)
        Me.txt_AIRemovables.TabIndex = 4
        Me.txt_AIRemovables.Text = "can be removed for AI aircraft"
        Me.txt_AIRemovables.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lst_AI_removables
        '
        Me.lst_AI_removables.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_AI_removables.CheckOnClick = True
        Me.lst_AI_removables.FormattingEnabled = True
        Me.lst_AI_removables.Location = New System.Drawing.Point(9, 50)
        Me.lst_AI_removables.Name = "lst_AI_removables"
        Me.lst_AI_removables.Size = New System.Drawing.Size(508, 229)
        Me.lst_AI_removables.TabIndex = 0
        '
        'TableLayoutPanel33
        '
        Me.TableLayoutPanel33.ColumnCount = 3
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel33.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel33.Controls.Add(Me.btn_AI_Removables_SelectAll, 0, 0)
        Me.TableLayoutPanel33.Controls.Add(Me.btn_AI_Removables_DeleteSections, 2, 0)
        Me.TableLayoutPanel33.Controls.Add(Me.btn_AI_Removables_SelectNone, 1, 0)
        Me.TableLayoutPanel33.Location = New System.Drawing.Point(532, 307)
        Me.TableLayoutPanel33.Name = "TableLayoutPanel33"
        Me.TableLayoutPanel33.RowCount = 1
        Me.TableLayoutPanel33.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel33.Size = New System.Drawing.Size(517, 29)
        Me.TableLayoutPanel33.TabIndex = 13
        '
        'btn_AI_Removables_SelectAll
        '
        Me.btn_AI_Removables_SelectAll.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_AI_Removables_SelectAll.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_AI_Removables_SelectAll.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_AI_Removables_SelectAll.Location = New System.Drawing.Point(50, 3)
        Me.btn_AI_Removables_SelectAll.Name = "btn_AI_Removables_SelectAll"
        Me.btn_AI_Removables_SelectAll.Size = New System.Drawing.Size(70, 23)
        Me.btn_AI_Removables_SelectAll.TabIndex = 2
        Me.btn_AI_Removables_SelectAll.Text = "Select all"
        Me.btn_AI_Removables_SelectAll.UseVisualStyleBackColor = False
        '
        'btn_AI_Removables_DeleteSections
        '
        Me.btn_AI_Removables_DeleteSections.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_AI_Removables_DeleteSections.AutoSize = True
        Me.btn_AI_Removables_DeleteSections.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_AI_Removables_DeleteSections.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_AI_Removables_DeleteSections.Location = New System.Drawing.Point(400, 3)
        Me.btn_AI_Removables_DeleteSections.Name = "btn_AI_Removables_DeleteSections"
        Me.btn_AI_Removables_DeleteSections.Size = New System.Drawing.Size(57, 23)
        Me.btn_AI_Removables_DeleteSections.TabIndex = 1
        Me.btn_AI_Removables_DeleteSections.Text = "Remove"
        Me.btn_AI_Removables_DeleteSections.UseVisualStyleBackColor = False
        '
        'btn_AI_Removables_SelectNone
        '
        Me.btn_AI_Removables_SelectNone.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_AI_Removables_SelectNone.AutoSize = True
        Me.btn_AI_Removables_SelectNone.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btn_AI_Removables_SelectNone.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_AI_Removables_SelectNone.Location = New System.Drawing.Point(218, 3)
        Me.btn_AI_Removables_SelectNone.Name = "btn_AI_Removables_SelectNone"
        Me.btn_AI_Removables_SelectNone.Size = New System.Drawing.Size(74, 23)
        Me.btn_AI_Removables_SelectNone.TabIndex = 5
        Me.btn_AI_Removables_SelectNone.Text = "Select none"
        Me.btn_AI_Removables_SelectNone.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.AccessibleName = "TabPage_Viewer"
        Me.TabPage3.Controls.Add(Me.StatusStripMCX)
        Me.TabPage3.Controls.Add(Me.Renderer3DControl1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1080, 595)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Model Viewer"
        Me.TabPage3.ToolTipText = "Show selected model and texture in viewer"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'StatusStripMCX
        '
        Me.StatusStripMCX.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStripMCX.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusMCX_SetColor, Me.ToolStripStatusMCX_LodCounter, Me.ToolStripStatusMCX_LodInfo, Me.ToolStripStatusMCX_TextureCounter, Me.ToolStripStatusMCX_TextureInfo, Me.ToolStripStatusMCX_SetViewMode, Me.ToolStripStatusMCX_Log, Me.ToolStripStatusMCX_CurrentModel, Me.ToolStripStatusMCX_CurrentTexture, Me.ToolStripStatusMCX_Toolbar, Me.ToolStripStatusMCX_Dummy1, Me.ToolStripStatusMCX_Screenshot, Me.ToolStripStatusMCX_Dummy2, Me.ToolStripStatusMCX_AboutMCX})
        Me.StatusStripMCX.Location = New System.Drawing.Point(0, 566)
        Me.StatusStripMCX.Name = "StatusStripMCX"
        Me.StatusStripMCX.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStripMCX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusStripMCX.ShowItemToolTips = True
        Me.StatusStripMCX.Size = New System.Drawing.Size(1080, 29)
        Me.StatusStripMCX.TabIndex = 3
        Me.StatusStripMCX.Text = "StatusStrip1"
        '
        'ToolStripStatusMCX_SetColor
        '
        Me.ToolStripStatusMCX_SetColor.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusMCX_SetColor.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.ToolStripStatusMCX_SetColor.Image = CType(resources.GetObject("ToolStripStatusMCX_SetColor.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_SetColor.Name = "ToolStripStatusMCX_SetColor"
        Me.ToolStripStatusMCX_SetColor.Size = New System.Drawing.Size(79, 24)
        Me.ToolStripStatusMCX_SetColor.Text = "Set Color"
        Me.ToolStripStatusMCX_SetColor.ToolTipText = "Set the background color of the viewing area"
        '
        'ToolStripStatusMCX_LodCounter
        '
        Me.ToolStripStatusMCX_LodCounter.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusMCX_LodCounter.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusMCX_LodCounter.Name = "ToolStripStatusMCX_LodCounter"
        Me.ToolStripStatusMCX_LodCounter.Size = New System.Drawing.Size(48, 24)
        Me.ToolStripStatusMCX_LodCounter.Text = "0 LODs"
        Me.ToolStripStatusMCX_LodCounter.ToolTipText = "Total of LODs in this model"
        '
        'ToolStripStatusMCX_LodInfo
        '
        Me.ToolStripStatusMCX_LodInfo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusMCX_LodInfo.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.ToolStripStatusMCX_LodInfo.Image = CType(resources.GetObject("ToolStripStatusMCX_LodInfo.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_LodInfo.Name = "ToolStripStatusMCX_LodInfo"
        Me.ToolStripStatusMCX_LodInfo.Size = New System.Drawing.Size(110, 24)
        Me.ToolStripStatusMCX_LodInfo.Text = "Show LOD Info"
        Me.ToolStripStatusMCX_LodInfo.ToolTipText = "Show details for all LODs in model"
        '
        'ToolStripStatusMCX_TextureCounter
        '
        Me.ToolStripStatusMCX_TextureCounter.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusMCX_TextureCounter.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusMCX_TextureCounter.Name = "ToolStripStatusMCX_TextureCounter"
        Me.ToolStripStatusMCX_TextureCounter.Size = New System.Drawing.Size(63, 24)
        Me.ToolStripStatusMCX_TextureCounter.Text = "0 Textures"
        Me.ToolStripStatusMCX_TextureCounter.ToolTipText = "Total of textures used by this model"
        '
        'ToolStripStatusMCX_TextureInfo
        '
        Me.ToolStripStatusMCX_TextureInfo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.ToolStripStatusMCX_TextureInfo.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.ToolStripStatusMCX_TextureInfo.Image = CType(resources.GetObject("ToolStripStatusMCX_TextureInfo.Image"), System.Drawing.Image)
        Me.ToolStripStatusMCX_TextureInfo.Name = "ToolStripStatusMCX_TextureInfo"
        Me.ToolStripStatusMCX_TextureInfo.Size = New System.Drawing.Size(125, 24)
        Me.ToolStripStatusMCX_TextureInfo.Text = "Show Texture Info"
        Me.ToolStripStatusMCX_TextureInfo.ToolTipText = "Show all textures used by this model"
    End Sub

End Class
