Imports Microsoft.Win32

''' <summary>
''' Name and value pairs of an application kept under HKEY_CURRENT_USER.
''' </summary>
Friend NotInheritable Class RegistryStore

    Private Shared Function GetKeyPath(appTitle As String) As String
        Return "Software\" & appTitle & "\ErrorReport"
    End Function

    ''' <summary>
    ''' Nothing when nothing is saved.
    ''' </summary>
    Friend Shared Function LoadSettings(appTitle As String) As Dictionary(Of String, String)
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(GetKeyPath(appTitle))
            If key Is Nothing Then Return Nothing
            Dim values As New Dictionary(Of String, String)
            For Each name As String In key.GetValueNames()
                values(name) = CStr(key.GetValue(name))
            Next
            Return values
        End Using
    End Function

    Friend Shared Sub SaveSettings(appTitle As String, values As Dictionary(Of String, String))
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(GetKeyPath(appTitle))
            For Each pair As KeyValuePair(Of String, String) In values
                key.SetValue(pair.Key, pair.Value)
            Next
        End Using
    End Sub

End Class
