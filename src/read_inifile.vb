''' <summary>
''' Reads one key of one INI file section through IniFile.GetString, passing defvalue along.
''' </summary>
Module read_inifile

    Public Function read_ini(ByVal filename As String, ByVal section As String, ByVal key As String, ByVal defvalue As String) As String
        Dim iniReader As New IniFile(filename)
        Return iniReader.GetString(section, key, defvalue)
    End Function

End Module
