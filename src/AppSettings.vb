''' <summary>
''' The program's settings, kept as strings under one key of the current user's registry.
''' </summary>
Module AppSettings
    Const SettingsKey As String = "Software\AccessLogs\SitemapGenerator"

    ''' <summary>
    ''' Returns the stored value of name, or defaultValue when it has never been set.
    ''' </summary>
    Public Function GetRegistry(ByVal name As String, ByVal defaultValue As String) As String
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SettingsKey)
        If key Is Nothing Then Return defaultValue
        Dim value As Object = key.GetValue(name, defaultValue)
        key.Close()
        Return CStr(value)
    End Function

    Public Sub SetRegistry(ByVal name As String, ByVal value As String)
        Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(SettingsKey)
        key.SetValue(name, value)
        key.Close()
    End Sub
End Module
