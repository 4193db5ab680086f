<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_AIAEGridConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_AIAEGridConfig))
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.btnAll = New System.Windows.Forms.Button()
        Me.btnNone = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSaveClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.CheckOnClick = True
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Items.AddRange(New Object() {"model", "texture", "sim/airfile", "prop_anim_ratio", "atc_parking_types", "atc_parking_codes", "atc_model", "atc_id", "atc_airline", "atc_flight_number", "atc_heavy", "ui_createdby", "ui_typerole", "ui_manufacturer", "ui_type", "ui_variation", "description"})
        Me.CheckedListBox1.Location = New System.Drawing.Point(12, 12)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(477, 199)
        Me.CheckedListBox1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.CheckedListBox1, "Check an item to hide the respepctive key from the main dataview grid")
        '
        'btnAll
        '
        Me.btnAll.Location = New System.Drawing.Point(61, 216)
        Me.btnAll.Name = "btnAll"
        Me.btnAll.Size = New System.Drawing.Size(87, 23)
        Me.btnAll.TabIndex = 1
        Me.btnAll.Text = "Select &all"
        Me.ToolTip1.SetToolTip(Me.btnAll, "Select all items")
        Me.btnAll.UseVisualStyleBackColor = True
        '
        'btnNone
        '
        Me.btnNone.Location = New System.Drawing.Point(160, 217)
        Me.btnNone.Name = "btnNone"
        Me.btnNone.Size = New System.Drawing.Size(87, 23)
        Me.btnNone.TabIndex = 2
        Me.btnNone.Text = "Select &none"
        Me.ToolTip1.SetToolTip(Me.btnNone, "De-select all items")
        Me.btnNone.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(358, 216)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 23)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.btnClose, "Close dialog without saving the selection for the future ")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSaveClose
        '
        Me.btnSaveClose.Location = New System.Drawing.Point(259, 216)
        Me.btnSaveClose.Name = "btnSaveClose"
        Me.btnSaveClose.Size = New System.Drawing.Size(87, 23)
        Me.btnSaveClose.TabIndex = 4
        Me.btnSaveClose.Text = "&Save && Close"
        Me.ToolTip1.SetToolTip(Me.btnSaveClose, "Close dialog and save the selection for the future ")
        Me.btnSaveClose.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'frm_AIAEGridConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(501, 252)
        Me.Controls.Add(Me.btnSaveClose)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnNone)
        Me.Controls.Add(Me.btnAll)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_AIAEGridConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select which datagrid columns should be hidden"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckedListBox1 As CheckedListBox
    Friend WithEvents btnAll As Button
    Friend WithEvents btnNone As Button
    Friend WithEvents btnClose As Button
    Friend WithEvents btnSaveClose As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
