' Lets the user edit the "effects" section of one configuration file, with a separate tab for each
' of FS9, FSX and P3D. On load, and when a Load button is clicked, LoadEffects fills a tab from
' the file. Each Apply button walks that tab's group box. For every captioned check box it
' combines the box, its same-numbered text box and an optional look-alike box into one key/value
' write through aiae_helper.Ini_Write. After writing, the main form's effect list is cleared and
' refilled, and the tabs are reloaded from the file. The shared CheckedChanged handler refuses to
' tick an effect whose name box is empty, and it returns early while Isloading is True.
Partial Public Class frm_Effects
    Inherits System.Windows.Forms.Form

    Private Sub frm_Effects_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Set before the LoadEffects calls so that chk_CheckedChanged ignores the CheckedChanged
        ' events raised while the boxes are filled from the file.
        Isloading = True
        TabControl1.SelectedIndex = 0
        ' The file is the folder of the item selected in the main form's tree plus
        ' aiae_helper.ThisConfigFile, so this form depends on that selection. Every Load and Apply
        ' handler reads or writes this one path.
        ThisIniFile = frm_AIAE.ExpTree1.SelectedItem.Path & "\" & aiae_helper.ThisConfigFile
        ' The three tabs are filled independently from the same file.
        LoadEffects("FS9")
        LoadEffects("FSX")
        LoadEffects("P3D")
    End Sub

    ''' <summary>
    ''' Each Load button re-reads only its own tab through LoadEffects.
    ''' </summary>
    Private Sub cmd_Load_P3D_Click(sender As Object, e As EventArgs) Handles cmd_Load_P3D.Click
        LoadEffects("P3D")
    End Sub

    Private Sub cmd_Load_FS9_Click(sender As Object, e As EventArgs) Handles cmd_Load_FS9.Click
        LoadEffects("FS9")
    End Sub

    Private Sub cmd_Load_FSX_Click(sender As Object, e As EventArgs) Handles cmd_Load_FSX.Click
        LoadEffects("FSX")
    End Sub

    Private Sub cmd_Apply_FS9_Click(sender As Object, e As EventArgs) Handles cmd_Apply_FS9.Click
        Dim objIniFile As New IniFile()
        Dim ThisString As String = Nothing
        Dim IstlookalikeChecked As Boolean
        Dim EntryFound As Control()
        objIniFile.Load(ThisIniFile, False)
        '--- search for the effect object -----------------------------------------
        For Each ThisObj As Control In GroupBox2.Controls
            ' Only captioned boxes are effects, and the caption is the ini key. If two boxes share
            ' a caption, they write the same key, and the one later in Controls order wins.
            If TypeOf (ThisObj) Is CheckBox AndAlso ThisObj.Text <> "" Then
                ' The caption-less look-alike boxes (chk_FS9_R_n) are read with their partner, not as keys.
                ' The look-alike box shares the number, e.g. chk_FS9_3 pairs with chk_FS9_R_3;
                ' Find with True also searches nested containers such as tabs and group boxes.
                EntryFound = Controls.Find(ThisObj.Name.Replace("chk_FS9_", "chk_FS9_R_"), True)
                ' Find returns an empty array when no such control exists, so this Length check
                ' lets boxes without a look-alike partner pass without error.
                If EntryFound.Length > 0 Then
                    IstlookalikeChecked = DirectCast(EntryFound(0), CheckBox).Checked
                End If

                '--- look for the effect name ----------------------------------------
                EntryFound = Controls.Find(ThisObj.Name.Replace("chk", "txt"), True)
                If EntryFound.Length > 0 Then
                    ThisString = (EntryFound(0)).Text
                End If

                ' Worked example: a name box holding "fx_a" with its look-alike ticked gives the
                ' value "fx_a, 1". With the look-alike unticked, the value stays "fx_a".
                If IstlookalikeChecked = True Then
                    ThisString = ThisString & ", 1"
                End If

                '--- ok, effect entry found, write out  the settings -----------------
                If DirectCast(ThisObj, CheckBox).Checked = True Then
                    ' chk_FS9_11 is handled as an on/off switch: it writes "1" or "0" under its
                    ' caption instead of an effect name.
                    If Not ThisObj.Name = "chk_FS9_11" Then
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, ThisString)
                    Else
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, "1")
                    End If
                Else
                    If Not ThisObj.Name = "chk_FS9_11" Then
                        ' An unticked effect is written with a Nothing value rather than its name.
                        ' What that does to the key is left to Ini_Write.
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, Nothing)
                    Else
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, "0")
                    End If

                End If
            End If
        Next
        '--- clear the memory settings in the main form -----------------------------    
        aiae_helper.ClearEffectList()
        '--- reload the effect list in the main form, reload the settings here -----
        aiae_helper.FillEffectList()
        ' The FSX and P3D tabs are reloaded because they read the same "effects" section that was
        ' just changed.
        LoadEffects("FSX")
        LoadEffects("P3D")
        MsgBox("The effect section has been updated", vbOKOnly + vbInformation)
    End Sub

    Private Sub cmd_Apply_FSX_Click(sender As Object, e As EventArgs) Handles cmd_Apply_FSX.Click
        Dim objIniFile As New IniFile()
        Dim ThisString As String = Nothing
        Dim IstlookalikeChecked As Boolean
        Dim EntryFound As Control()
        objIniFile.Load(ThisIniFile, False)
        '--- search for the effect object -----------------------------------------
        For Each ThisObj As Control In GroupBox1.Controls
            If TypeOf (ThisObj) Is CheckBox AndAlso ThisObj.Text <> "" Then
                ' Same pairing rule as the FS9 tab: chk_FSX_n pairs with chk_FSX_R_n, and
                ' txt_FSX_n holds the name.
                EntryFound = Controls.Find(ThisObj.Name.Replace("chk_FSX_", "chk_FSX_R_"), True)
                If EntryFound.Length > 0 Then
                    IstlookalikeChecked = DirectCast(EntryFound(0), CheckBox).Checked
                End If

                '--- look for the effect name ----------------------------------------
                EntryFound = Controls.Find(ThisObj.Name.Replace("chk", "txt"), True)
                If EntryFound.Length > 0 Then
                    ThisString = (EntryFound(0)).Text
                End If

                If IstlookalikeChecked = True Then
                    ThisString = ThisString & ", 1"
                End If

                '--- ok, effect entry found, write out  the settings -----------------
                If DirectCast(ThisObj, CheckBox).Checked = True Then
                    ' chk_FSX_11 is the FSX on/off switch, written as "1" when ticked and "0" when
                    ' not.
                    If Not ThisObj.Name = "chk_FSX_11" Then
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, ThisString)
                    Else
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, "1")
                    End If
                Else
                    If Not ThisObj.Name = "chk_FSX_11" Then
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, Nothing)
                    Else
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, "0")
                    End If

                End If
            End If
        Next
        '--- clear the memory settings in the main form -----------------------------    
        aiae_helper.ClearEffectList()
        '--- reload the effect list in the main form, reload the settings here -----
        aiae_helper.FillEffectList()
        ' The FS9 and P3D tabs are reloaded to reflect the shared section after the write.
        LoadEffects("FS9")
        LoadEffects("P3D")
        MsgBox("The effect section has been updated", vbOKOnly + vbInformation)
    End Sub

    Private Sub cmd_Apply_P3D_Click(sender As Object, e As EventArgs) Handles cmd_Apply_P3D.Click
        Dim objIniFile As New IniFile()
        Dim ThisString As String = Nothing
        Dim IstlookalikeChecked As Boolean
        Dim EntryFound As Control()
        objIniFile.Load(ThisIniFile, False)
        '--- search for the effect object -----------------------------------------
        For Each ThisObj As Control In GroupBox4.Controls
            If TypeOf (ThisObj) Is CheckBox AndAlso ThisObj.Text <> "" Then
                ' Reset for each box, so a box whose look-alike partner does not exist is written
                ' without ", 1".
                IstlookalikeChecked = False
                ' P3D look-alike boxes follow the chk_P3D_R_n naming, for example chk_P3D_5 pairs
                ' with chk_P3D_R_5.
                EntryFound = Controls.Find(ThisObj.Name.Replace("chk_P3D_", "chk_P3D_R_"), True)
                If EntryFound.Length > 0 Then
                    IstlookalikeChecked = DirectCast(EntryFound(0), CheckBox).Checked
                End If

                '--- look for the effect name ----------------------------------------
                EntryFound = Controls.Find(ThisObj.Name.Replace("chk", "txt"), True)
                If EntryFound.Length > 0 Then
                    ThisString = (EntryFound(0)).Text
                End If

                If IstlookalikeChecked = True Then
                    ThisString = ThisString & ", 1"
                End If

                '--- ok, effect entry found, write out  the settings -----------------
                If DirectCast(ThisObj, CheckBox).Checked = True Then
                    ' chk_P3D_28 is the P3D on/off switch; it writes "1" or "0" instead of a name.
                    If Not ThisObj.Name = "chk_P3D_28" Then
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, ThisString)
                    Else
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, "1")
                    End If
                Else
                    If Not ThisObj.Name = "chk_P3D_28" Then
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, Nothing)
                    Else
                        aiae_helper.Ini_Write(ThisIniFile, "effects", ThisObj.Text, "0")
                    End If
                End If
            End If
        Next
        '--- clear the memory settings in the main form -----------------------------    
        aiae_helper.ClearEffectList()
        '--- reload the effect list in the main form, reload the settings here -----
        aiae_helper.FillEffectList()
        ' All three tabs are reloaded here, since they share the section just written.
        LoadEffects("FS9")
        LoadEffects("FSX")
        LoadEffects("P3D")
        MsgBox("The effect section has been updated", vbOKOnly + vbInformation)
    End Sub

    ''' <summary>
    ''' Shared by chk_FS9_6 and each P3D box from chk_P3D_1 to chk_P3D_28. The sender is typed As
    ''' Object, so Name and Checked are resolved late, at run time.
    ''' </summary>
    Private Sub chk_CheckedChanged(sender As Object, e As EventArgs) Handles chk_FS9_6.CheckedChanged,
                                                                              chk_P3D_27.CheckedChanged,
                                                                              chk_P3D_28.CheckedChanged,
                                                                              chk_P3D_26.CheckedChanged,
                                                                              chk_P3D_25.CheckedChanged,
                                                                              chk_P3D_24.CheckedChanged,
                                                                              chk_P3D_23.CheckedChanged,
                                                                              chk_P3D_22.CheckedChanged,
                                                                              chk_P3D_21.CheckedChanged,
                                                                              chk_P3D_20.CheckedChanged,
                                                                              chk_P3D_19.CheckedChanged,
                                                                              chk_P3D_18.CheckedChanged,
                                                                              chk_P3D_17.CheckedChanged,
                                                                              chk_P3D_16.CheckedChanged,
                                                                              chk_P3D_15.CheckedChanged,
                                                                              chk_P3D_14.CheckedChanged, chk_P3D_13.CheckedChanged, chk_P3D_12.CheckedChanged,
        chk_P3D_11.CheckedChanged,
        chk_P3D_10.CheckedChanged,
        chk_P3D_9.CheckedChanged,
        chk_P3D_8.CheckedChanged,
        chk_P3D_7.CheckedChanged,
        chk_P3D_6.CheckedChanged,
        chk_P3D_5.CheckedChanged,
        chk_P3D_4.CheckedChanged,
        chk_P3D_3.CheckedChanged,
        chk_P3D_2.CheckedChanged,
        chk_P3D_1.CheckedChanged
        Dim ThisString As String = Nothing
        ' Ticks made programmatically by LoadEffects while Isloading is True are not validated.
        If Isloading = True Then Return
        ' Returns early for a sender whose Name compares equal to Nothing, which in Visual Basic
        ' includes an empty name, so there is no name-box pattern to derive from it.
        If sender.name = Nothing Then Return
        ' chk_P3D_28 is a plain switch without a name box, so it is exempt from the name check.
        If sender.Name = "chk_P3D_28" Then Return
        '--- look for the effect name ----------------------------------------
        Dim EntryFound As Control() = Controls.Find(sender.Name.Replace("chk", "txt"), True)
        If EntryFound.Length > 0 Then
            ThisString = (EntryFound(0)).Text
        End If
        ' In Visual Basic, a string compared with = Nothing is True for both Nothing and "". So an
        ' empty name box, or a name box that was not found, both count as no name.
        If sender.checked And ThisString = Nothing Then
            MsgBox("You cannot activate an effect without providing an effect name!", vbOKOnly + vbCritical)
            ' Unticking raises CheckedChanged again. On that second pass sender.checked is False,
            ' so the message does not appear twice.
            sender.checked = False
        End If
    End Sub
End Class
