''' <summary>
''' Deserializes one add-on XML file and keeps only the components in the categories simobjects,
''' texture or effects that have a path. It also turns each kept path into a folder path. ReadFile
''' hands each kept record to CleanPath with the file's full path, which CleanPath uses to resolve
''' drive-rooted and parent-relative paths.
''' </summary>
Public Class XmlFilteredReader

    Public Function ReadFile(ThisFile As String) As List(Of AddOnComponent)

        Dim xmlserilizer As New Xml.Serialization.XmlSerializer(GetType(SimBaseDocument))

        Try
            Using file As New System.IO.FileStream(ThisFile, System.IO.FileMode.Open)
                Dim result As SimBaseDocument = CType(xmlserilizer.Deserialize(file), SimBaseDocument)

                Dim listOnlyWithPath = (
                        From row In result.AddOnComponent
                        Where
                            ' Comparing a string with Nothing also treats an empty string as
                            ' Nothing, so blank categories and paths are dropped; category
                            ' matching ignores case.
                            row.Category <> Nothing AndAlso (row.Category.ToLower = "simobjects" Or
                            row.Category.ToLower = "texture" Or
                            row.Category.ToLower = "effects") And
                            row.Path <> Nothing
                        Select CleanPath(row, file.Name)
                    ).ToList

                'Verzeichnis: Not Nothing
                'Category InSimobjects

                Return listOnlyWithPath

            End Using
        Catch ex As Exception
            ' Any failure, such as a missing file or XML that does not fit SimBaseDocument, yields
            ' Nothing, so callers must check for it.
            Err.Clear()
            Return Nothing
        End Try
    End Function

    Public Function CleanPath(record As AddOnComponent, absolutePathXml As String) As AddOnComponent

        Dim DirectoryAbsolutePathDirectory As String = System.IO.Path.GetDirectoryName(absolutePathXml)
        Dim DirectoryAbsolutePathFullPath As String = absolutePathXml

        Dim PathXML As String = record.Path

        ' A path starting with a backslash gets the XML file's drive, e.g. \Addons\Pack with
        ' D:\P3D\add-on.xml becomes D:\Addons\Pack.
        If PathXML.Length >= 1 Then
            If PathXML.Substring(0, 1) = "\" Then
                PathXML = DirectoryAbsolutePathFullPath.Substring(0, 2) & PathXML
            End If
        End If

        If PathXML.Length >= 3 Then
            If PathXML.Substring(0, 3) = "..\" Then
                Dim depth As Integer = 0
                ' depth is the backslash count minus one, e.g. 2 for D:\A\B\add-on.xml; only one
                ' leading ..\ is replaced.
                depth = DirectoryAbsolutePathFullPath.Split("\").Length - 1 - 1
                PathXML =
                DirectoryAbsolutePathFullPath.Substring(0, GetNthIndex(DirectoryAbsolutePathFullPath, "\"c, depth
                                                                       )) & "\" & PathXML.Substring(3)
            End If
        End If

        ' Dir returns an empty string when nothing matches, so a non-empty result means the folder
        ' exists; failing that, the path is tried under the XML file's folder, then kept with a
        ' not found: prefix.
        If Dir(PathXML, FileAttribute.Directory) <> Nothing Then
            record.Path = PathXML
            Return record
        Else
            If Dir(DirectoryAbsolutePathDirectory & "\" & PathXML, FileAttribute.Directory) <>
            Nothing Then
                record.Path = DirectoryAbsolutePathDirectory & "\" & PathXML
                Return record
            Else
                record.Path = "not found: " & PathXML
                Return record
            End If


        End If


    End Function

End Class
