Imports DevExpress.XtraEditors

''' <summary>
''' The program's licence, trial and key state, read through one ProductActivator for the program's
''' product id.
''' </summary>
Public NotInheritable Class LicenseManager

    Public Enum LicenseState
        None
        Trial
        Licensed
    End Enum

    ''' <summary>
    ''' Days between two online checks of an activation, and days of grace after a failed one.
    ''' </summary>
    Private Const IntervalDays As UInteger = 90
    Private Const GraceDays As UInteger = 14

    Private Shared activator As ProductActivator

    Private Shared Function GetActivator() As ProductActivator
        If activator Is Nothing Then
            activator = New ProductActivator(AppPaths.GetProductName())
        End If
        Return activator
    End Function

    Public Shared Function GetProductId() As String
        Return GetActivator().GetProductId()
    End Function

    ''' <summary>
    ''' The trial days left.
    ''' </summary>
    Public Shared Function GetRemainingCount() As UInteger
        Return GetActivator().GetTrialDaysRemaining(LicenseScope.User)
    End Function

    Public Shared Function IsTrialActive() As Boolean
        Return GetRemainingCount() > 0
    End Function

    ''' <summary>
    ''' Activated and found genuine, or inside the grace days when the check could not reach the server.
    ''' </summary>
    Public Shared Function IsActiveOrGrace() As Boolean
        If Not GetActivator().IsActivated() Then Return False
        Select Case GetActivator().IsGenuineEx(GraceDays, IntervalDays, True, False)
            Case GenuineStatus.Genuine, GenuineStatus.GenuineFeaturesChanged, GenuineStatus.InternetError
                Return True
            Case Else
                Return False
        End Select
    End Function

    Public Shared Function GetLicenseState() As LicenseState
        If IsActiveOrGrace() Then
            Return LicenseState.Licensed
        ElseIf IsTrialActive() Then
            Return LicenseState.Trial
        Else
            Return LicenseState.None
        End If
    End Function

    ''' <summary>
    ''' The date the licence or the trial runs to; today when there is neither.
    ''' </summary>
    Public Shared Function GetLastCheckDate() As Date
        Dim days As UInteger = 0
        Select Case GetLicenseState()
            Case LicenseState.Licensed
                days = GetActivator().GetGenuineDays(IntervalDays, GraceDays, False)
            Case LicenseState.Trial
                days = GetRemainingCount()
        End Select
        Return Today.AddDays(days)
    End Function

    ''' <summary>
    ''' The key saved on this machine, or an empty string.
    ''' </summary>
    Public Shared Function GetStoredKey() As String
        Try
            Return GetActivator().GetProductKey()
        Catch ex As ActivationException
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Checks and saves the key, then activates it. A refusal surfaces as the exception raised.
    ''' </summary>
    Public Shared Sub ActivateKey(key As String)
        If Not GetActivator().CheckAndSaveKey(key, LicenseScope.User) Then
            Throw New ActivationException("La chiave di licenza non è valida.")
        End If
        GetActivator().Activate(key)
    End Sub

    ''' <summary>
    ''' Checks the activation and the trial again; a failure of the licence library is raised.
    ''' </summary>
    Public Shared Sub RefreshStatus()
        GetActivator().IsGenuineEx(GraceDays, IntervalDays, False, False)
        GetActivator().GetTrialDaysRemaining(LicenseScope.User)
    End Sub

    Public Shared Sub DeactivateLicense()
        GetActivator().Deactivate(True)
    End Sub

    Public Shared Sub ShowLicenseStatus()
        Dim state As LicenseState = GetLicenseState()
        Dim message As String = "Stato: " & state.ToString() & vbCrLf & "Chiave: " & GetStoredKey()
        If state = LicenseState.None Then
            message &= vbCrLf & "Giorni di prova rimanenti: " & GetRemainingCount()
        Else
            message &= vbCrLf & "Valida sino al: " & GetLastCheckDate().ToShortDateString()
        End If
        XtraMessageBox.Show(message, "Stato licenza", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
