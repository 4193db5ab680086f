' Fills the effects form's check boxes and text boxes from the "effects" section of an INI file,
' for one of three simulators chosen by the string passed in. Each simulator's check boxes sit in
' their own group box. Each box is tied by name to partner controls that can be anywhere on the
' form: a chk_X_R_ box and a txt_X_ box with the same suffix. Isloading is raised for the whole
' load and lowered at its end, and the Shown handler lowers it too.
Partial Public Class frm_Effects
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ThisSim must be exactly "FS9", "FSX" or "P3D"; any other value loads the file but changes no
    ''' control. The INI key looked up is each check box's caption, not its name, so changing a
    ''' caption changes which key it reads.
    ''' </summary>
    Public Sub LoadEffects(ByVal ThisSim As String)
        Dim ini1 As New IniFile
        Dim ini_lines As Integer
        Dim Temp_Value As String
        ini1.Load(ThisIniFile, False)
        ' Stays True for every Checked and Text change made below, until the end of the method.
        Isloading = True
        Select Case ThisSim
            Case "FS9"
                For Each C As Control In GroupBox2.Controls
                    If TypeOf C Is CheckBox Then
                        ' The first eight characters pick this simulator's boxes. The chk_FS9_R_
                        ' partner boxes pass this test as well and are looked up by their own
                        ' caption.
                        If C.Name.Substring(0, 8) = "chk_FS9_" Then
                            Temp_Value = ini1.GetKeyValue("effects", C.Text)
                            ' Splitting on the single "/" character and counting the pieces gives
                            ' the number of slashes. Any slash in a value longer than one
                            ' character triggers the cut at "//". A value with a lone "/" is kept
                            ' whole but trimmed, so "a/b " becomes "a/b".
                            ini_lines = Temp_Value.Split("/").Length - 1
                            If ini_lines > 0 AndAlso Temp_Value.Length > 1 Then
                                ' Keeps the text before the "//" marker, trimmed.
                                Temp_Value = Split(Temp_Value, "//")(0).Trim
                            End If
                            ' This runs after the "//" cut and removes everything from the first
                            ' semicolon on, so "fx_smoke, 5 ; note" becomes "fx_smoke, 5".
                            ini_lines = Temp_Value.Split(";").Length - 1
                            If ini_lines > 0 AndAlso Temp_Value.Length > 1 Then
                                Temp_Value = Split(Temp_Value, ";")(0).Trim
                            End If
                            ' In VB, a Nothing string compares equal to "", so a missing or empty
                            ' key unticks the box and leaves its _R_ box as it is (the caption-less
                            ' _R_ boxes and the on/off box 11 are not unticked).
                            If Temp_Value <> Nothing Then
                                ' Box 11 holds an on/off flag instead of a value for the partner
                                ' controls, so it skips the partner handling.
                                If C.Name <> "chk_FS9_11" Then
                                    DirectCast(C, CheckBox).Checked = True
                                    ' With a comma, the R partner is ticked and only the trimmed
                                    ' text before the first comma goes to the text box; "fx_smoke,
                                    ' 5" puts "fx_smoke" there.
                                    If Temp_Value.Contains(",") = True Then
                                        ' Find with True searches nested containers across the
                                        ' whole form, so partners need not share the group box. A
                                        ' missing partner is skipped by the Length check.
                                        Dim cb() As Control = Me.Controls.Find(C.Name.Replace("chk_FS9_", "chk_FS9_R_"), True)
                                        If cb.Length > 0 Then DirectCast(cb(0), CheckBox).Checked = True
                                        ' Replace swaps every "chk" in the name, so chk_FS9_7
                                        ' becomes txt_FS9_7.
                                        Dim ch() As Control = Me.Controls.Find(C.Name.Replace("chk", "txt"), True)
                                        If ch.Length > 0 Then ch(0).Text = Temp_Value.Substring(0, Temp_Value.IndexOf(",")).Trim
                                        DirectCast(C, CheckBox).Checked = True
                                    Else
                                        ' Without a comma, the R partner is unticked and the whole
                                        ' cleaned value goes into the text box.
                                        Dim found_R() As Control = Me.Controls.Find(C.Name.Replace("chk_FS9_", "chk_FS9_R_"), True)
                                        If found_R.Length > 0 Then DirectCast(found_R(0), CheckBox).Checked = False
                                        Dim found_Txt() As Control = Me.Controls.Find(C.Name.Replace("chk", "txt"), True)
                                        If found_Txt.Length > 0 Then found_Txt(0).Text = Temp_Value
                                        DirectCast(C, CheckBox).Checked = True
                                    End If
                                Else
                                    ' Only the exact string "1" ticks box 11; any other non-empty
                                    ' value, such as "0" or "yes", unticks it.
                                    chk_FS9_11.Checked = If(Temp_Value = "1", True, False)
                                End If
                            ElseIf C.Text <> "" AndAlso C.Name <> "chk_FS9_11" Then
                                DirectCast(C, CheckBox).Checked = False
                            End If
                        End If
                    End If
                Next
            ' Repeats the FS9 steps over GroupBox1 with the chk_FSX_ prefix, and box 11 is the
            ' on/off flag.
            Case "FSX"
                For Each C As Control In GroupBox1.Controls
                    If TypeOf C Is CheckBox Then
                        If C.Name.Substring(0, 8) = "chk_FSX_" Then
                            Temp_Value = ini1.GetKeyValue("effects", C.Text)
                            ini_lines = Temp_Value.Split("/").Length - 1
                            If ini_lines > 0 AndAlso Temp_Value.Length > 1 Then
                                Temp_Value = Split(Temp_Value, "//")(0).Trim
                            End If
                            ini_lines = Temp_Value.Split(";").Length - 1
                            If ini_lines > 0 AndAlso Temp_Value.Length > 1 Then
                                Temp_Value = Split(Temp_Value, ";")(0).Trim
                            End If
                            If Temp_Value <> Nothing Then
                                If C.Name <> "chk_FSX_11" Then
                                    DirectCast(C, CheckBox).Checked = True
                                    If Temp_Value.Contains(",") = True Then
                                        Dim cb() As Control = Me.Controls.Find(C.Name.Replace("chk_FSX_", "chk_FSX_R_"), True)
                                        If cb.Length > 0 Then DirectCast(cb(0), CheckBox).Checked = True
                                        Dim ch() As Control = Me.Controls.Find(C.Name.Replace("chk", "txt"), True)
                                        If ch.Length > 0 Then ch(0).Text = Temp_Value.Substring(0, Temp_Value.IndexOf(",")).Trim
                                        DirectCast(C, CheckBox).Checked = True
                                    Else
                                        Dim found_R() As Control = Me.Controls.Find(C.Name.Replace("chk_FSX_", "chk_FSX_R_"), True)
                                        If found_R.Length > 0 Then DirectCast(found_R(0), CheckBox).Checked = False
                                        Dim found_Txt() As Control = Me.Controls.Find(C.Name.Replace("chk", "txt"), True)
                                        If found_Txt.Length > 0 Then found_Txt(0).Text = Temp_Value
                                        DirectCast(C, CheckBox).Checked = True
                                    End If
                                Else
                                    chk_FSX_11.Checked = If(Temp_Value = "1", True, False)
                                End If
                            ElseIf C.Text <> "" AndAlso C.Name <> "chk_FSX_11" Then
                                DirectCast(C, CheckBox).Checked = False
                            End If
                        End If
                    End If
                Next
            ' Repeats the same steps over GroupBox4, but here the on/off flag is box 28, not box
            ' 11.
            Case "P3D"
                For Each C As Control In GroupBox4.Controls
                    If TypeOf C Is CheckBox Then
                        If C.Name.Substring(0, 8) = "chk_P3D_" Then
                            Temp_Value = ini1.GetKeyValue("effects", C.Text)
                            ini_lines = Temp_Value.Split("/").Length - 1
                            If ini_lines > 0 AndAlso Temp_Value.Length > 1 Then
                                Temp_Value = Split(Temp_Value, "//")(0).Trim
                            End If
                            ini_lines = Temp_Value.Split(";").Length - 1
                            If ini_lines > 0 AndAlso Temp_Value.Length > 1 Then
                                Temp_Value = Split(Temp_Value, ";")(0).Trim
                            End If
                            If Temp_Value <> Nothing Then
                                If C.Name <> "chk_P3D_28" Then
                                    DirectCast(C, CheckBox).Checked = True
                                    If Temp_Value.Contains(",") = True Then
                                        Dim cb() As Control = Me.Controls.Find(C.Name.Replace("chk_P3D_", "chk_P3D_R_"), True)
                                        If cb.Length > 0 Then DirectCast(cb(0), CheckBox).Checked = True
                                        Dim ch() As Control = Me.Controls.Find(C.Name.Replace("chk", "txt"), True)
                                        If ch.Length > 0 Then ch(0).Text = Temp_Value.Substring(0, Temp_Value.IndexOf(",")).Trim
                                        DirectCast(C, CheckBox).Checked = True
                                    Else
                                        Dim found_R() As Control = Me.Controls.Find(C.Name.Replace("chk_P3D_", "chk_P3D_R_"), True)
                                        If found_R.Length > 0 Then DirectCast(found_R(0), CheckBox).Checked = False
                                        Dim found_Txt() As Control = Me.Controls.Find(C.Name.Replace("chk", "txt"), True)
                                        If found_Txt.Length > 0 Then found_Txt(0).Text = Temp_Value
                                        DirectCast(C, CheckBox).Checked = True
                                    End If
                                Else
                                    chk_P3D_28.Checked = If(Temp_Value = "1", True, False)
                                End If
                            ElseIf C.Text <> "" AndAlso C.Name <> "chk_P3D_28" Then
                                DirectCast(C, CheckBox).Checked = False
                            End If
                        End If
                    End If
                Next
        End Select
        ' Reached only when nothing above throws; after an exception, Isloading stays True until
        ' Shown or a later call resets it.
        Isloading = False
    End Sub

    ''' <summary>
    ''' Clears Isloading when the form is first displayed, whether or not LoadEffects ran or
    ''' finished.
    ''' </summary>
    Private Sub frm_Effects_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Isloading = False
    End Sub
End Class
