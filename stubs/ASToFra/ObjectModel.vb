' Stand-in for ASToFra.Object.DataModel / .Processor / .Reader (model reader): it reads NO geometry. A model is
' its file path, its livery and the .bmp/.dds files of that livery's texture folder; it has one LOD (100) whose
' draw calls, triangles and vertices are all 0, because no geometry is read.

Imports ASToFra.Interfaces
Imports ASToFra.Object.DataModel
Imports ASToFra.Texture.Object

Namespace ASToFra.Object.DataModel

    Public Class ObjectModel

        Private _livery As String = ""

        Friend Sub New(filePath As String)
            Me.FilePath = filePath
        End Sub

        Public Property FilePath As String

        Public Property ActiveLOD As Integer = 100

        ' The model file's name without its extension (the program appends ".mdl").
        Public ReadOnly Property Name As String
            Get
                Return Path.GetFileNameWithoutExtension(LocalPath())
            End Get
        End Property

        Public ReadOnly Property ActiveLivery As String
            Get
                Return _livery
            End Get
        End Property

        ' livery "" or "texture" = the folder "texture", else "texture.<livery>", which sits in the aircraft folder (the
        ' parent of the model's folder); its .bmp/.dds files become the TextureList.
        Public Sub SetLivery(livery As String)
            _livery = livery
            TextureList.Clear()
            Dim aircraftFolder = Path.GetDirectoryName(Path.GetDirectoryName(LocalPath()))
            Dim folderName = If(String.IsNullOrEmpty(livery) OrElse livery.ToLower() = "texture", "texture", "texture." & livery)
            ' Matched without regard to case, as on Windows ("klm" finds "texture.KLM").
            Dim folder = Directory.GetDirectories(aircraftFolder).FirstOrDefault(Function(d) String.Equals(Path.GetFileName(d), folderName, StringComparison.OrdinalIgnoreCase))
            If folder Is Nothing Then Exit Sub
            TextureList.AddRange(Directory.GetFiles(folder).
                Where(Function(f) {".bmp", ".dds"}.Contains(Path.GetExtension(f).ToLower())).
                Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        End Sub

        ' File names of the .bmp/.dds files of the active livery, found by SetLivery.
        Public ReadOnly Property TextureList As New List(Of String)

        Public Function GetNumberOfLODs() As Integer
            Return 1
        End Function

        Public Function GetHighestLOD() As Integer
            Return 100
        End Function

        Public Function GetStatistics(flag As Boolean) As ObjectStatistics
            Dim stat As New ObjectStatistics()
            stat.LOD.Add(New LodStatistics With {.Value = GetHighestLOD()})
            Return stat
        End Function

        ' The program builds paths with "\"; on other systems that is turned into the system's separator.
        Private Function LocalPath() As String
            Return FilePath.Replace("\"c, Path.DirectorySeparatorChar)
        End Function

    End Class

    Public Class LodStatistics
        Public Property Value As Integer
        Public Property DrawCalls As Integer
        Public Property Triangles As Integer
        Public Property Vertices As Integer
    End Class

    Public Class ObjectStatistics
        Public ReadOnly LOD As New List(Of LodStatistics)
    End Class

    Public Class Scenery

        Friend Sub New(model As ObjectModel)
            ActiveObjectModel = model
        End Sub

        Public ReadOnly Property ActiveObjectModel As ObjectModel

    End Class

End Namespace

Namespace ASToFra.Object.Processor

    Public Interface IObjectProcessorFactory
    End Interface

    Public Class ObjectProcessorFactory
        Implements IObjectProcessorFactory

        Public Sub New(textureCache As ITextureCache, x As Object)
        End Sub
    End Class

End Namespace

Namespace ASToFra.Object.Reader

    Public Enum ConditionOption
        Ignore
        Apply
    End Enum

    Public Class ObjectReaderSettingsWrapper

        Private Shared _useCondition As ConditionOption

        Public Property UseCondition As ConditionOption
            Get
                Return _useCondition
            End Get
            Set(value As ConditionOption)
                _useCondition = value
            End Set
        End Property

    End Class

    Public Class ObjectReaderFactory
        Public Sub New(factory As ASToFra.Object.Processor.IObjectProcessorFactory, textureCache As ITextureCache)
        End Sub
    End Class

    Public MustInherit Class ObjectReader

        ' A path that names no file (also Nothing) gives an empty model: FilePath "", no livery, no textures.
        Public Function Read(path As String, x As Object) As Scenery
            If Not File.Exists(path) Then
                EventDistributor.Instance.LogMessage("Model file not found: " & path, "ObjectReader", EventLogLevel.Error, "Read")
                Return New Scenery(New ObjectModel(""))
            End If
            EventDistributor.Instance.LogMessage("Read model " & path & " (no geometry read)", "ObjectReader", EventLogLevel.Information, "Read")
            Return New Scenery(New ObjectModel(path))
        End Function

    End Class

    Public Class AllObjectReader
        Inherits ObjectReader

        Public Sub New(factory As ObjectReaderFactory, x As Object)
        End Sub
    End Class

End Namespace
