' Declares the controls and state of frm_Effects, a Windows Forms form marked for the Windows
' Forms Designer. It holds an information text box, a tab control with a page, two group boxes, a
' tooltip, and three sets of controls prefixed FSX, FS9 and P3D. Each set has a load button, an
' apply button, numbered check boxes, numbered check boxes with an R_ infix, and numbered text
' boxes. Every control field is Friend WithEvents, so other code in the same assembly can reach
' it. Any handler in the class that names a field in a Handles clause is attached or detached
' automatically whenever that field is assigned. Two private fields, ThisIniFile and Isloading,
' hold form-level state shared by every member of the partial class; they start as Nothing and
' False.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Effects
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txt_Information As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Within a set, controls are tied together only by their numeric suffix, for example
    ''' chk_FSX_7, chk_FSX_R_7 and txt_FSX_7. Code that builds a control name from a number has to
    ''' allow for numbers that have no control of a given kind. In the FSX set, check boxes run 1 to
    ''' 11, while R_ check boxes and text boxes run only 1 to 10. A lookup such as Controls.Find for
    ''' txt_FSX_11 therefore returns an empty array.
    ''' </summary>
    Friend WithEvents cmd_Apply_FSX As System.Windows.Forms.Button
    Friend WithEvents cmd_Load_FSX As System.Windows.Forms.Button
    Friend WithEvents chk_FSX_R_10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_R_8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_R_9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_R_7 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_FSX_10 As System.Windows.Forms.TextBox
    Friend WithEvents txt_FSX_8 As System.Windows.Forms.TextBox
    Friend WithEvents txt_FSX_9 As System.Windows.Forms.TextBox
    Friend WithEvents chk_FSX_10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_9 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_FSX_7 As System.Windows.Forms.TextBox
    Friend WithEvents chk_FSX_7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_R_6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_R_5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_R_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_R_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_R_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_R_1 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_FSX_6 As System.Windows.Forms.TextBox
    Friend WithEvents txt_FSX_5 As System.Windows.Forms.TextBox
    Friend WithEvents txt_FSX_4 As System.Windows.Forms.TextBox
    Friend WithEvents txt_FSX_3 As System.Windows.Forms.TextBox
    Friend WithEvents txt_FSX_2 As System.Windows.Forms.TextBox
    Friend WithEvents txt_FSX_1 As System.Windows.Forms.TextBox
    Friend WithEvents chk_FSX_6 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FSX_1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' In the FS9 set, no control has suffix 6. Text boxes exist only for 4, 7, 8, 9 and 10, so
    ''' most FS9 check boxes have no text box with a matching number.
    ''' </summary>
    Friend WithEvents chk_FS9_7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FS9_8 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_FS9_7 As System.Windows.Forms.TextBox
    Friend WithEvents chk_FS9_R_7 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_FS9_8 As System.Windows.Forms.TextBox
    Friend WithEvents chk_FS9_R_8 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FS9_9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FS9_10 As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_Apply_FS9 As System.Windows.Forms.Button
    Friend WithEvents chk_FS9_R_10 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_FS9_4 As System.Windows.Forms.TextBox
    Friend WithEvents chk_FS9_R_9 As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_Load_FS9 As System.Windows.Forms.Button
    Friend WithEvents txt_FS9_9 As System.Windows.Forms.TextBox
    Friend WithEvents txt_FS9_10 As System.Windows.Forms.TextBox
    Friend WithEvents chk_FS9_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FS9_11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FS9_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FS9_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FS9_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FS9_5 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' P3D numbering does not start at 1 for every kind. Plain check boxes run 15 to 22 and text
    ''' boxes 11 to 14. R_ check boxes run 1 to 27 but skip 6, 8, 13, 14 and 26. Any loop over P3D
    ''' suffixes must use each kind's own range.
    ''' </summary>
    Friend WithEvents chk_P3D_22 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_21 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_P3D_11 As System.Windows.Forms.TextBox
    Friend WithEvents chk_P3D_20 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_19 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_P3D_12 As System.Windows.Forms.TextBox
    Friend WithEvents chk_P3D_18 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_17 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_P3D_13 As System.Windows.Forms.TextBox
    Friend WithEvents chk_P3D_16 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_15 As System.Windows.Forms.CheckBox
    Friend WithEvents txt_P3D_14 As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Apply_P3D As System.Windows.Forms.Button
    Friend WithEvents cmd_Load_P3D As System.Windows.Forms.Button
    Friend WithEvents chk_P3D_R_27 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_25 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_24 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_23 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_22 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_21 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_20 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_19 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_18 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_17 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_16 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_15 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_12 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_11 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_10 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_9 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_7 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_P3D_R_1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ToolTip is a component, not a child control, so it appears in no container's Controls
    ''' collection. It shows text for a control only after that control's tip has been set on it
    ''' with SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Starts as Nothing, and being Private it can be read or set only by members of frm_Effects
    ''' across its partial declarations.
    ''' </summary>
    Private ThisIniFile As String
    ''' <summary>
    ''' Starts as False and stays so until a member of frm_Effects assigns it.
    ''' </summary>
    Private Isloading As Boolean

End Class
