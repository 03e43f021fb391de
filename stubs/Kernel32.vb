' Stand-in for the kernel32 functions the program declared (a Windows DLL, not to be had here):
' GetPrivateProfileString and WritePrivateProfileString read and write the INI file for real,
' and GetSystemDefaultLCID gives the machine's culture's LCID.
Imports System.IO

Module Kernel32
    ' The files write paths with backslashes; they stand for this machine's separator.
    Private Function IniPath(ByVal lpFileName As String) As String
        Return lpFileName.Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    Private Function ReadLines(ByVal lpFileName As String) As List(Of String)
        If Not File.Exists(IniPath(lpFileName)) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(IniPath(lpFileName)))
    End Function

    ' Finds "[Section]" and then "Key=" within it, without regard to case. Returns the key's line
    ' or -1; sectionLine is -1 when the section is missing, and sectionEnd is the line after it.
    Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionLine As Integer, ByRef sectionEnd As Integer) As Integer
        sectionLine = -1
        sectionEnd = lines.Count
        For i As Integer = 0 To lines.Count - 1
            Dim t As String = lines(i).Trim()
            If t.StartsWith("[") AndAlso t.EndsWith("]") Then
                If sectionLine >= 0 Then
                    sectionEnd = i
                    Exit For
                End If
                If String.Equals(t.Substring(1, t.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase) Then sectionLine = i
            ElseIf sectionLine >= 0 AndAlso t.IndexOf("="c) > 0 Then
                If String.Equals(t.Substring(0, t.IndexOf("="c)).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

    ' Puts the value (or lpDefault when the key is missing), cut to nSize - 1 characters and ended
    ' with Chr(0), into lpReturnedString, and returns the count of characters put there.
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadLines(lpFileName)
        Dim sectionLine, sectionEnd As Integer
        Dim i As Integer = FindKey(lines, lpApplicationName, lpKeyName, sectionLine, sectionEnd)
        Dim value As String = lpDefault
        If i >= 0 Then value = lines(i).Substring(lines(i).IndexOf("="c) + 1).Trim()
        If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
        lpReturnedString = value & Chr(0)
        Return value.Length
    End Function

    ' Sets Key=lpString in the section, creating the file, the section or the key as needed.
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadLines(lpFileName)
        Dim sectionLine, sectionEnd As Integer
        Dim i As Integer = FindKey(lines, lpApplicationName, lpKeyName, sectionLine, sectionEnd)
        If i >= 0 Then
            lines(i) = lpKeyName & "=" & lpString
        ElseIf sectionLine >= 0 Then
            lines.Insert(sectionEnd, lpKeyName & "=" & lpString)
        Else
            lines.Add("[" & lpApplicationName & "]")
            lines.Add(lpKeyName & "=" & lpString)
        End If
        File.WriteAllLines(IniPath(lpFileName), lines)
        Return 1
    End Function

    ' The LCID is a 32-bit value, as kernel32 returns it.
    Public Function GetSystemDefaultLCID() As Integer
        Return Globalization.CultureInfo.CurrentCulture.LCID
    End Function
End Module
