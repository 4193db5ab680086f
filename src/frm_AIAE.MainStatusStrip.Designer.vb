Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports ASToFra.Texture.Reader
Imports ASToFra.FSUtils
Imports ASToFra.Object.Reader
Imports ASToFra.Texture.Object
Imports ASToFra.Object.Renderer
Imports ASToFra.Object.Processor
Imports ASToFra.Object.DataModel
Imports ExpTreeLib
Imports System.ComponentModel.Design
Imports ASToFra.Interfaces
Imports CrashReporterDotNET
Imports AutoUpdaterDotNET
Imports System.Runtime.CompilerServices
Imports Newtonsoft.Json

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements IReceiveObjectChanged, ITransmitObjectChanged, IReceiveEventLogMessage

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()

        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(frm_AIAE))
        Me.ToolStripStatusAIAE_P3Dv1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_P3Dv1.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_P3Dv1.Name = "ToolStripStatusAIAE_P3Dv1"
        Me.ToolStripStatusAIAE_P3Dv1.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripStatusAIAE_P3Dv1.Text = "P3Dv1"
        Me.ToolStripStatusAIAE_P3Dv1.ToolTipText = "Green backcolor if P3Dv1 is found"
        '
        'ToolStripStatusAIAE_P3Dv2
        '
        Me.ToolStripStatusAIAE_P3Dv2.AutoSize = False
        Me.ToolStripStatusAIAE_P3Dv2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_P3Dv2.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_P3Dv2.Name = "ToolStripStatusAIAE_P3Dv2"
        Me.ToolStripStatusAIAE_P3Dv2.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripStatusAIAE_P3Dv2.Text = "P3Dv2"
        Me.ToolStripStatusAIAE_P3Dv2.ToolTipText = "Green backcolor if P3Dv2 is found"
        '
        'ToolStripStatusAIAE_P3Dv3
        '
        Me.ToolStripStatusAIAE_P3Dv3.AutoSize = False
        Me.ToolStripStatusAIAE_P3Dv3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_P3Dv3.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_P3Dv3.Name = "ToolStripStatusAIAE_P3Dv3"
        Me.ToolStripStatusAIAE_P3Dv3.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripStatusAIAE_P3Dv3.Text = "P3Dv3"
        Me.ToolStripStatusAIAE_P3Dv3.ToolTipText = "Green backcolor if P3Dv3 is found"
        '
        'ToolStripStatusAIAE_P3Dv4
        '
        Me.ToolStripStatusAIAE_P3Dv4.AutoSize = False
        Me.ToolStripStatusAIAE_P3Dv4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_P3Dv4.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_P3Dv4.Name = "ToolStripStatusAIAE_P3Dv4"
        Me.ToolStripStatusAIAE_P3Dv4.Size = New System.Drawing.Size(50, 20)
        Me.ToolStripStatusAIAE_P3Dv4.Text = "P3Dv4"
        Me.ToolStripStatusAIAE_P3Dv4.ToolTipText = "Green backcolor if P3Dv4 is found"
        '
        'ToolStripStatusAIAE_P3Dv5
        '
        Me.ToolStripStatusAIAE_P3Dv5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_P3Dv5.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_P3Dv5.Name = "ToolStripStatusAIAE_P3Dv5"
        Me.ToolStripStatusAIAE_P3Dv5.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripStatusAIAE_P3Dv5.Text = "P3Dv5"
        Me.ToolStripStatusAIAE_P3Dv5.ToolTipText = "Green backcolor if P3Dv5 is found"
        '
        'ToolStripStatusAIAE_P3Dv6
        '
        Me.ToolStripStatusAIAE_P3Dv6.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_P3Dv6.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_P3Dv6.Name = "ToolStripStatusAIAE_P3Dv6"
        Me.ToolStripStatusAIAE_P3Dv6.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripStatusAIAE_P3Dv6.Text = "P3Dv6"
        Me.ToolStripStatusAIAE_P3Dv6.ToolTipText = "Green backcolor if P3Dv6 is found"
        '
        'ToolStripStatusAIAE_Dummy1
        '
        Me.ToolStripStatusAIAE_Dummy1.AutoSize = False
        Me.ToolStripStatusAIAE_Dummy1.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_Dummy1.Name = "ToolStripStatusAIAE_Dummy1"
        Me.ToolStripStatusAIAE_Dummy1.Size = New System.Drawing.Size(30, 20)
        '
        'ToolStripStatusAIAE_IsAC_Folder
        '
        Me.ToolStripStatusAIAE_IsAC_Folder.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_IsAC_Folder.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_IsAC_Folder.Name = "ToolStripStatusAIAE_IsAC_Folder"
        Me.ToolStripStatusAIAE_IsAC_Folder.Size = New System.Drawing.Size(63, 20)
        Me.ToolStripStatusAIAE_IsAC_Folder.Text = "AC Folder"
        Me.ToolStripStatusAIAE_IsAC_Folder.ToolTipText = "Green backcolor if selected folder is an aircraft folder"
        '
        'ToolStripStatusAIAE_AC_Status
        '
        Me.ToolStripStatusAIAE_AC_Status.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_AC_Status.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_AC_Status.Name = "ToolStripStatusAIAE_AC_Status"
        Me.ToolStripStatusAIAE_AC_Status.Size = New System.Drawing.Size(86, 20)
        Me.ToolStripStatusAIAE_AC_Status.Text = "AC Status: n/a"
        Me.ToolStripStatusAIAE_AC_Status.ToolTipText = "Green backcolor if selectd aircraft  has passed basic model, title uniqueness and" &
    " [fltsim.x ] validation. There may still be other errors!"
        '
        'ToolStripStatusAIAE_Dummy5
        '
        Me.ToolStripStatusAIAE_Dummy5.AutoSize = False
        Me.ToolStripStatusAIAE_Dummy5.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_Dummy5.Name = "ToolStripStatusAIAE_Dummy5"
        Me.ToolStripStatusAIAE_Dummy5.Size = New System.Drawing.Size(30, 20)
        '
        'ToolStripStatusAIAE_ShowError
        '
        Me.ToolStripStatusAIAE_ShowError.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_ShowError.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
        Me.ToolStripStatusAIAE_ShowError.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusAIAE_ShowError.ForeColor = System.Drawing.Color.DarkRed
        Me.ToolStripStatusAIAE_ShowError.Name = "ToolStripStatusAIAE_ShowError"
        Me.ToolStripStatusAIAE_ShowError.Size = New System.Drawing.Size(124, 20)
        Me.ToolStripStatusAIAE_ShowError.Text = "Show Aircraft Errors"
        Me.ToolStripStatusAIAE_ShowError.ToolTipText = "Show errors of current aircraft (if any)"
        '
        'ToolStripStatusAIAE_Dummy2
        '
        Me.ToolStripStatusAIAE_Dummy2.AutoSize = False
        Me.ToolStripStatusAIAE_Dummy2.Name = "ToolStripStatusAIAE_Dummy2"
        Me.ToolStripStatusAIAE_Dummy2.Size = New System.Drawing.Size(30, 20)
        Me.ToolStripStatusAIAE_Dummy2.Text = "                  "
        '
        'ToolStripStatusAIAE_CountVariations
        '
        Me.ToolStripStatusAIAE_CountVariations.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusAIAE_CountVariations.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_CountVariations.Name = "ToolStripStatusAIAE_CountVariations"
        Me.ToolStripStatusAIAE_CountVariations.Size = New System.Drawing.Size(160, 20)
        Me.ToolStripStatusAIAE_CountVariations.Text = "xx aircraft variations defined"
        Me.ToolStripStatusAIAE_CountVariations.ToolTipText = "Count of [fltsim.x] variations for selected aircraft"
        '
        'ToolStripStatusAIAE_Dummy3
        '
        Me.ToolStripStatusAIAE_Dummy3.AutoSize = False
        Me.ToolStripStatusAIAE_Dummy3.Name = "ToolStripStatusAIAE_Dummy3"
        Me.ToolStripStatusAIAE_Dummy3.Size = New System.Drawing.Size(30, 20)
        Me.ToolStripStatusAIAE_Dummy3.Text = "     "
        '
        'ToolStripStatusAIAE_ProgressBar1
        '
        Me.ToolStripStatusAIAE_ProgressBar1.Name = "ToolStripStatusAIAE_ProgressBar1"
        Me.ToolStripStatusAIAE_ProgressBar1.Size = New System.Drawing.Size(100, 19)
        Me.ToolStripStatusAIAE_ProgressBar1.ToolTipText = "Percentage analyzed aircraft folders"
        '
        'ToolStripStatusAIAE_ProgressLabel
        '
        Me.ToolStripStatusAIAE_ProgressLabel.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me.ToolStripStatusAIAE_ProgressLabel.ForeColor = System.Drawing.Color.Crimson
        Me.ToolStripStatusAIAE_ProgressLabel.Name = "ToolStripStatusAIAE_ProgressLabel"
        Me.ToolStripStatusAIAE_ProgressLabel.Size = New System.Drawing.Size(0, 20)
        '
        'ToolStripStatusAIAE_Dummy4
        '
        Me.ToolStripStatusAIAE_Dummy4.AutoSize = False
        Me.ToolStripStatusAIAE_Dummy4.Name = "ToolStripStatusAIAE_Dummy4"
        Me.ToolStripStatusAIAE_Dummy4.Size = New System.Drawing.Size(30, 20)
        Me.ToolStripStatusAIAE_Dummy4.Text = "                  "
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.GroupBox12)
        Me.GroupBox11.Location = New System.Drawing.Point(434, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(420, 192)
        Me.GroupBox11.TabIndex = 15
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Model Radius (FS9) / Wingspan (FSX)"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label37)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 51)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(408, 70)
        Me.GroupBox12.TabIndex = 32
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "FS9"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 16)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(390, 13)
        Me.Label37.TabIndex = 31
        Me.Label37.Text = "     Model                                              ¦         Ø        ¦     New Ø     ¦  " &
    "      Change    "
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 20)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(353, 13)
        Me.Label36.TabIndex = 28
        Me.Label36.Text = "   wingspan (ft)      ¦       converted m     ¦          div by two      ¦       spot siz" &
    "e"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(354, 13)
        Me.Label35.TabIndex = 27
        Me.Label35.Text = "   new span (ft)      ¦       converted m     ¦          div by two      ¦       spot siz" &
    "e"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(353, 13)
        Me.Label34.TabIndex = 28
        Me.Label34.Text = "   wingspan (ft)      ¦       converted m     ¦          div by two      ¦       spot siz" &
    "e"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(8, 60)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(354, 13)
        Me.Label38.TabIndex = 27
        Me.Label38.Text = "   new span (ft)      ¦       converted m     ¦          div by two      ¦       spot siz" &
    "e"
        '
        'frm_AIAE
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1384, 981)
        Me.Controls.Add(Me.MenuStripAIAE)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStripAIAE)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_AIAE"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AI-Aircraft Editor.NET V."
        Me.ToolTip1.SetToolTip(Me, "Show [fltsim.x] && aircraft.cfg details")
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel28.ResumeLayout(False)
        Me.TableLayoutPanel31.ResumeLayout(False)
        Me.TableLayoutPanel29.ResumeLayout(False)
        Me.TableLayoutPanel32.ResumeLayout(False)
        Me.TableLayoutPanel32.PerformLayout()
        Me.TableLayoutPanel30.ResumeLayout(False)
        Me.TableLayoutPanel30.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuGrid.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.TableLayoutPanel20.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.TableLayoutPanel27.ResumeLayout(False)
        Me.TableLayoutPanel27.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.TableLayoutPanel33.ResumeLayout(False)
        Me.TableLayoutPanel33.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.StatusStripMCX.ResumeLayout(False)
        Me.StatusStripMCX.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel24.ResumeLayout(False)
        Me.TableLayoutPanel21.ResumeLayout(False)
        Me.TableLayoutPanel21.PerformLayout()
        Me.TableLayoutPanel26.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TableLayoutPanel22.ResumeLayout(False)
        Me.TableLayoutPanel25.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.TableLayoutPanel23.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.MenuStripAIAE.ResumeLayout(False)
        Me.MenuStripAIAE.PerformLayout()
        Me.StatusStripAIAE.ResumeLayout(False)
        Me.StatusStripAIAE.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
