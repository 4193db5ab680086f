' Stand-in for the CheckedComboBox control (combo box whose drop-down is a list of check boxes).
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' A combo box that drops down a list of check boxes and shows the checked items joined with ",".
''' A check changed by the user raises SelectedValueChanged; SetCheckRange and ClearAllChecks do not.
''' </summary>
Public Class CheckedComboBox
    Inherits ComboBox

    Private ReadOnly CheckList As New CheckedListBox With {.CheckOnClick = True, .BorderStyle = BorderStyle.None}
    Private ReadOnly Host As New ToolStripControlHost(CheckList) With {.AutoSize = False, .Margin = Padding.Empty, .Padding = Padding.Empty}
    Private ReadOnly Popup As New ToolStripDropDown With {.Padding = Padding.Empty}
    Private SettingChecks As Boolean

    Public Sub New()
        DrawMode = DrawMode.OwnerDrawFixed
        DropDownStyle = ComboBoxStyle.DropDownList
        Popup.Items.Add(Host)
        AddHandler CheckList.ItemCheck, AddressOf CheckList_ItemCheck
        Dim filter As New OutsideClickFilter(Me)
        AddHandler Popup.Opened, Sub(sender, e) Application.AddMessageFilter(filter)
        AddHandler Popup.Closed, Sub(sender, e)
                                     Application.RemoveMessageFilter(filter)
                                     Invalidate()
                                 End Sub
    End Sub

    ''' <summary>
    ''' The items that can be checked.
    ''' </summary>
    Public ReadOnly Property CheckedComboboxItems As CheckedListBox.ObjectCollection
        Get
            Return CheckList.Items
        End Get
    End Property

    ''' <summary>
    ''' The checked items, in list order.
    ''' </summary>
    Public ReadOnly Property CheckedItems As CheckedListBox.CheckedItemCollection
        Get
            Return CheckList.CheckedItems
        End Get
    End Property

    Public Sub SetCheckRange(indices As Integer(), checked As Boolean)
        SettingChecks = True
        For Each i As Integer In indices
            CheckList.SetItemChecked(i, checked)
        Next
        SettingChecks = False
        Invalidate()
    End Sub

    Public Sub ClearAllChecks()
        SettingChecks = True
        For i As Integer = 0 To CheckList.Items.Count - 1
            CheckList.SetItemChecked(i, False)
        Next
        SettingChecks = False
        Invalidate()
    End Sub

    ' The combo box's own list is closed again and the check list shown in its place.
    Protected Overrides Sub OnDropDown(e As EventArgs)
        MyBase.OnDropDown(e)
        BeginInvoke(New MethodInvoker(AddressOf ShowCheckList))
    End Sub

    Private Sub ShowCheckList()
        DroppedDown = False
        Host.Font = Font
        Host.Size = New Size(Width, CheckList.ItemHeight * Math.Max(CheckList.Items.Count, 1) + 4)
        Popup.Show(Me, 0, Height)
        CheckList.Focus()
    End Sub

    ' ItemCheck comes before CheckedItems changes, so the change is reported once it has.
    Private Sub CheckList_ItemCheck(sender As Object, e As ItemCheckEventArgs)
        If SettingChecks Then Return
        BeginInvoke(New MethodInvoker(AddressOf ReportCheck))
    End Sub

    Private Sub ReportCheck()
        Invalidate()
        OnSelectedValueChanged(EventArgs.Empty)
    End Sub

    ' The edit part shows the checked items; the combo box's own list (if shown) its items.
    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        e.DrawBackground()
        Dim text As String
        If e.Index < 0 OrElse (e.State And DrawItemState.ComboBoxEdit) <> 0 Then
            Dim names As New List(Of String)
            For Each item As Object In CheckList.CheckedItems
                names.Add(CheckList.GetItemText(item))
            Next
            text = String.Join(",", names)
        Else
            text = GetItemText(Items(e.Index))
        End If
        TextRenderer.DrawText(e.Graphics, text, e.Font, e.Bounds, e.ForeColor,
                              TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        MyBase.OnDrawItem(e)
    End Sub

    ' Mono's drop-down stays open on a click outside it; this closes it then. A click on the box
    ' itself only closes it.
    Private Class OutsideClickFilter
        Implements IMessageFilter

        Private ReadOnly Box As CheckedComboBox

        Public Sub New(box As CheckedComboBox)
            Me.Box = box
        End Sub

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Select Case m.Msg
                Case &H201, &H204, &H207, &HA1, &HA4, &HA7 ' left, right, middle button down (client, non-client)
                    Dim target As Control = Control.FromChildHandle(m.HWnd)
                    If target Is Box Then
                        Box.Popup.Close()
                        Return True
                    ElseIf target Is Nothing OrElse Not (target Is Box.Popup OrElse Box.Popup.Contains(target)) Then
                        Box.Popup.Close()
                    End If
            End Select
            Return False
        End Function
    End Class
End Class
