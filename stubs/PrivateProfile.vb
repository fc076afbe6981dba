' Stand-in for Windows' INI calls (kernel32's GetPrivateProfileString and
' WritePrivateProfileString), which this machine does not have. Same arguments; the file is
' read and written as Shift_JIS, as Windows does on a Japanese system.
Public Module PrivateProfile

    Private ReadOnly encIni As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

    ''' <summary>Puts the key's value, or the default, cut to nSize - 1 characters, into the buffer.</summary>
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = Read_Lines(lpFileName)
        Dim intEnd As Integer
        Dim i As Integer = Find_Key(lines, lpAppName, lpKeyName, intEnd)
        Dim strValue As String = lpDefault

        If i >= 0 Then strValue = lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
        If strValue.Length > nSize - 1 Then strValue = strValue.Substring(0, nSize - 1)
        lpReturnedString.Length = 0
        lpReturnedString.Append(strValue)
        Return strValue.Length
    End Function

    ''' <summary>Writes the key, creating the file and the section when absent; other lines stay.</summary>
    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = Read_Lines(lpFileName)
        Dim intEnd As Integer
        Dim i As Integer = Find_Key(lines, lpAppName, lpKeyName, intEnd)

        If i >= 0 Then
            lines(i) = lpKeyName & "=" & lpString
        ElseIf intEnd >= 0 Then
            lines.Insert(intEnd, lpKeyName & "=" & lpString)
        Else
            lines.Add("[" & lpAppName & "]")
            lines.Add(lpKeyName & "=" & lpString)
        End If
        System.IO.File.WriteAllLines(lpFileName, lines, encIni)
        Return 1
    End Function

    Private Function Read_Lines(ByVal strFile As String) As List(Of String)
        If Not System.IO.File.Exists(strFile) Then Return New List(Of String)
        Return System.IO.File.ReadAllLines(strFile, encIni).ToList()
    End Function

    ' The index of the key's line in the section, or -1; intEnd is where a new key of the
    ' section goes, or -1 when there is no such section.
    Private Function Find_Key(ByVal lines As List(Of String), ByVal strSection As String, ByVal strKey As String, ByRef intEnd As Integer) As Integer
        Dim blnIn As Boolean = False
        Dim s As String
        Dim p As Integer

        intEnd = -1
        For i As Integer = 0 To lines.Count - 1
            s = lines(i).Trim()
            If s.StartsWith("[") Then
                If blnIn Then Exit For
                blnIn = String.Equals(s.Trim("["c, "]"c), strSection, StringComparison.OrdinalIgnoreCase)
                If blnIn Then intEnd = i + 1
            ElseIf blnIn AndAlso s.Length > 0 Then
                intEnd = i + 1
                p = s.IndexOf("="c)
                If p > 0 AndAlso String.Equals(s.Substring(0, p).Trim(), strKey, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

End Module
