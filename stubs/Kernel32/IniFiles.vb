' Stand-in for the two INI functions of Windows' kernel32, GetPrivateProfileString and
' WritePrivateProfileString, which this machine does not have. Sections and keys are matched
' without case; a missing file, section or key gives the default; writing creates the file, the
' section or the key, and writes no blank lines.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Public Module Kernel32
    Public Function GetPrivateProfileString(ByVal section As String, ByVal key As String, ByVal def As String, ByVal retVal As StringBuilder, ByVal size As Integer, ByVal filePath As String) As Integer
        Dim lines As List(Of String) = ReadLines(filePath)
        Dim index As Integer = FindKey(lines, section, key)
        Dim value As String = def
        ' Quotes around a value are kept here, unlike Windows, which drops a pair of quotes that
        ' encloses the value.
        If index >= 0 Then value = lines(index).Substring(lines(index).IndexOf("="c) + 1).Trim()
        If value.Length > size - 1 Then value = value.Substring(0, size - 1)
        retVal.Length = 0
        retVal.Append(value)
        Return value.Length
    End Function

    ''' <summary>
    ''' A Nothing val writes the key with an empty value here, where Windows deletes the key.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal section As String, ByVal key As String, ByVal val As String, ByVal filePath As String) As Long
        Dim lines As List(Of String) = ReadLines(filePath)
        Dim index As Integer = FindKey(lines, section, key)
        If index >= 0 Then
            lines(index) = key & "=" & val
        Else
            index = FindSection(lines, section)
            If index < 0 Then
                lines.Add("[" & section & "]")
                index = lines.Count - 1
            End If
            index += 1
            Do While index < lines.Count AndAlso Not lines(index).StartsWith("[")
                index += 1
            Loop
            lines.Insert(index, key & "=" & val)
        End If
        File.WriteAllLines(filePath, lines)
        Return 1
    End Function

    Private Function ReadLines(ByVal filePath As String) As List(Of String)
        Dim lines As New List(Of String)
        If File.Exists(filePath) Then
            For Each line As String In File.ReadAllLines(filePath)
                If line.Trim() <> "" Then lines.Add(line.Trim())
            Next
        End If
        Return lines
    End Function

    Private Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
        For index As Integer = 0 To lines.Count - 1
            If String.Equals(lines(index), "[" & section.Trim() & "]", StringComparison.OrdinalIgnoreCase) Then Return index
        Next
        Return -1
    End Function

    Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
        Dim index As Integer = FindSection(lines, section)
        If index < 0 Then Return -1
        For index = index + 1 To lines.Count - 1
            If lines(index).StartsWith("[") Then Exit For
            Dim equals As Integer = lines(index).IndexOf("="c)
            If equals > 0 AndAlso String.Equals(lines(index).Substring(0, equals).Trim(), key.Trim(), StringComparison.OrdinalIgnoreCase) Then Return index
        Next
        Return -1
    End Function
End Module
