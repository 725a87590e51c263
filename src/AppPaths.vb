' Resolves the data folder and data file path: a folder read from settings when it is not blank,
' otherwise a fixed path under the user's Personal folder. GetConfiguredFolder is the one settings
' read behind that choice. It turns any exception into an empty string, so resolution falls back
' instead of failing. The other functions return fixed values such as major version 2, a retry
' limit of 10, a startup file URI and a Guid parsed from text.
Imports System.IO
Imports System.Threading

Friend NotInheritable Class AppPaths

    Friend Shared Function GetDefaultFolderName() As String
        Return ResourceStrings.dy(2005397086)
    End Function

    Friend Shared Function ReadStoredFolder() As String
        Return SettingsStore.GetSettings().getValue(ResourceStrings.dy(2005397089), String.Empty, ResourceStrings.dy(2005396299))
    End Function

    Friend Shared Function GetDefaultDataFolder() As String
        Dim folder As String

        ' GetConfiguredFolder is called twice, so settings are read twice. A blank or
        ' whitespace-only result picks the fallback.
        If Not String.IsNullOrWhiteSpace(GetConfiguredFolder()) Then
            folder = GetConfiguredFolder()
        Else
            ' The fallback is Personal, then a fixed segment, then the same text
            ' GetDefaultFolderName returns.
            folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ResourceStrings.dy(2005397104), ResourceStrings.dy(2005397086))
        End If

        Return folder
    End Function

    Friend Shared Function GetConfiguredFolder() As String
        Dim folder As String

        Try
            folder = SettingsStore.GetSettings().getValue(ResourceStrings.dy(2005397023), String.Empty, ResourceStrings.dy(2005396299))
        Catch ex As Exception
            folder = String.Empty
        End Try

        Return folder
    End Function

    Friend Shared Function GetDataFilePath() As String
        Return Path.Combine(GetDefaultDataFolder(), ResourceStrings.dy(2005397010))
    End Function

    Friend Shared Function GetActiveFolder() As String
        Dim folder As String

        ' GetDefaultDataFolder applies the same configured-first rule, so both branches end at the
        ' configured folder whenever it is set.
        If Not String.IsNullOrWhiteSpace(GetConfiguredFolder()) Then
            folder = GetConfiguredFolder()
        Else
            folder = GetDefaultDataFolder()
        End If

        Return folder
    End Function

    Friend Shared Function GetActiveDataFilePath() As String
        Dim filePath As String

        If Not String.IsNullOrWhiteSpace(GetConfiguredFolder()) Then
            filePath = Path.Combine(GetConfiguredFolder(), ResourceStrings.dy(2005397010))
        Else
            filePath = Path.Combine(GetDefaultDataFolder(), ResourceStrings.dy(2005397010))
        End If

        Return filePath
    End Function

    Friend Shared Function GetProductName() As String
        Return ResourceStrings.dy(2005397031)
    End Function

    Public Shared Function GetDecimalSeparator() As String
        ' Depends on the calling thread's culture, and is the currency separator rather than
        ' NumberDecimalSeparator.
        Return Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
    End Function

    Public Shared Function GetVersionText() As String
        Return ResourceStrings.dy(2005397041) & GetMajorVersion().ToString()
    End Function

    Public Shared Function GetMajorVersion() As Integer
        Return 2
    End Function

    Public Shared Function GetRetryLimit() As Integer
        Return 10
    End Function

    Public Shared Function GetStartupUri() As Uri
        Dim startupFile As String = Path.Combine(Application.StartupPath, ResourceStrings.dy(2005397193), ResourceStrings.dy(2005397186))
        Return New Uri(startupFile)
    End Function

    Public Shared Function GetAppGuid() As Guid
        ' Guid's constructor throws FormatException if the text is not a valid Guid format.
        Return New Guid(ResourceStrings.dy(2005397229))
    End Function

End Class
