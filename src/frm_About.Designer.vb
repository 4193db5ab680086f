<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_About
	Inherits System.Windows.Forms.Form

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

	'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
	'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
	'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_About))
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.lbl_MCX = New System.Windows.Forms.Label()
		Me.lbl_ExpTree = New System.Windows.Forms.Label()
		Me.lbl_AutoUpdate = New System.Windows.Forms.Label()
		Me.lbl_CheckedCombo = New System.Windows.Forms.Label()
		Me.lbl_CrashReport = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = Global.AI_Aircraft_Editor.My.Resources.Resources.AIAE_Logo
		Me.PictureBox1.Location = New System.Drawing.Point(23, 27)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(149, 150)
		Me.PictureBox1.TabIndex = 0
		Me.PictureBox1.TabStop = False
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(215, 59)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(299, 31)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "AI-Aircraft Editor.NET"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(215, 159)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(271, 15)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Copyright © John Doe 2009-2017"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(215, 104)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(172, 25)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Version X.xx.xxx"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(215, 27)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(167, 18)
		Me.Label4.TabIndex = 4
		Me.Label4.Text = "The Example Workshop Utilities"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(20, 179)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(487, 16)
		Me.Label5.TabIndex = 5
		Me.Label5.Text = "                                                                                " &
    "                                        "
		'
		'lbl_MCX
		'
		Me.lbl_MCX.AutoSize = True
		Me.lbl_MCX.Enabled = False
		Me.lbl_MCX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_MCX.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.lbl_MCX.Location = New System.Drawing.Point(20, 208)
		Me.lbl_MCX.Name = "lbl_MCX"
		Me.lbl_MCX.Size = New System.Drawing.Size(215, 13)
		Me.lbl_MCX.TabIndex = 6
		Me.lbl_MCX.Text = "ModelConverterX - © Peter Example"
		'
		'lbl_ExpTree
		'
		Me.lbl_ExpTree.AutoSize = True
		Me.lbl_ExpTree.Enabled = False
		Me.lbl_ExpTree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_ExpTree.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.lbl_ExpTree.Location = New System.Drawing.Point(20, 229)
		Me.lbl_ExpTree.Name = "lbl_ExpTree"
		Me.lbl_ExpTree.Size = New System.Drawing.Size(220, 13)
		Me.lbl_ExpTree.TabIndex = 7
		Me.lbl_ExpTree.Text = "ExpTreeLib Version 3 - © Tom Sample"
		'
		'lbl_AutoUpdate
		'
		Me.lbl_AutoUpdate.AutoSize = True
		Me.lbl_AutoUpdate.Enabled = False
		Me.lbl_AutoUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_AutoUpdate.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.lbl_AutoUpdate.Location = New System.Drawing.Point(315, 208)
		Me.lbl_AutoUpdate.Name = "lbl_AutoUpdate"
		Me.lbl_AutoUpdate.Size = New System.Drawing.Size(192, 13)
		Me.lbl_AutoUpdate.TabIndex = 8
		Me.lbl_AutoUpdate.Text = "AutoUpdater.NET - © Chris Muster"
		'
		'lbl_CheckedCombo
		'
		Me.lbl_CheckedCombo.AutoSize = True
		Me.lbl_CheckedCombo.Enabled = False
		Me.lbl_CheckedCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_CheckedCombo.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.lbl_CheckedCombo.Location = New System.Drawing.Point(20, 250)
		Me.lbl_CheckedCombo.Name = "lbl_CheckedCombo"
		Me.lbl_CheckedCombo.Size = New System.Drawing.Size(228, 13)
		Me.lbl_CheckedCombo.TabIndex = 10
		Me.lbl_CheckedCombo.Text = "CheckedCombobox Control - © .dev. _"
		'
		'lbl_CrashReport
		'
		Me.lbl_CrashReport.AutoSize = True
		Me.lbl_CrashReport.Enabled = False
		Me.lbl_CrashReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_CrashReport.ForeColor = System.Drawing.SystemColors.HotTrack
		Me.lbl_CrashReport.Location = New System.Drawing.Point(305, 229)
		Me.lbl_CrashReport.Name = "lbl_CrashReport"
		Me.lbl_CrashReport.Size = New System.Drawing.Size(202, 13)
		Me.lbl_CrashReport.TabIndex = 11
		Me.lbl_CrashReport.Text = "CrashReporter.NET - © Chris Muster"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(342, 248)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(165, 15)
		Me.Label6.TabIndex = 12
		Me.Label6.Text = "DevHelper for his great help"
		'
		'frm_About
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.WhiteSmoke
		Me.ClientSize = New System.Drawing.Size(539, 277)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.lbl_CrashReport)
		Me.Controls.Add(Me.lbl_CheckedCombo)
		Me.Controls.Add(Me.lbl_AutoUpdate)
		Me.Controls.Add(Me.lbl_ExpTree)
		Me.Controls.Add(Me.lbl_MCX)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.PictureBox1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frm_About"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "About AI-Aircraft Editor"
		Me.TopMost = True
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents PictureBox1 As PictureBox
	Friend WithEvents Label1 As Label
	Friend WithEvents Label2 As Label
	Friend WithEvents Label3 As Label
	Friend WithEvents Label4 As Label
	Friend WithEvents Label5 As Label
	Friend WithEvents lbl_MCX As Label
	Friend WithEvents lbl_ExpTree As Label
	Friend WithEvents lbl_AutoUpdate As Label
	Friend WithEvents lbl_CheckedCombo As Label
	Friend WithEvents lbl_CrashReport As Label
	Friend WithEvents Label6 As Label
End Class
