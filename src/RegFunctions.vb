' Thin wrappers over HKEY_CURRENT_USER\SOFTWARE that turn any exception into a 0 or empty-string
' result instead of throwing. SetValue and GetValue open an existing subkey, so CreateNewKey must
' run first when the key is new.
Imports Microsoft.Win32

Module RegFunctions
    Public Function CreateNewKey(ByRef sNewKeyName As String) As Integer
        Dim regKey As RegistryKey

        Try
            regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE", True)
            regKey.CreateSubKey(sNewKeyName).Close()
            regKey.Close()
            CreateNewKey = 1
        Catch ex As Exception
            CreateNewKey = 0
        End Try
    End Function

    Public Function SetValue(ByRef sKeyName As String, ByRef sValueName As String, ByRef sValue As String) As Integer
        Dim regKey As RegistryKey
        Try
            ' If the subkey is missing, OpenSubKey returns Nothing and the next call throws; the
            ' Catch reports that as 0.
            regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\" & sKeyName, True)
            regKey.SetValue(sValueName, sValue)
            regKey.Close()
            SetValue = 1
        Catch ex As Exception
            SetValue = 0
        End Try
    End Function

    Public Function GetValue(ByRef sKeyName As String, ByRef sValueName As String) As String
        Dim regKey As RegistryKey

        Try
            regKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\" & sKeyName, True)
            ' A missing value name yields Nothing here rather than an empty string.
            GetValue = regKey.GetValue(sValueName)
            regKey.Close()
        Catch ex As Exception
            GetValue = ""
        End Try
    End Function

End Module
