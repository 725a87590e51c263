''' <summary>
''' Four getter and setter pairs each read or write one value through the shared SettingsProvider
''' instance. Each pair uses one key, and every call passes the same trailing argument. Getters pass
''' a fallback second argument: String.Empty for the address, 1808 for the port, True for auto-start
''' and fixed text for web order states. GetSettings resets the settings path on every call, so each
''' access targets the file GetSettingsPath names.
''' </summary>
Public NotInheritable Class UserSettings

    Public Shared Function GetServerAddress() As String
        Return SettingsProvider.GetSettings().getValue(ResourceStrings.dy(2005396150), String.Empty, ResourceStrings.dy(2005396299))
    End Function

    Public Shared Sub SetServerAddress(value As String)
        SettingsProvider.GetSettings().setValue(ResourceStrings.dy(2005396150), value, ResourceStrings.dy(2005396299))
    End Sub

    Public Shared Function GetServerPort() As Integer
        Return SettingsProvider.GetSettings().getValue(ResourceStrings.dy(2005396313), 1808, ResourceStrings.dy(2005396299))
    End Function

    Public Shared Sub SetServerPort(value As Integer)
        SettingsProvider.GetSettings().setValue(ResourceStrings.dy(2005396313), value, ResourceStrings.dy(2005396299))
    End Sub

    Public Shared Function GetAutoStart() As Boolean
        Return SettingsProvider.GetSettings().getValue(ResourceStrings.dy(2005396333), True, ResourceStrings.dy(2005396299))
    End Function

    Public Shared Sub SetAutoStart(value As Boolean)
        SettingsProvider.GetSettings().setValue(ResourceStrings.dy(2005396333), value, ResourceStrings.dy(2005396299))
    End Sub

    Public Shared Function GetWebOrderStates() As String
        Return SettingsProvider.GetSettings().getValue(ResourceStrings.dy(2005396326), ResourceStrings.dy(2005396342), ResourceStrings.dy(2005396299))
    End Function

    Public Shared Sub SetWebOrderStates(value As String)
        SettingsProvider.GetSettings().setValue(ResourceStrings.dy(2005396326), value, ResourceStrings.dy(2005396299))
    End Sub

End Class
