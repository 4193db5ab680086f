Imports System.IO
Imports System.Text

''' <summary>
''' Reads an INI file (aircraft.cfg, sim.cfg, fsx.cfg, add-ons.cfg ...) into sections and keys.
''' Section and key names are matched without regard to case. Lines starting with "//" or ";" are
''' comments; a key's Value is the raw text after the first "=", trimmed, so an inline comment
''' ("B737 // note") stays in the value and the callers cut it themselves. As with the profile API,
''' a repeated section or a repeated key within a section is ignored: the first one wins.
''' </summary>
Public Class IniFile

    Private ReadOnly _sections As New List(Of IniSection)

    Public ReadOnly Property Sections As List(Of IniSection)
        Get
            Return _sections
        End Get
    End Property

    ''' <summary>
    ''' Reads the file. With merge False the sections read before are dropped first; with merge True
    ''' the new sections and keys are added to them (existing keys keep their value).
    ''' </summary>
    Public Sub Load(ByVal fileName As String, ByVal merge As Boolean)
        If Not merge Then _sections.Clear()

        Dim seen As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim current As IniSection = Nothing

        For Each rawLine As String In File.ReadAllLines(fileName, Encoding.Default)
            Dim line As String = rawLine.Trim
            If line.StartsWith("[") Then
                ' The name ends at the first "]"; text after it on the same line is ignored.
                Dim closePos As Integer = line.IndexOf("]")
                Dim name As String = If(closePos > 0, line.Substring(1, closePos - 1), line.Substring(1)).Trim
                If seen.Add(name) Then
                    current = AddSection(name)
                Else
                    ' second [name] in the same file: its keys are ignored
                    current = Nothing
                End If
            ElseIf current IsNot Nothing AndAlso Not line.StartsWith("//") AndAlso Not line.StartsWith(";") Then
                Dim eqPos As Integer = line.IndexOf("=")
                If eqPos > 0 Then
                    Dim keyName As String = line.Substring(0, eqPos).Trim
                    If keyName <> "" AndAlso current.GetKey(keyName) Is Nothing Then
                        current.Keys.Add(New IniSection.IniKey(keyName, line.Substring(eqPos + 1).Trim))
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns the section, or Nothing when the file has no such section.
    ''' </summary>
    Public Function GetSection(ByVal sectionName As String) As IniSection
        For Each s As IniSection In _sections
            If String.Equals(s.Name, sectionName, StringComparison.OrdinalIgnoreCase) Then Return s
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the section, creating an empty one when it does not exist.
    ''' </summary>
    Public Function AddSection(ByVal sectionName As String) As IniSection
        Dim s As IniSection = GetSection(sectionName)
        If s Is Nothing Then
            s = New IniSection(sectionName)
            _sections.Add(s)
        End If
        Return s
    End Function

    ''' <summary>
    ''' Returns the raw value of the key, or "" when the section or the key is missing.
    ''' </summary>
    Public Function GetKeyValue(ByVal sectionName As String, ByVal keyName As String) As String
        Dim s As IniSection = GetSection(sectionName)
        If s Is Nothing Then Return ""
        Dim k As IniSection.IniKey = s.GetKey(keyName)
        If k Is Nothing Then Return ""
        Return k.Value
    End Function

    Public Class IniSection

        Private ReadOnly _name As String
        Private ReadOnly _keys As New List(Of IniKey)

        Friend Sub New(ByVal sectionName As String)
            _name = sectionName
        End Sub

        ''' <summary>
        ''' Section name without brackets.
        ''' </summary>
        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public ReadOnly Property Keys As List(Of IniKey)
            Get
                Return _keys
            End Get
        End Property

        Friend Function GetKey(ByVal keyName As String) As IniKey
            For Each k As IniKey In _keys
                If String.Equals(k.Name, keyName, StringComparison.OrdinalIgnoreCase) Then Return k
            Next
            Return Nothing
        End Function

        Public Class IniKey

            Private ReadOnly _name As String

            Friend Sub New(ByVal keyName As String, ByVal keyValue As String)
                _name = keyName
                Value = keyValue
            End Sub

            Public ReadOnly Property Name As String
                Get
                    Return _name
                End Get
            End Property

            ''' <summary>
            ''' Raw text after "=", trimmed (inline comments included). Changing it only changes
            ''' the copy in memory.
            ''' </summary>
            Public Property Value As String

        End Class

    End Class

End Class
