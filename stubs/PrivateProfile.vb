' Stand-in for the Windows INI calls GetPrivateProfileString and WritePrivateProfileString, which
' are Windows DLL functions: reads and writes a real INI file (Shift_JIS), keeping its other
' sections and keys when one key is written.
Option Strict On

Imports System.IO
Imports System.Text

Module PrivateProfile

    ''' <summary>
    ''' Puts the key's value, or lpDefault when the key or file is missing, into lpReturnedString,
    ''' cut to nSize - 1 characters, and returns its length.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadProfile(lpFileName)
        Dim sectionEnd As Integer
        Dim index As Integer = FindKey(lines, lpAppName, lpKeyName, sectionEnd)
        Dim value As String = lpDefault
        If index >= 0 Then
            value = lines(index).Substring(lines(index).IndexOf("="c) + 1).Trim()
        End If
        If value.Length > nSize - 1 Then
            value = value.Substring(0, nSize - 1)
        End If
        lpReturnedString.Length = 0
        lpReturnedString.Append(value)
        Return value.Length
    End Function

    ''' <summary>
    ''' Sets the key in the section, adding the key or the section where it is missing.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadProfile(lpFileName)
        Dim sectionEnd As Integer
        Dim index As Integer = FindKey(lines, lpAppName, lpKeyName, sectionEnd)
        If index >= 0 Then
            lines(index) = lpKeyName & "=" & lpString
        ElseIf sectionEnd >= 0 Then
            lines.Insert(sectionEnd, lpKeyName & "=" & lpString)
        Else
            lines.Add("[" & lpAppName & "]")
            lines.Add(lpKeyName & "=" & lpString)
        End If
        File.WriteAllLines(lpFileName, lines, Encoding.GetEncoding("Shift_JIS"))
        Return 1
    End Function

    Private Function ReadProfile(ByVal fileName As String) As List(Of String)
        If Not File.Exists(fileName) Then
            Return New List(Of String)
        End If
        Return New List(Of String)(File.ReadAllLines(fileName, Encoding.GetEncoding("Shift_JIS")))
    End Function

    ''' <summary>
    ''' Returns the line of the key in the section, or -1. sectionEnd is the line after the
    ''' section's last key, or -1 when there is no such section. Names ignore case, as on Windows.
    ''' </summary>
    Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionEnd As Integer) As Integer
        Dim inSection As Boolean = False
        sectionEnd = -1
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            If line.StartsWith("[") Then
                inSection = String.Equals(line.Trim("["c, "]"c).Trim(), section, StringComparison.OrdinalIgnoreCase)
                If inSection Then sectionEnd = i + 1
            ElseIf inSection AndAlso line.Contains("=") Then
                If String.Equals(line.Substring(0, line.IndexOf("="c)).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
                sectionEnd = i + 1
            End If
        Next
        Return -1
    End Function
End Module
