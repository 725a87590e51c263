''' <summary>
''' Lazily creates one shared DNSettings with INI storage type and sets its percorso from
''' GetSettingsPath on every GetSettings call. Constructing an instance clears that shared field.
''' </summary>
Friend NotInheritable Class SettingsProvider

    Private Shared settings As caltevex.com.DNSettings

    Protected Sub New()
        settings = Nothing
    End Sub

    Public Shared Function GetSettingsPath() As String
        Return ResourceStrings.dy(2005396441)
    End Function

    Public Shared Function GetSettings() As caltevex.com.DNSettings
        If settings Is Nothing Then
            settings = New caltevex.com.DNSettings(caltevex.com.DNSettings.eTipoStorage.INI)
        End If

        settings.percorso = GetSettingsPath()
        Return settings
    End Function

End Class
