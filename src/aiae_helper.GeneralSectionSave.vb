' Writes the general-section edits from the aircraft editor form back into aircraft.cfg in the
' folder held by ThisAircraftPath. SaveGeneralSection first calls CreateCFGBackup with a label
' naming the dirty groups. It then writes each dirty exit row, the exit count, the wing span and
' the two ATC keys through Ini_Write. Each written value gets its stored trailing comment from
' ThisGeneralSectionComments appended again. After each write the matching controls take their
' text as the new Tag, turn white and have their dirty flag cleared, and the form's dirty
' indicator and IsGeneralDirty are reset at the end whether or not anything was written.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO

Imports System.Deployment.Application

Imports ExpTreeLib

Partial Module aiae_helper

    ''' <summary>
    ''' Trailing comment text per key; when its key is saved and the entry is non-empty, it is
    ''' padded and appended to the written value so it stays on the line.
    ''' </summary>
    Public ThisGeneralSectionComments As GeneralSectionComments
    ''' <summary>
    ''' Cleared unconditionally at the end of SaveGeneralSection.
    ''' </summary>
    Public IsGeneralDirty As Boolean

    ''' <summary>
    ''' Joined directly with "aircraft.cfg" with no separator added, so it must already end with a
    ''' path separator.
    ''' </summary>
    Public ThisAircraftPath As String


    ''' <summary>
    ''' The backup is taken before any write, so it holds the file as it was before this save.
    ''' </summary>
    Public Sub SaveGeneralSection()
        Dim IsDirty_General_Section_Name As String = Nothing

        '----- Vorab: Create_Backup
        IsDirty_General_Section_Name = "("
        ' The label starts as "(" and each dirty group appends its name plus "¦"; the exits count
        ' as one group if any of the fifteen exit fields is dirty.
        If (IsDirty_Exit_0_0 Or IsDirty_Exit_0_1 Or IsDirty_Exit_0_2 Or IsDirty_Exit_0_3 Or IsDirty_Exit_0_4 Or
            IsDirty_Exit_1_0 Or IsDirty_Exit_1_1 Or IsDirty_Exit_1_2 Or IsDirty_Exit_1_3 Or IsDirty_Exit_1_4 Or
            IsDirty_Exit_2_0 Or IsDirty_Exit_2_1 Or IsDirty_Exit_2_2 Or IsDirty_Exit_2_3 Or IsDirty_Exit_2_4) Then
            ' The label is checked again for "Exits" after the exit flags have been cleared, so by
            ' then it is the only record left that an exit was edited.
            IsDirty_General_Section_Name = IsDirty_General_Section_Name + "Exits" + "¦"
        End If
        If IsDirty_WingSpan Then
            IsDirty_General_Section_Name = IsDirty_General_Section_Name + "Wing_Span" + "¦"
        End If
        If IsDirty_General_ATC_Model Then
            IsDirty_General_Section_Name = IsDirty_General_Section_Name + "General_ATC_Model" + "¦"
        End If
        If IsDirty_General_ATC_Type Then
            IsDirty_General_Section_Name = IsDirty_General_Section_Name + "General_ATC_Type" + "¦"
        End If
        ' Only a label that got at least one name contains "¦"; the last separator is cut and ")"
        ' added, so wing span plus ATC type dirty gives "(Wing_Span¦General_ATC_Type)". With
        ' nothing dirty the bare "(" is dropped and the plain message is used.
        If IsDirty_General_Section_Name.Contains("¦") Then
            IsDirty_General_Section_Name = IsDirty_General_Section_Name.Substring(0, IsDirty_General_Section_Name.Length - 1)
            IsDirty_General_Section_Name = IsDirty_General_Section_Name + ")"
            CreateCFGBackup("Save changes in general sections: " + IsDirty_General_Section_Name)
        Else
            CreateCFGBackup("Save changes in general sections")
        End If

        Dim IsDirty_Text As String = Nothing
        ' Assigning Nothing to an Integer gives 0; i ends up as the number of exit rows with at
        ' least one non-empty field.
        Dim i As Integer = Nothing
        Dim ThisLine As String = Nothing

        ' All three rows are counted whether dirty or not, each row once however many fields it
        ' fills, and gaps are not checked: rows 0 and 2 filled with row 1 empty give i = 2.
        If Not frm_AIAE.txt_Exit_0_0.Text = Nothing Or Not frm_AIAE.txt_Exit_0_1.Text = Nothing Or Not frm_AIAE.txt_Exit_0_2.Text = Nothing Or
            Not frm_AIAE.txt_Exit_0_3.Text = Nothing Or Not frm_AIAE.txt_Exit_0_4.Text = Nothing Then i = i + 1
        If Not frm_AIAE.txt_Exit_1_0.Text = Nothing Or Not frm_AIAE.txt_Exit_1_1.Text = Nothing Or Not frm_AIAE.txt_Exit_1_2.Text = Nothing Or
            Not frm_AIAE.txt_Exit_1_3.Text = Nothing Or Not frm_AIAE.txt_Exit_1_4.Text = Nothing Then i = i + 1
        If Not frm_AIAE.txt_Exit_2_0.Text = Nothing Or Not frm_AIAE.txt_Exit_2_1.Text = Nothing Or Not frm_AIAE.txt_Exit_2_2.Text = Nothing Or
            Not frm_AIAE.txt_Exit_2_3.Text = Nothing Or Not frm_AIAE.txt_Exit_2_4.Text = Nothing Then i = i + 1

        If IsDirty_Exit_0_0 Or IsDirty_Exit_0_1 Or IsDirty_Exit_0_2 Or IsDirty_Exit_0_3 Or IsDirty_Exit_0_4 Then
            ' The five fields are joined with commas in field order, so empty fields keep their
            ' place, e.g. "1,,3,,".
            IsDirty_Text = frm_AIAE.txt_Exit_0_0.Text + "," + frm_AIAE.txt_Exit_0_1.Text + "," + frm_AIAE.txt_Exit_0_2.Text +
                "," + frm_AIAE.txt_Exit_0_3.Text + "," + frm_AIAE.txt_Exit_0_4.Text
            ' Five empty fields give exactly ",,,,"; the value then becomes Nothing, and the
            ' comment check below skips it because it needs a non-Nothing value.
            If IsDirty_Text = ",,,," Then
                IsDirty_Text = Nothing
            End If
            If ThisGeneralSectionComments.Exit0 IsNot Nothing AndAlso IsDirty_Text IsNot Nothing Then
                If ThisGeneralSectionComments.Exit0.Length > 0 Then
                    ' Pads with spaces so value plus padding is 140 characters before the comment:
                    ' an 11-character value gets 129 spaces.
                    ThisLine = StrDup(140 - IsDirty_Text.Length, " ") + ThisGeneralSectionComments.Exit0
                    IsDirty_Text = IsDirty_Text + ThisLine
                End If
            End If
            Ini_Write(ThisAircraftPath + "aircraft.cfg", "exits", "exit.0", IsDirty_Text)
            ' Tag takes the saved text, making it the new baseline; the white background and zero
            ' flag mark the field as clean.
            frm_AIAE.txt_Exit_0_0.Tag = frm_AIAE.txt_Exit_0_0.Text
            frm_AIAE.txt_Exit_0_0.BackColor = Color.White
            IsDirty_Exit_0_0 = 0
            frm_AIAE.txt_Exit_0_1.Tag = frm_AIAE.txt_Exit_0_1.Text
            frm_AIAE.txt_Exit_0_1.BackColor = Color.White
            IsDirty_Exit_0_1 = 0
            frm_AIAE.txt_Exit_0_2.Tag = frm_AIAE.txt_Exit_0_2.Text
            frm_AIAE.txt_Exit_0_2.BackColor = Color.White
            IsDirty_Exit_0_2 = 0
            frm_AIAE.txt_Exit_0_3.Tag = frm_AIAE.txt_Exit_0_3.Text
            frm_AIAE.txt_Exit_0_3.BackColor = Color.White
            IsDirty_Exit_0_3 = 0
            frm_AIAE.txt_Exit_0_4.Tag = frm_AIAE.txt_Exit_0_4.Text
            frm_AIAE.txt_Exit_0_4.BackColor = Color.White
            IsDirty_Exit_0_4 = 0
        End If

        ' Same steps as row 0, written to key exit.1.
        If IsDirty_Exit_1_0 Or IsDirty_Exit_1_1 Or IsDirty_Exit_1_2 Or IsDirty_Exit_1_3 Or IsDirty_Exit_1_4 Then
            IsDirty_Text = frm_AIAE.txt_Exit_1_0.Text + "," + frm_AIAE.txt_Exit_1_1.Text + "," + frm_AIAE.txt_Exit_1_2.Text +
                "," + frm_AIAE.txt_Exit_1_3.Text + "," + frm_AIAE.txt_Exit_1_4.Text
            If IsDirty_Text = ",,,," Then
                IsDirty_Text = Nothing
            End If
            If ThisGeneralSectionComments.Exit1 IsNot Nothing AndAlso IsDirty_Text IsNot Nothing Then
                If ThisGeneralSectionComments.Exit1.Length > 0 Then
                    ThisLine = StrDup(140 - IsDirty_Text.Length, " ") + ThisGeneralSectionComments.Exit1
                    IsDirty_Text = IsDirty_Text + ThisLine
                End If
            End If
            Ini_Write(ThisAircraftPath + "aircraft.cfg", "exits", "exit.1", IsDirty_Text)
            frm_AIAE.txt_Exit_1_0.Tag = frm_AIAE.txt_Exit_1_0.Text
            frm_AIAE.txt_Exit_1_0.BackColor = Color.White
            IsDirty_Exit_1_0 = 0
            frm_AIAE.txt_Exit_1_1.Tag = frm_AIAE.txt_Exit_1_1.Text
            frm_AIAE.txt_Exit_1_1.BackColor = Color.White
            IsDirty_Exit_1_1 = 0
            frm_AIAE.txt_Exit_1_2.Tag = frm_AIAE.txt_Exit_1_2.Text
            frm_AIAE.txt_Exit_1_2.BackColor = Color.White
            IsDirty_Exit_1_2 = 0
            frm_AIAE.txt_Exit_1_3.Tag = frm_AIAE.txt_Exit_1_3.Text
            frm_AIAE.txt_Exit_1_3.BackColor = Color.White
            IsDirty_Exit_1_3 = 0
            frm_AIAE.txt_Exit_1_4.Tag = frm_AIAE.txt_Exit_1_4.Text
            frm_AIAE.txt_Exit_1_4.BackColor = Color.White
            IsDirty_Exit_1_4 = 0
        End If

        ' Same steps as row 0, written to key exit.2.
        If IsDirty_Exit_2_0 Or IsDirty_Exit_2_1 Or IsDirty_Exit_2_2 Or IsDirty_Exit_2_3 Or IsDirty_Exit_2_4 Then
            IsDirty_Text = frm_AIAE.txt_Exit_2_0.Text + "," + frm_AIAE.txt_Exit_2_1.Text + "," + frm_AIAE.txt_Exit_2_2.Text +
                "," + frm_AIAE.txt_Exit_2_3.Text + "," + frm_AIAE.txt_Exit_2_4.Text
            If IsDirty_Text = ",,,," Then
                IsDirty_Text = Nothing
            End If
            If ThisGeneralSectionComments.Exit2 IsNot Nothing AndAlso IsDirty_Text IsNot Nothing Then
                If ThisGeneralSectionComments.Exit2.Length > 0 Then
                    ThisLine = StrDup(140 - IsDirty_Text.Length, " ") + ThisGeneralSectionComments.Exit2
                    IsDirty_Text = IsDirty_Text + ThisLine
                End If
            End If
            Ini_Write(ThisAircraftPath + "aircraft.cfg", "exits", "exit.2", IsDirty_Text)
            frm_AIAE.txt_Exit_2_0.Tag = frm_AIAE.txt_Exit_2_0.Text
            frm_AIAE.txt_Exit_2_0.BackColor = Color.White
            IsDirty_Exit_2_0 = 0
            frm_AIAE.txt_Exit_2_1.Tag = frm_AIAE.txt_Exit_2_1.Text
            frm_AIAE.txt_Exit_2_1.BackColor = Color.White
            IsDirty_Exit_2_1 = 0
            frm_AIAE.txt_Exit_2_2.Tag = frm_AIAE.txt_Exit_2_2.Text
            frm_AIAE.txt_Exit_2_2.BackColor = Color.White
            IsDirty_Exit_2_2 = 0
            frm_AIAE.txt_Exit_2_3.Tag = frm_AIAE.txt_Exit_2_3.Text
            frm_AIAE.txt_Exit_2_3.BackColor = Color.White
            IsDirty_Exit_2_3 = 0
            frm_AIAE.txt_Exit_2_4.Tag = frm_AIAE.txt_Exit_2_4.Text
            frm_AIAE.txt_Exit_2_4.BackColor = Color.White
            IsDirty_Exit_2_4 = 0
        End If

        '----- Number_of_exits
        If i > 0 Then
            ' number_of_exits is rewritten whenever any row has text, even if no exit was edited
            ' in this save.
            If File.Exists(ThisAircraftPath + "aircraft.cfg") Then
                Ini_Write(ThisAircraftPath + "aircraft.cfg", "exits", "number_of_exits", i.ToString)
            Else
                MsgBox("Cannot find aircraft.cfg: " + vbCrLf + ThisAircraftPath + "aircraft.cfg", MsgBoxStyle.SystemModal + MsgBoxStyle.Critical)
            End If
        ElseIf IsDirty_General_Section_Name.Contains("Exits") Then
            If File.Exists(ThisAircraftPath + "aircraft.cfg") Then
                ' This branch is reached only when an exit was edited and every exit field on the
                ' form is now empty. Exits that were never loaded (a duplicate or other-case
                ' [exits] section, or a ship) stay in the file.
                Ini_Write(ThisAircraftPath + "aircraft.cfg", "exits", Nothing, Nothing)
            Else
                MsgBox("Cannot find aircraft.cfg: " + vbCrLf + ThisAircraftPath + "aircraft.cfg", MsgBoxStyle.SystemModal + MsgBoxStyle.Critical)
            End If
        End If

        '----- WingSpan
        If IsDirty_WingSpan Then
            ' There is no empty-value check here, unlike the exit rows, so an empty box is written
            ' as an empty string plus any comment.
            IsDirty_Text = frm_AIAE.fsx_new_wingspan.Text
            If ThisGeneralSectionComments.FSX_WingSpan IsNot Nothing Then
                If ThisGeneralSectionComments.FSX_WingSpan.Length > 0 Then
                    ThisLine = StrDup(140 - IsDirty_Text.Length, " ") + ThisGeneralSectionComments.FSX_WingSpan
                    IsDirty_Text = IsDirty_Text + ThisLine
                End If
            End If
            Ini_Write(ThisAircraftPath + "aircraft.cfg", "airplane_geometry", "wing_span", IsDirty_Text)
            ' The current-value box shows the new span and takes it as its Tag, while the
            ' new-value box is emptied and its Tag set to that empty text, so it reads as
            ' unchanged.
            frm_AIAE.fsx_is_wingspan.Text = frm_AIAE.fsx_new_wingspan.Text
            frm_AIAE.fsx_is_wingspan.Tag = frm_AIAE.fsx_new_wingspan.Text
            frm_AIAE.fsx_new_wingspan.Text = Nothing
            frm_AIAE.fsx_new_wingspan.Tag = frm_AIAE.fsx_new_wingspan.Text
            frm_AIAE.fsx_new_wingspan.BackColor = Color.White
            IsDirty_WingSpan = 0
        End If

        '----- ATC_Model
        If IsDirty_General_ATC_Model Then
            ' Same pattern as the wing span, but the box keeps its text and only its Tag, colour
            ' and flag are reset.
            IsDirty_Text = frm_AIAE.txt_general_atc_model.Text
            If ThisGeneralSectionComments.General_atc_model IsNot Nothing Then
                If ThisGeneralSectionComments.General_atc_model.Length > 0 Then
                    ThisLine = StrDup(140 - IsDirty_Text.Length, " ") + ThisGeneralSectionComments.General_atc_model
                    IsDirty_Text = IsDirty_Text + ThisLine
                End If
            End If
            ' Written to the [general] section; the comment padding follows the same 140-character
            ' rule as the exits.
            Ini_Write(ThisAircraftPath + "aircraft.cfg", "general", "atc_model", IsDirty_Text)
            frm_AIAE.txt_general_atc_model.Tag = frm_AIAE.txt_general_atc_model.Text
            frm_AIAE.txt_general_atc_model.BackColor = Color.White
            IsDirty_General_ATC_Model = 0
        End If

        '----- ATC_Type
        If IsDirty_General_ATC_Type Then
            ' Handled exactly like atc_model, writing key atc_type in [general].
            IsDirty_Text = frm_AIAE.txt_general_atc_type.Text
            If ThisGeneralSectionComments.General_atc_type IsNot Nothing Then
                If ThisGeneralSectionComments.General_atc_type.Length > 0 Then
                    ThisLine = StrDup(140 - IsDirty_Text.Length, " ") + ThisGeneralSectionComments.General_atc_type
                    IsDirty_Text = IsDirty_Text + ThisLine
                End If
            End If
            Ini_Write(ThisAircraftPath + "aircraft.cfg", "general", "atc_type", IsDirty_Text)
            frm_AIAE.txt_general_atc_type.Tag = frm_AIAE.txt_general_atc_type.Text
            frm_AIAE.txt_general_atc_type.BackColor = Color.White
            IsDirty_General_ATC_Type = 0
        End If

        ' Reached on every call, so the indicator shows unchanged even when no flag was set.
        frm_AIAE.txt_Dirty.Text = "<data unchanged>"
        frm_AIAE.txt_Dirty.BackColor = Color.LightGreen

        IsGeneralDirty = False
    End Sub

End Module
