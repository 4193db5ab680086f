Imports ASToFra.Object.Renderer
Imports System.IO

Imports Newtonsoft.Json

''' <summary>
''' Builds, caches and reloads per-version lists of add-on folders. AutoDiscover reads the Prepar3D
''' add-on configuration for versions 3 to 6, Save writes the result as JSON next to the
''' application, and Read loads it back; Init chooses between these.
''' </summary>
Public Class cls_SaveSimObjects

    ''' <summary>
    ''' Cache file in Application.StartupPath; Init, Save and Read all build the same path from it.
    ''' </summary>
    Public Const JSONFileName As String = "AIAE-SimObjects.json"

    Private Property SimObjectsLocal As MainStructure

    Public Property SimObjects As MainStructure
        Get
            Return SimObjectsLocal
        End Get
        Private Set(value As MainStructure)
            SimObjectsLocal = value
        End Set
    End Property

    ''' <summary>
    ''' Reads add-ons.cfg of the given Prepar3D version from roaming AppData and walks
    ''' DiscoveryPath.0, DiscoveryPath.1 and so on, stopping at the first missing number. It
    ''' collects filtered components from every add-on.xml below each existing path; a missing
    ''' config file gives an empty list.
    ''' </summary>
    Private Function ReadFiles(ThisVersion As String) As List(Of AddOnComponent)

        Dim AppDataRoaming As String
        Dim Prepar3DConfigFile As String
        Dim IniContent As New IniFile()
        Dim i As Integer = 0
        Dim doContinue As Boolean
        Dim TotalList As New List(Of AddOnComponent)

        AppDataRoaming = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Prepar3DConfigFile = AppDataRoaming & "\Lockheed Martin\Prepar3D v" & ThisVersion & "\add-ons.cfg"

        If System.IO.File.Exists(Prepar3DConfigFile) Then

            Dim addOnReader As XmlFilteredReader

            Dim irow As IniFile.IniSection

            IniContent.Load(Prepar3DConfigFile, False)
            doContinue = True

            While doContinue
                irow = IniContent.GetSection("DiscoveryPath." & i)
                If Not irow Is Nothing Then
                    Dim DiscoveryPath As String = IniContent.GetKeyValue(irow.Name, "path")

                    Dim foundFiles As String() = If(System.IO.Directory.Exists(DiscoveryPath), System.IO.Directory.GetFiles(DiscoveryPath, "add-on.xml",
                    System.IO.SearchOption.AllDirectories), New String() {})

                    For Each FileXML In foundFiles
                        addOnReader = New XmlFilteredReader
                        Dim result As List(Of AddOnComponent) = addOnReader.ReadFile(FileXML)

                        If Not IsNothing(result) Then
                            If result.Count > 0 Then
                                TotalList.AddRange(result.Distinct())
                            End If
                        End If

                    Next
                Else
                    doContinue = False
                End If
                i += 1
            End While

        End If

        ' Components with the same resolved Path, even from different files, collapse to the first
        ' one found.
        Dim ListDistinct As List(Of AddOnComponent) = (From x In (
                TotalList.GroupBy(Function(x) x.Path)
            ) Select x.First
            ).ToList

        ' When nothing was found the result is an empty list, never Nothing.
        If TotalList.Any Then
            Return ListDistinct
        Else
            Return TotalList.ToList
        End If

    End Function

    Private Function AutoDiscover()

        Dim SimObjects3 As List(Of SimObjectStruct)
        Dim SimObjects4 As List(Of SimObjectStruct)
        Dim SimObjects5 As List(Of SimObjectStruct)
        Dim SimObjects6 As List(Of SimObjectStruct)

        ' The integer version is converted to the String parameter, so 3 selects the Prepar3D v3
        ' folder; only Category and Path are carried over.
        SimObjects3 = (From [record] As AddOnComponent In ReadFiles(3) Select New SimObjectStruct([record].Category,
                       [record].Path)).ToList

        SimObjects4 = (From [record] As AddOnComponent In ReadFiles(4) Select New SimObjectStruct([record].Category,
                       [record].Path)).ToList

        SimObjects5 = (From [record] As AddOnComponent In ReadFiles(5) Select New SimObjectStruct([record].Category,
                       [record].Path)).ToList

        SimObjects6 = (From [record] As AddOnComponent In ReadFiles(6) Select New SimObjectStruct([record].Category,
                       [record].Path)).ToList

        ' Assigns through the property's private setter; the function returns no value.
        SimObjects = New MainStructure With {
            .SimObjects3 = SimObjects3,
            .SimObjects4 = SimObjects4,
            .SimObjects5 = SimObjects5,
            .SimObjects6 = SimObjects6
        }

    End Function

    Private Function Save() As Boolean

        Dim JSONContent As String = JsonConvert.SerializeObject(SimObjects, Formatting.Indented)
        Dim FileName As String = Application.StartupPath & "\" & JSONFileName

        ' The old file must go because FileMode.CreateNew throws when the file already exists.
        If System.IO.File.Exists(FileName) Then
            System.IO.File.Delete(FileName)
        End If

        Using Stream As FileStream = New FileStream(FileName, FileMode.CreateNew)
            Dim bytesContent = System.Text.Encoding.UTF8.GetBytes(JSONContent)
            Stream.Write(bytesContent, 0, bytesContent.Length)
        End Using

        Return System.IO.File.Exists(FileName)

    End Function

    Private Function Read()

        Dim fileReader As String
        fileReader = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\" & JSONFileName)

        ' Newtonsoft.Json builds each SimObjectStruct through its constructor, matching the JSON
        ' keys Category and Path to the annotated parameters.
        Dim SimObjectsLocal As MainStructure = JsonConvert.DeserializeObject(Of MainStructure)(fileReader)

        Me.SimObjects = SimObjectsLocal

    End Function

    Private Function CheckPath() As Boolean

        ' And evaluates all four checks; the result is True only when every stored path is an
        ' existing folder.
        Return SimObjects.SimObjects3.TrueForAll(Function(item As SimObjectStruct) item.ValidPath()) _
            And SimObjects.SimObjects4.TrueForAll(Function(item As SimObjectStruct) item.ValidPath()) _
            And SimObjects.SimObjects5.TrueForAll(Function(item As SimObjectStruct) item.ValidPath()) _
            And SimObjects.SimObjects6.TrueForAll(Function(item As SimObjectStruct) item.ValidPath())

    End Function

    ''' <summary>
    ''' ThisCase forces rediscovery. With a cache file and no force, the cache is loaded and rebuilt
    ''' only if some path no longer exists. Without a cache file, discovery runs when nothing is
    ''' loaded yet or when forced.
    ''' </summary>
    Public Function Init(ThisCase As Boolean)
        'If file already exists and no force is given
        If System.IO.File.Exists(Application.StartupPath & "\" & JSONFileName) And Not ThisCase Then
            Read()
            If Not CheckPath() Then
                AutoDiscover()
                Save()
            End If
        Else
            'if no object is given or update is forced
            If IsNothing(SimObjects) Or ThisCase Then
                AutoDiscover()
                Save()
            End If
        End If
    End Function

End Class

''' <summary>
''' One list per Prepar3D version, 3 to 6, as filled by AutoDiscover and stored in the JSON cache.
''' </summary>
Public Class MainStructure

    Public Property SimObjects3 As List(Of SimObjectStruct)
    Public Property SimObjects4 As List(Of SimObjectStruct)
    Public Property SimObjects5 As List(Of SimObjectStruct)
    Public Property SimObjects6 As List(Of SimObjectStruct)

End Class

Public Class SimObjectStruct

    Public Property Category As String
    Private Property PathInternal As String

    Public Property Path As String
        Get
            ' The match is exact, so only the lowercase category effects gets the suffix, e.g.
            ' D:\Pack\Effects becomes D:\Pack\Effects\texture.
            Select Case Category
                Case "effects"
                    Return PathInternal & "\texture"
                Case Else
                    Return PathInternal
            End Select
        End Get
        Private Set(value As String)
            PathInternal = value
        End Set
    End Property

    Public Function GetTitle()

        ' Depth counts backslashes; with two or more, the title is the text after the position
        ' GetNthIndex returns for 2, otherwise for 1.
        Dim Depth As Integer = Path.Split("\").Length - 1

        If Depth >= 2 Then
            Return Path.Substring(GetNthIndex(Path, "\"c, 2) + 1)
        Else
            Return Path.Substring(GetNthIndex(Path, "\"c, 1) + 1)
        End If

    End Function

    Public Function ValidPath() As Boolean
        Return IO.Directory.Exists(Path)
    End Function

    ''' <summary>
    ''' The JsonProperty names let Newtonsoft.Json pass saved values here; the private setter stores
    ''' the path in PathInternal.
    ''' </summary>
    Public Sub New(<JsonProperty("Category")> Category1 As String, <JsonProperty("Path")> Path1 As String)
        Category = Category1
        Path = Path1
    End Sub

End Class
