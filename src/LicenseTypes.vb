''' <summary>
''' Whom a key or trial applies to, as the licence library numbers it.
''' </summary>
<Flags>
Public Enum LicenseScope As UInteger
    User = 2
End Enum

Public Enum CheckMode As UInteger
    HasNotExpired = 1
End Enum

Public Enum GenuineStatus
    Genuine = 0
    GenuineFeaturesChanged = 1
    NotGenuine = 2
    NotGenuineInVM = 3
    InternetError = 4
End Enum

''' <summary>
''' The status the licence library reports through the trial callback.
''' </summary>
Public Enum ActivationStatus As UInteger
    Expired = 0
    ExpiredFraud = 1
End Enum

Partial Public NotInheritable Class ProductActivator

    Partial Private NotInheritable Class NativeMethods

        <Flags>
        Public Enum ValidationFlags As UInteger
            None = 0
            SkipOffline = 1
            OfflineShowInetError = 2
        End Enum

    End Class

End Class
