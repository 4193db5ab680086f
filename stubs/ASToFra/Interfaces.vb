' Stand-in for ASToFra.Interfaces (event bus between the editor form and the 3D viewer): routes ObjectChanged
' events from each registered transmitter to every other registered receiver, and log messages to log receivers.

Namespace ASToFra.Interfaces

    Public Enum ObjectChangeLevel
        Model
        ModelChangeKeepView
        ModelClear
        Texture
    End Enum

    Public Enum EventLogLevel
        Information
        Warning
        [Error]
    End Enum

    Public Delegate Sub ObjectChanged(level As ObjectChangeLevel, obj As Object, sender As Object, changeDescription As String)

    Public Interface IReceiveObjectChanged
        Sub OnObjectChanged(level As ObjectChangeLevel, obj As Object, sender As Object, changeDescription As String)
    End Interface

    Public Interface ITransmitObjectChanged
        Event ObjectChanged As ObjectChanged
    End Interface

    Public Interface IReceiveEventLogMessage
        Sub OnEventLogMessage(message As String, sender As String, time As Date, level As EventLogLevel, action As String)
    End Interface

    Public Class EventDistributor

        Public Shared ReadOnly Instance As New EventDistributor()

        Private ReadOnly _components As New List(Of Object)
        ' The handler attached to each registered transmitter, kept so it can be removed again.
        Private ReadOnly _handlers As New Dictionary(Of Object, ObjectChanged)

        Public Sub RegisterComponent(component As Object)
            If _components.Contains(component) Then Exit Sub
            _components.Add(component)
            Dim transmitter = TryCast(component, ITransmitObjectChanged)
            If transmitter IsNot Nothing Then
                Dim handler As ObjectChanged = Sub(level, obj, sender, changeDescription) Distribute(component, level, obj, sender, changeDescription)
                _handlers(component) = handler
                AddHandler transmitter.ObjectChanged, handler
            End If
        End Sub

        Public Sub UnRegisterComponent(component As Object)
            _components.Remove(component)
            If _handlers.ContainsKey(component) Then
                RemoveHandler DirectCast(component, ITransmitObjectChanged).ObjectChanged, _handlers(component)
                _handlers.Remove(component)
            End If
        End Sub

        Public Sub LogMessage(message As String, sender As String, level As EventLogLevel, action As String)
            For Each receiver In _components.OfType(Of IReceiveEventLogMessage)().ToArray()
                receiver.OnEventLogMessage(message, sender, Date.Now, level, action)
            Next
        End Sub

        Private Sub Distribute(transmitter As Object, level As ObjectChangeLevel, obj As Object, sender As Object, changeDescription As String)
            For Each receiver In _components.OfType(Of IReceiveObjectChanged)().ToArray()
                If receiver IsNot transmitter Then receiver.OnObjectChanged(level, obj, sender, changeDescription)
            Next
        End Sub

    End Class

End Namespace
