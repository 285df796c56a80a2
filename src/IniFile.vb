Imports System.IO

''' <summary>
''' Reads the ini files the program writes itself (.COD settings, .Pat patterns). Section and key
''' names match whatever their case, values are trimmed, and a missing file, section or key gives
''' the default.
''' </summary>
Public Class IniFile

    Private ReadOnly sections As New Dictionary(Of String, Dictionary(Of String, String))(StringComparer.OrdinalIgnoreCase)

    Public Sub New(ByVal filename As String)
        If Not File.Exists(filename) Then Exit Sub
        Dim current As Dictionary(Of String, String) = Nothing
        For Each rawLine As String In File.ReadAllLines(filename)
            Dim line As String = rawLine.Trim()
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                Dim name As String = line.Substring(1, line.Length - 2).Trim()
                If Not sections.TryGetValue(name, current) Then
                    current = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    sections.Add(name, current)
                End If
            ElseIf current IsNot Nothing AndAlso line.Contains("=") AndAlso Not line.StartsWith(";") Then
                Dim sep As Integer = line.IndexOf("="c)
                Dim key As String = line.Substring(0, sep).Trim()
                If Not current.ContainsKey(key) Then current.Add(key, line.Substring(sep + 1).Trim())
            End If
        Next
    End Sub

    Public Function GetString(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim keys As Dictionary(Of String, String) = Nothing
        Dim value As String = Nothing
        If sections.TryGetValue(section, keys) AndAlso keys.TryGetValue(key, value) Then Return value
        Return defaultValue
    End Function

End Class
