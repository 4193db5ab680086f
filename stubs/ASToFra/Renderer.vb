' Stand-in for ASToFra.Object.Renderer (3D viewer control): draws no 3D. It paints a plain picture of the model it
' was sent over the event bus (model name, livery, view mode) on the background colour from Renderer3DSettingsWrapper.

Imports ASToFra.Interfaces
Imports ASToFra.Object.DataModel
Imports ASToFra.Texture.Object

Namespace ASToFra.Object.Renderer

    Public Enum ViewMode
        Solid
        Dynamic
        Front
        Back
        Top
        Bottom
        Left
        Right
    End Enum

    Public Class RendererState
    End Class

    Public Class Renderer3DSettingsWrapper

        Private Shared _backgroundColor As Color
        Private Shared _showGrid As Boolean
        Private Shared _viewMode As ViewMode

        Public Property BackgroundColor As Color
            Get
                Return _backgroundColor
            End Get
            Set(value As Color)
                _backgroundColor = value
            End Set
        End Property

        Public Property ShowGrid As Boolean
            Get
                Return _showGrid
            End Get
            Set(value As Boolean)
                _showGrid = value
            End Set
        End Property

        Public Property ViewMode As ViewMode
            Get
                Return _viewMode
            End Get
            Set(value As ViewMode)
                _viewMode = value
            End Set
        End Property

    End Class

    Public Class Renderer3DControl
        Inherits UserControl
        Implements IReceiveObjectChanged

        Private ReadOnly _toolbar As New ToolStrip With {.Dock = DockStyle.Top}
        Private ReadOnly _toolbarLabel As New ToolStripLabel()
        Private ReadOnly _statusBar As New StatusStrip With {.Dock = DockStyle.Bottom}
        Private ReadOnly _statusLabel As New ToolStripStatusLabel()
        Private _showToolbar As Boolean = True
        Private _showStatusBar As Boolean = True
        Private _model As ObjectModel

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            _toolbar.Items.Add(_toolbarLabel)
            _statusBar.Items.Add(_statusLabel)
            Controls.Add(_toolbar)
            Controls.Add(_statusBar)
            UpdateBars()
        End Sub

        Public Sub InitializeHandlers(textureCache As ITextureCache, x As Object, state As RendererState)
            EventDistributor.Instance.RegisterComponent(Me)
        End Sub

        ' The view mode is one of the renderer's settings: it is kept in the shared settings store.
        Public Sub SetViewMode(mode As ViewMode)
            Dim settings As New Renderer3DSettingsWrapper()
            settings.ViewMode = mode
            UpdateBars()
            Invalidate()
        End Sub

        Public Property ShowToolbar As Boolean
            Get
                Return _showToolbar
            End Get
            Set(value As Boolean)
                _showToolbar = value
                _toolbar.Visible = value
            End Set
        End Property

        Public Property ShowStatusBar As Boolean
            Get
                Return _showStatusBar
            End Get
            Set(value As Boolean)
                _showStatusBar = value
                _statusBar.Visible = value
            End Set
        End Property

        ' The text painted on the control; empty when no model is shown.
        Public ReadOnly Property DisplayText As String
            Get
                If _model Is Nothing Then Return ""
                Return "Model: " & _model.Name & Environment.NewLine &
                       "Livery: " & If(String.IsNullOrEmpty(_model.ActiveLivery), "texture", _model.ActiveLivery) & Environment.NewLine &
                       "View: " & New Renderer3DSettingsWrapper().ViewMode.ToString()
            End Get
        End Property

        ' Every level but ModelClear shows the object it brings, in the view mode of the settings.
        Public Sub OnObjectChanged(level As ObjectChangeLevel, obj As Object, sender As Object, changeDescription As String) Implements IReceiveObjectChanged.OnObjectChanged
            _model = If(level = ObjectChangeLevel.ModelClear, Nothing, TryCast(obj, ObjectModel))
            UpdateBars()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim background = New Renderer3DSettingsWrapper().BackgroundColor
            e.Graphics.Clear(background)
            Dim textColor = If(background.GetBrightness() < 0.5, Color.White, Color.Black)
            TextRenderer.DrawText(e.Graphics, DisplayText, Font, ClientRectangle, textColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then EventDistributor.Instance.UnRegisterComponent(Me)
            MyBase.Dispose(disposing)
        End Sub

        Private Sub UpdateBars()
            _toolbarLabel.Text = "View: " & New Renderer3DSettingsWrapper().ViewMode.ToString()
            _statusLabel.Text = If(_model Is Nothing, "No model", _model.FilePath)
        End Sub

    End Class

End Namespace
