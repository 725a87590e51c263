''' <summary>
''' Lazily builds a single shared registry-backed settings object; GetSettings resets its path to
''' the fixed group name on each call before returning it.
''' </summary>
Friend NotInheritable Class SettingsStore

	Private Shared myConfig As caltevex.com.DNSettings

	Protected Sub New()
		myConfig = Nothing
	End Sub

	Public Shared Function GetSettingsPath() As String
		Return "pathgroups"
	End Function

	Public Shared Function GetSettings() As caltevex.com.DNSettings
		If myConfig Is Nothing Then
			myConfig = New caltevex.com.DNSettings(caltevex.com.DNSettings.eTipoStorage.RegistryHKEY)
		End If
		myConfig.percorso = GetSettingsPath()
		Return myConfig
	End Function

End Class
