' Stand-in for the Windows API functions the program declared from kernel32.dll (profile files, named mutex) and mpr.dll (network drive dialogs).
Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports System.Threading

''' <summary>
''' Profile (INI) file functions working on the file itself with the rules of the Windows API:
''' section and key names case-insensitive; "key=value" with spaces around key and value trimmed;
''' lines starting with ";" or "//" are comments; a value read loses one pair of surrounding quotes.
''' Files are read and written with Encoding.Default (no byte-order mark written) and CRLF line ends.
''' </summary>
Public Module Kernel32

    ' Mutexes made by CreateMutex stay held until the program ends, as their Windows handles did.
    Private ReadOnly HeldMutexes As New List(Of Mutex)

    ''' <summary>
    ''' Reads a value (or, with lpKeyName Nothing, the section's key names, each ended by a null
    ''' char). lpReturnedString gets the text followed by a null char; returns its length.
    ''' </summary>
    Public Function GetPrivateProfileString(lpAppName As String, lpKeyName As String, lpDefault As String, ByRef lpReturnedString As String, nSize As Integer, lpFileName As String) As Integer
        Dim text As String = ProfileRead(lpAppName, lpKeyName, lpDefault, nSize, lpFileName)
        lpReturnedString = text & vbNullChar
        Return text.Length
    End Function

    Public Function GetPrivateProfileStringW(lpAppName As String, lpKeyName As String, lpDefault As String, lpReturnedString As StringBuilder, nSize As Integer, lpFileName As String) As Integer
        Dim text As String = ProfileRead(lpAppName, lpKeyName, lpDefault, nSize, lpFileName)
        lpReturnedString.Length = 0
        lpReturnedString.Append(text)
        Return text.Length
    End Function

    Public Function GetPrivateProfileStringC(lpAppName As String, lpKeyName As String, lpDefault As String, lpReturnedString As Char(), nSize As Integer, lpFileName As String) As Integer
        Dim text As String = ProfileRead(lpAppName, lpKeyName, lpDefault, nSize, lpFileName) & vbNullChar
        text.CopyTo(0, lpReturnedString, 0, text.Length)
        Return text.Length - 1
    End Function

    ''' <summary>
    ''' Writes "key=value" (replacing the key's line, or after the section's last key, or in a new
    ''' section at the end of the file; a missing file is made). lpString Nothing deletes the key,
    ''' lpKeyName Nothing the whole section. Returns 0 when the file cannot be written, else 1.
    ''' </summary>
    Public Function WritePrivateProfileString(lpAppName As String, lpKeyName As String, lpString As String, lpFileName As String) As Integer
        Try
            Dim lines As List(Of String) = If(File.Exists(lpFileName), ReadLines(lpFileName), New List(Of String))
            Dim header As Integer = FindSection(lines, lpAppName)
            If lpKeyName Is Nothing Then
                If header < 0 Then Return 1
                lines.RemoveRange(header, SectionEnd(lines, header) - header)
            ElseIf header < 0 Then
                If lpString Is Nothing Then Return 1
                lines.Add("[" & lpAppName & "]")
                lines.Add(lpKeyName & "=" & lpString)
            Else
                Dim last As Integer = SectionEnd(lines, header)
                Dim line As Integer = FindKey(lines, header, last, lpKeyName)
                If lpString Is Nothing Then
                    If line < 0 Then Return 1
                    lines.RemoveAt(line)
                ElseIf line >= 0 Then
                    lines(line) = KeyOf(lines(line)) & "=" & lpString
                Else
                    Dim after As Integer = header
                    For i As Integer = header + 1 To last - 1
                        If KeyOf(lines(i)) IsNot Nothing Then after = i
                    Next
                    lines.Insert(after + 1, lpKeyName & "=" & lpString)
                End If
            End If
            Dim text As New StringBuilder
            For Each l As String In lines
                text.Append(l).Append(vbCrLf)
            Next
            File.WriteAllBytes(lpFileName, Encoding.Default.GetBytes(text.ToString))
            Return 1
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' A named System.Threading.Mutex, held while the program runs; returns its handle.
    ''' </summary>
    Public Function CreateMutex(lpMutexAttributes As IntPtr, bInitialOwner As Boolean, lpName As String) As IntPtr
        Dim m As New Mutex(bInitialOwner, lpName)
        HeldMutexes.Add(m)
        Return m.SafeWaitHandle.DangerousGetHandle()
    End Function

    ' The text the read functions copy: the value (lpDefault, or "" when it is Nothing, if the file,
    ' section or key is missing) or the key list, cut to what fits a buffer of nSize chars with its
    ' closing null(s).
    Private Function ProfileRead(lpAppName As String, lpKeyName As String, lpDefault As String, nSize As Integer, lpFileName As String) As String
        Dim result As String = If(lpDefault, "")
        Try
            If File.Exists(lpFileName) Then
                Dim lines As List(Of String) = ReadLines(lpFileName)
                Dim header As Integer = FindSection(lines, lpAppName)
                If header >= 0 Then
                    Dim last As Integer = SectionEnd(lines, header)
                    If lpKeyName Is Nothing Then
                        Dim keys As New StringBuilder
                        For i As Integer = header + 1 To last - 1
                            If KeyOf(lines(i)) IsNot Nothing Then keys.Append(KeyOf(lines(i))).Append(vbNullChar)
                        Next
                        result = keys.ToString
                    Else
                        Dim line As Integer = FindKey(lines, header, last, lpKeyName)
                        If line >= 0 Then result = Unquote(ValueOf(lines(line)))
                    End If
                End If
            End If
        Catch ex As Exception
            ' A file that cannot be read reads like a missing one (the API does not throw).
        End Try
        Dim room As Integer = Math.Max(If(lpKeyName Is Nothing, nSize - 2, nSize - 1), 0)
        If result.Length > room Then result = result.Substring(0, room)
        Return result
    End Function

    Private Function ReadLines(fileName As String) As List(Of String)
        Dim text As String = File.ReadAllText(fileName, Encoding.Default).Replace(vbCrLf, vbLf)
        If text.EndsWith(vbLf) Then text = text.Substring(0, text.Length - 1)
        If text = "" Then Return New List(Of String)
        Return New List(Of String)(text.Split(CChar(vbLf)))
    End Function

    ' Index of the first "[name]" line of the section, or -1.
    Private Function FindSection(lines As List(Of String), name As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            Dim t As String = lines(i).Trim
            If t.StartsWith("[") Then
                Dim close As Integer = t.IndexOf("]"c)
                Dim section As String = If(close < 0, t.Substring(1), t.Substring(1, close - 1)).Trim
                If String.Equals(section, name.Trim, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

    ' Index of the next section's header after the given one, or the line count.
    Private Function SectionEnd(lines As List(Of String), header As Integer) As Integer
        For i As Integer = header + 1 To lines.Count - 1
            If lines(i).Trim.StartsWith("[") Then Return i
        Next
        Return lines.Count
    End Function

    Private Function FindKey(lines As List(Of String), header As Integer, last As Integer, key As String) As Integer
        For i As Integer = header + 1 To last - 1
            If String.Equals(KeyOf(lines(i)), key.Trim, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ' The key of a "key=value" line; Nothing for blank, comment and other lines.
    Private Function KeyOf(line As String) As String
        Dim t As String = line.Trim
        If t.StartsWith(";") OrElse t.StartsWith("//") OrElse t.StartsWith("[") Then Return Nothing
        Dim equals As Integer = t.IndexOf("="c)
        If equals <= 0 Then Return Nothing
        Dim key As String = t.Substring(0, equals).Trim
        If key = "" Then Return Nothing
        Return key
    End Function

    Private Function ValueOf(line As String) As String
        Dim t As String = line.Trim
        Return t.Substring(t.IndexOf("="c) + 1).Trim
    End Function

    ' One pair of matching quotes (" or ') around the whole value is dropped.
    Private Function Unquote(value As String) As String
        If value.Length >= 2 AndAlso (value(0) = """"c OrElse value(0) = "'"c) AndAlso value(value.Length - 1) = value(0) Then
            Return value.Substring(1, value.Length - 2)
        End If
        Return value
    End Function

End Module

''' <summary>
''' Network drive dialogs. There are no network drives to connect or disconnect here, so both
''' return what the Windows dialogs return when the user cancels: -1 (Windows docs of
''' WNetConnectionDialog and WNetDisconnectDialog: "If the user cancels the dialog box, the
''' function returns -1"; ERROR_CANCELLED 1223 is the WNetConnectionDialog1 / WNetDisconnectDialog1 code).
''' </summary>
Public Module Mpr

    Public Function WNetConnectionDialog(hwnd As Long, dwType As Integer) As Integer
        Return -1
    End Function

    Public Function WNetDisconnectDialog(hwnd As Long, dwType As Integer) As Integer
        Return -1
    End Function

End Module
