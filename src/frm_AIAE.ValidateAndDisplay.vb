' Logs edits to the selected entry's details, shows the chosen model and livery in the 3D
' renderer, and limits what can be typed into the txt_Exit_* boxes. The details handler works only
' on the current DataGridView1 row, where each cell's Tag holds the earlier value and Value the
' current one, and writes a change line to the log viewer. DisplayModel reads the current model,
' texture and aircraft paths from aiae_helper. It then keeps or reloads _currentObject through
' _objectReader and raises one of the object-changed notifications so the renderer refreshes,
' before updating the status strip. The keypress filter stands alone and touches only the key
' event.
Imports System.ComponentModel
Imports System.IO
Imports System.Windows
Imports System.Windows.Forms.Label
Imports System.Xml
Imports Application_Events
Imports ASToFra.FSUtils
Imports ASToFra.Object.DataModel
Imports ASToFra.Object.Reader
Imports ASToFra.Object.Renderer
Imports ASToFra.Texture.Object
Imports AutoUpdaterDotNET
Imports CrashReporterDotNET
Imports ExpTreeLib
Imports Newtonsoft.Json
Imports Application = System.Windows.Forms.Application
Imports Button = System.Windows.Forms.Button
Imports Clipboard = System.Windows.Forms.Clipboard
Imports ComboBox = System.Windows.Forms.ComboBox
Imports DataFormats = System.Windows.Forms.DataFormats
Imports Form = System.Windows.Forms.Form
Imports Formatting = System.Xml.Formatting
Imports IWin32Window = System.Windows.Forms.IWin32Window
Imports KeyEventArgs = System.Windows.Forms.KeyEventArgs
Imports Keys = System.Windows.Forms.Keys
Imports MessageBox = System.Windows.Forms.MessageBox
Imports MessageBoxButtons = System.Windows.Forms.MessageBoxButtons
Imports Orientation = System.Windows.Controls.Orientation
Imports PasswordPropertyTextAttribute = System.ComponentModel.PasswordPropertyTextAttribute
Imports Path = System.IO.Path
Imports RadioButton = System.Windows.Forms.RadioButton
Imports SystemException = System.Exception
Imports TextBox = System.Windows.Forms.TextBox

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form
    Implements ASToFra.Interfaces.IReceiveObjectChanged, ASToFra.Interfaces.ITransmitObjectChanged, ASToFra.Interfaces.IReceiveEventLogMessage

#Region "Events"

    ''' <summary>
    ''' Each of the thirteen handled text boxes has its own Case below, keyed by control name, and
    ''' each Case is tied to one fixed grid column. The handler only compares and logs. It never
    ''' copies the text box into the cell, so the cell's Value must already hold the edited text
    ''' when Validated fires.
    ''' </summary>
    Private Sub Details_Validate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_ui_variation.Validated, txt_ui_type.Validated, txt_ui_typerole.Validated, txt_ui_createdby.Validated, txt_ui_manufacturer.Validated, txt_prop_anim_ratio.Validated, txt_title.Validated, txt_description.Validated, txt_atc_parking_codes.Validated, txt_atc_model.Validated, txt_atc_id.Validated, txt_atc_airline.Validated, txt_atc_flight_number.Validated
        ' Validated also fires while the form is filling its controls. Skipping that phase keeps
        ' programmatic loads from being logged as user edits.
        If Not aiae_helper.FormIsLoading Then
            Dim txtbox As TextBox = CType(sender, TextBox)
            ' With no current row there is no Tag/Value pair to compare, so nothing is logged.
            If IsNothing(DataGridView1.CurrentRow) Then
                Exit Sub
            End If
            ' Column map used below: 2 title, 6 prop anim ratio, 8 parking codes, 9 model, 10 id,
            ' 11 airline, 12 flight number, 14 created by, 15 typerole, 16 manufacturer, 17 type,
            ' 18 variation, 19 description. Column 1 supplies the section number for every
            ' message.
            Select Case txtbox.Name
                Case "txt_title"
                    ' Example: Tag "Boeing", Value "Boeing 737" and column 1 holding "3" append
                    ' "Section [fltsim.3] --> Title changed from «Boeing» To «Boeing 737»". When
                    ' Tag and Value match, nothing is written.
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "Title changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(2).Value & "»" & vbNewLine)
                    End If
                Case "txt_prop_anim_ratio"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "Prop_Anim_Ratio changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(6).Value & "»" & vbNewLine)
                    End If
                Case "txt_atc_parking_codes"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "ATC_Parking_Codes changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(8).Value & "»" & vbNewLine)
                    End If
                Case "txt_atc_model"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(9).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(9).Value Then
                        ' Unlike the other branches, the old value here is concatenated from Tag
                        ' directly rather than through ToString. The text produced is the same
                        ' when Tag holds a string.
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "ATC_Model changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(9).Tag & "»" & " To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(9).Value & "»" & vbNewLine)
                    End If
                Case "txt_atc_id"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(10).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(10).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "ATC_ID changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(10).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(10).Value & "»" & vbNewLine)
                    End If
                Case "txt_atc_airline"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(11).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(11).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "ATC_Airline changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(11).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(11).Value & "»" & vbNewLine)
                    End If
                Case "txt_atc_flight_number"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(12).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(12).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "ATC_Flight_Number changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(12).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(12).Value & "»" & vbNewLine)
                    End If
                Case "txt_ui_createdby"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(14).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(14).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "UI_Created_by changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(14).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(14).Value & "»" & vbNewLine)
                    End If
                Case "txt_ui_typerole"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(15).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(15).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "UI_Typerole changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(15).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(15).Value & "»" & vbNewLine)
                    End If
                Case "txt_ui_manufacturer"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(16).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(16).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "UI_Manufacturer changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(16).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(16).Value & "»" & vbNewLine)
                    End If
                Case "txt_ui_type"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(17).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(17).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "UI_Type changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(17).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(17).Value & "»" & vbNewLine)
                    End If
                Case "txt_ui_variation"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(18).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(18).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "UI_Variation changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(18).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(18).Value & "»" & vbNewLine)
                    End If
                Case "txt_description"
                    If DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(19).Tag.ToString <> DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(19).Value Then
                        frm_LogViewer.txt_error_log.AppendText("Section [" & "fltsim." & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(1).Value & "]" & " --> " & "Description changed from «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(19).Tag.ToString & "» To «" & DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells(19).Value & "»" & vbNewLine)
                    End If
            End Select
        End If
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Returns True only when a model object exists after the call. A model is reloaded from disk
    ''' when its file path changes, on the first load, or when the livery is unchanged. When only
    ''' the livery differs, the loaded model is kept and just the texture is swapped, which avoids a
    ''' full read.
    ''' </summary>
    Private Function DisplayModel() As Boolean
        ' Four cases skip rendering: no object yet, an aircraft flagged as MSFS, or an empty model
        ' or texture path. The Or operators evaluate every condition, but each one only reads a
        ' field.
        If IsNothing(_currentObject) Or
           aiae_helper.IsMSFSAircraft = True Or
           aiae_helper.ThisCurrentMDLPath = "" Or
           aiae_helper.ThisCurrentTexturePath = "" Then
            Return False
        End If

        ' The wait cursor stays until the status strip has been updated at the end of the method.
        Cursor = Cursors.WaitCursor
        If Renderer3DControl1.Visible = False Then
            Renderer3DControl1.Visible = True
        End If

        ' The path comparison ignores case, so "A.MDL" and "a.mdl" count as the same file.
        ' FirstLoadedModel forces one reload even when the paths already match, and is cleared at
        ' once so later calls compare paths normally.
        If _currentObject.FilePath.ToLower <> aiae_helper.ThisCurrentMDLPath.ToLower Or aiae_helper.FirstLoadedModel Then
            aiae_helper.FirstLoadedModel = False
            ' Wenn der Aircraft Pfad neu ist, neuladen
            scen = _objectReader.Read(aiae_helper.ThisCurrentMDLPath, Nothing)

            ' The reader returns a scene, and only its active object model is kept. It can be
            ' Nothing, which is why the livery and LOD steps below are guarded.
            _currentObject = scen.ActiveObjectModel
            If Not IsNothing(_currentObject) Then
                ' The livery name is the texture folder name, lowercased and with "texture."
                ' removed. For example, "Texture.Delta" becomes "texture.delta" and then "delta".
                _currentObject.SetLivery(aiae_helper.ThisCurrentTexturePath.ToLower.Replace("texture.", "").ToLower)
            End If

            ' A new aircraft folder raises a notification that resets the view. A different model
            ' in the same folder keeps the current camera. LastAircraftPath is updated only here,
            ' so the next call can tell the two cases apart.
            If aiae_helper.ThisAircraftPath <> aiae_helper.LastAircraftPath Then
                RaiseObjectChangedModel()
                aiae_helper.LastAircraftPath = aiae_helper.ThisAircraftPath
            Else
                RaiseObjectChangedModelKeepView()
            End If

            If Not IsNothing(_currentObject) Then
                ' A freshly read model is switched to its highest level of detail. The same-file
                ' branch below leaves ActiveLOD as it is.
                _currentObject.ActiveLOD = _currentObject.GetHighestLOD
            End If
        Else

            ' ActiveLivery is compared with the raw texture path, while SetLivery receives the
            ' stripped, lowercased name.
            If _currentObject.ActiveLivery <> aiae_helper.ThisCurrentTexturePath Then

                _currentObject.SetLivery(aiae_helper.ThisCurrentTexturePath.ToLower.Replace("texture.", "").ToLower)
                ' Only the texture notification is raised, so the renderer can keep the loaded
                ' geometry.
                RaiseObjectChangedTexture()
            Else
                ' The livery is unchanged but the same file was asked for again, so the model is
                ' re-read from disk and its livery reapplied. The view is kept.
                scen = _objectReader.Read(aiae_helper.ThisCurrentMDLPath, Nothing)
                _currentObject = scen.ActiveObjectModel
                If Not IsNothing(_currentObject) Then
                    _currentObject.SetLivery(aiae_helper.ThisCurrentTexturePath.ToLower.Replace("texture.", "").ToLower)
                End If
                RaiseObjectChangedModelKeepView()
            End If
        End If

        ToolStripStatusMCX_CurrentModel.Text = Path.GetFileName(aiae_helper.ThisCurrentMDLPath)
        ' ThisAircraftPath is joined to "texture" with no separator added, so it must already end
        ' with one for Dir to find the folder. Dir returns a non-empty name when that folder
        ' exists.
        If aiae_helper.ThisCurrentTexturePath = Nothing And Dir(aiae_helper.ThisAircraftPath & "texture", Microsoft.VisualBasic.FileAttribute.Directory) <> Nothing Then
            ToolStripStatusMCX_CurrentTexture.Text = "  texture"
        Else
            ToolStripStatusMCX_CurrentTexture.Text = "  " & aiae_helper.ThisCurrentTexturePath
        End If
        If Not IsNothing(_currentObject) Then
            ' The LOD and texture counts are shown only when a model loaded. Otherwise the status
            ' fields keep their previous text.
            ToolStripStatusMCX_LodCounter.Text = Trim(CStr(_currentObject.GetNumberOfLODs)) & " LODs"
            ToolStripStatusMCX_TextureCounter.Text = Trim(CStr(_currentObject.TextureList.Count)) & " Textures"
        End If
        Cursor = Cursors.Default
        ' A failed read leaves _currentObject as Nothing, and the method then returns False even
        ' though the renderer was made visible.
        Return Not IsNothing(_currentObject)
    End Function

#End Region

#Region "ValidatedCall"

    ''' <summary>
    ''' Covers all fifteen txt_Exit_* boxes, rows 0 to 2 and columns 0 to 4. Setting e.Handled
    ''' discards the key before it reaches the text box.
    ''' </summary>
    Private Sub Exit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_Exit_0_0.KeyPress, txt_Exit_0_1.KeyPress, txt_Exit_0_2.KeyPress, txt_Exit_0_3.KeyPress, txt_Exit_0_4.KeyPress,
            txt_Exit_1_0.KeyPress, txt_Exit_1_1.KeyPress, txt_Exit_1_2.KeyPress, txt_Exit_1_3.KeyPress, txt_Exit_1_4.KeyPress,
            txt_Exit_2_0.KeyPress, txt_Exit_2_1.KeyPress, txt_Exit_2_2.KeyPress, txt_Exit_2_4.KeyPress, txt_Exit_2_3.KeyPress
        ' Digits, ".", "-" and control keys such as Backspace pass, so "-0.5" can be typed while
        ' "a" is swallowed. Char.IsNumber also admits Unicode numeric characters beyond 0 to 9.
        ' The position and count of "." and "-" are not checked, so "1.2.3" or "5-" can still be
        ' entered.
        If Not Char.IsNumber(e.KeyChar) And CStr(e.KeyChar) <> "." And CStr(e.KeyChar) <> "-" And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

#End Region

End Class
