Module read_inifile

    ''' <summary>
    ''' Returns the key's value from the section, passing defvalue on as the fallback.
    ''' </summary>
    Public Function read_ini(ByVal filename As String, ByVal section As String, ByVal key As String, ByVal defvalue As String) As String
        Dim iniReader As New IniFile(filename)
        Dim result As String = iniReader.GetString(section, key, defvalue)
        Return result
    End Function

End Module
