Imports System.IO
Imports System.Collections.Generic

''' <summary>
''' Reads a language file: INI sections ([About], [Menu], ...) of numbered keys (N=text), in
''' UTF-8. A missing file or key throws, and the callers' On Error keeps their previous text.
''' </summary>
Public Class Localizer
    Private _strings As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub LoadLanguage(ByVal path As String)
        Dim section As String = ""
        _strings.Clear()
        For Each line As String In File.ReadAllLines(path, System.Text.Encoding.UTF8)
            line = line.Trim()
            If line.StartsWith("[") And line.EndsWith("]") Then
                section = line.Substring(1, line.Length - 2).Trim()
            ElseIf line.Contains("=") Then
                _strings(section & "/" & Strings.Left(line, line.IndexOf("=")).Trim()) = Mid(line, line.IndexOf("=") + 2)
            End If
        Next
    End Sub

    Public Function GetString(ByVal section As String, ByVal key As String) As String
        Return _strings(section & "/" & key)
    End Function
End Class
