''' <summary>
''' Opens the current user's design settings, which DorreRen's SetIDEView reads on first use.
''' </summary>
Public Class RegCode

    ''' <summary>
    ''' HKEY_CURRENT_USER\Software\ZalbeLor\Design, opened writable and created when it is absent,
    ''' so it is never Nothing.
    ''' </summary>
    Public Shared Function GetDesignRegistryKey() As Microsoft.Win32.RegistryKey
        Return Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\ZalbeLor\Design")
    End Function

End Class
