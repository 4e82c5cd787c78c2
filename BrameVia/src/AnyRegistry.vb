Imports Microsoft.Win32

''' <summary>
''' Reads and writes values of one application key under the current user's registry.
''' </summary>
Public NotInheritable Class AnyRegistry

    ''' <summary>
    ''' The key path under HKEY_CURRENT_USER, e.g. "Software\VTHost\" &amp; licenseKey.
    ''' </summary>
    Public Shared RegistryAppName As String = ""

    ''' <summary>
    ''' Returns the value under RegistryAppName (or subKey below it), or defaultValue when absent.
    ''' </summary>
    Public Shared Function ReadRegistry(ByVal valueName As String, ByVal defaultValue As String, ByVal subKey As String) As String
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(KeyPath(subKey))
            If key Is Nothing Then Return defaultValue
            Return CStr(key.GetValue(valueName, defaultValue))
        End Using
    End Function

    ''' <summary>
    ''' Saves the value under RegistryAppName (or subKey below it); true when it succeeds.
    ''' </summary>
    Public Shared Function WriteRegistry(ByVal valueName As String, ByVal value As String, ByVal subKey As String) As Boolean
        Try
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(KeyPath(subKey))
                key.SetValue(valueName, value)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function KeyPath(ByVal subKey As String) As String
        If subKey.Length = 0 Then Return RegistryAppName
        Return RegistryAppName & "\" & subKey
    End Function

End Class
