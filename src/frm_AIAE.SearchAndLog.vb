' Looks up the combo box entry whose bound row matches a given text and copies that row's details
' into two text boxes. It also appends each incoming event log message to a log file. Both
' routines are called from outside and share no state except the paths held by aiae_Helper.
Imports System.IO
Imports ASToFra.Interfaces

Partial Public Class frm_AIAE
    Inherits System.Windows.Forms.Form

    Implements IReceiveObjectChanged
    Implements ITransmitObjectChanged
    Implements IReceiveEventLogMessage

    ''' <summary>
    ''' Items are read late-bound through their row's ItemArray. Column 0 is the name to match,
    ''' column 3 is a path to check, and columns 1 and 2 feed the text boxes.
    ''' </summary>
    Public Function FindByTextCaseInsensitiveMulti(ByVal ctl As ComboBox, ByVal [text] As String) As Integer
        ' Returns the index of a string contained in a ComboBox or -1 if not found.
        ' Match the string exactly without regards to case.
        Dim FindIndex As Integer = -1
        ' A missing combo box yields -1 and leaves both text boxes untouched.
        If ctl Is Nothing Then
            Return -1
        Else
            ' Loop through the ComboBox items.
            Dim I As Integer
            For I = 0 To ctl.Items.Count - 1
                ' If there's a match then return this index value.
                If String.Compare(ctl.Items(I).[row].itemarray(0).ToString().ToLower(), [text].ToLower(), True) = 0 Then
                    ' With aircraft path P and text "x", column 3 must contain "Px" or "Pmodel.x",
                    ' compared in lower case.
                    If ctl.Items(I).[row].itemarray(3).ToString().ToLower().Contains(aiae_Helper.ThisAircraftPath.ToLower() & [text].ToLower()) Or ctl.Items(I).[row].itemarray(3).ToString.ToLower.Contains((aiae_Helper.ThisAircraftPath.ToLower & "model." & [text].ToLower)) Then
                        txt_AC_MdlVer.Text = ctl.Items(I).[row].itemarray(0).ToString() & " = " & ctl.Items(I).[row].itemarray(1).ToString()
                        txt_ac_model_status.Text = ctl.Items(I).[row].itemarray(2).ToString()
                        ' Only the first qualifying item is used; later duplicates are never
                        ' reached.
                        FindByTextCaseInsensitiveMulti = I
                        Exit Function
                    End If
                End If
            Next I
            ' No match so return a -1.
            FindByTextCaseInsensitiveMulti = -1
        End If
    End Function

#Region "Log"

    Public Sub OnEventLogMessage(ByVal message As [String], ByVal sender As [String], ByVal time As DateTime, ByVal level As EventLogLevel, ByVal action As [String]) Implements IReceiveEventLogMessage.OnEventLogMessage
        Dim FileNamestr As String = String.Format(aiae_Helper.MCXLogPath)
        Try

            ' Append mode creates the file when absent, and the file is opened and closed once per
            ' message.
            Using sw As New StreamWriter(FileNamestr, True)
                If File.Exists(FileNamestr) Then
                    sw.WriteLine(message)
                Else
                    sw.WriteLine(message)
                End If

            End Using

        Catch
        End Try
    End Sub

#End Region

End Class
