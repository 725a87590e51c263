Imports System.Net
Imports System.Net.Sockets
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports CALTEVEX.COM.dati

Public NotInheritable Class SettingsForm

  ''' <summary>
  ''' Fills the editors from stored settings when the form opens; a blank stored address falls back
  ''' to the first local IPv4 address, looked up with its error message suppressed, and the staff
  ''' count button item is hidden every time.
  ''' </summary>
  Private Sub SettingsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
    Dim hostName As String = UserSettings.GetServerAddress()

    If String.IsNullOrWhiteSpace(hostName) = True Then
      IpAddressEdit.Text = GetLocalIpAddress(True)
    Else
      IpAddressEdit.Text = hostName
    End If

    StartupToggle.IsOn = UserSettings.GetAutoStart()

    PortSpin.EditValue = UserSettings.GetServerPort()

    WebOrderStatesComboBox.EditValue = UserSettings.GetWebOrderStates()

    WebOrderStatesComboBox.RefreshEditValue()

    LoadVersionInfo()

    StaffCountButtonItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
  End Sub

  ''' <summary>
  ''' Works in two phases: if the first license check reports neither active nor grace, only the
  ''' remaining count is shown and the method returns; otherwise the labels are built from the
  ''' license state and the last check date.
  ''' </summary>
  Private Sub LoadVersionInfo()
    Dim remainingDay As Long
    Dim ver As Date = DateTime.MinValue
    Dim errMessage As String

    ' Any exception from the first check is ignored, and the method goes on to the state-based
    ' display.
    Try
      If LicenseManager.IsActiveOrGrace() = False Then
        Dim remainingCount As UInteger = LicenseManager.GetRemainingCount()
        InfoText(remainingCount)
        Exit Sub
      End If

    Catch ex As Exception
    End Try

    ' Trial and Licensed both take the last check date; None leaves ver at DateTime.MinValue,
    ' which the branch below never shows.
    Select Case LicenseManager.GetLicenseState()
      Case LicenseManager.LicenseState.Trial
        ver = LicenseManager.GetLastCheckDate()
      Case LicenseManager.LicenseState.Licensed
        ver = LicenseManager.GetLastCheckDate()
      Case LicenseManager.LicenseState.None
    End Select

    If LicenseManager.GetLicenseState() <> LicenseManager.LicenseState.None Then
      StatusLabel.Text = LicenseManager.GetStoredKey()
      TrialLabel.Text = " sino al: " & ver.ToShortDateString
      ' DateDiff counts days from ver to today, so negating it gives the days from today until
      ' ver; with ver 5 days ahead it is -(-5) = 5, which is under 10, so the label turns red and
      ' a warning appears; 20 days ahead gives orange, and a past date gives a negative value,
      ' which also counts as under 10.
      remainingDay = -DateDiff(DateInterval.Day, ver, Today())

      If remainingDay < 10 Then
        TrialLabel.Appearance.ForeColor = Color.Red

        errMessage = "<b>Hai esaurito il periodo di utilizzo della versione demo di " & Application.ProductName & ".</b>" & vbCrLf & vbCrLf & "La tua versione scadrà tra " & CStr(remainingDay) & " giorni. "
        ' Zero means ver is today, so this message replaces the countdown text.
        If remainingDay = 0 Then
          errMessage = "<b>Hai esaurito il periodo di utilizzo della versione demo.</b>" & vbCrLf & vbCrLf & "La tua versione scade in data " & ver.ToShortDateString
        End If

        XtraMessageBox.Show(errMessage, "Attenzione ... Attenzione!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      ElseIf remainingDay < 30 Then
        TrialLabel.Appearance.ForeColor = Color.Orange
      End If

    Else
      StatusLabel.Text = "NESSUNA EDIZIONE REGISTRATA..."
      TrialLabel.Text = String.Empty
    End If

  End Sub

  ''' <summary>
  ''' Used when the first license check fails: shows the remaining count in place of an expiry date.
  ''' </summary>
  Private Sub InfoText(remainingCount As UInteger)
    StatusLabel.Text = "Connetti la versione con database precedentemente aggiornato..."
    TrialLabel.Text = CStr(remainingCount) & ": Verifica licenza in corso..."
  End Sub

  ''' <summary>
  ''' Resolves this machine's host name and takes the first IPv4 entry in the order the DNS lookup
  ''' lists them; IPv6 entries are skipped.
  ''' </summary>
  Public Function GetLocalIpAddress(hideError As Boolean) As String
    Dim IpAddress As String
    Dim strHostName As String
    Dim addresses As IPAddress()

    strHostName = Dns.GetHostName()
    addresses = Dns.GetHostEntry(strHostName).AddressList
    For Each localAddress As IPAddress In addresses
      If localAddress.AddressFamily = AddressFamily.InterNetwork Then
        IpAddress = localAddress.ToString()
        Exit For
      End If
    Next

    ' Both branches return an empty string when no IPv4 address was found; hideError only decides
    ' whether a message box is shown first.
    If hideError = False Then
      If String.IsNullOrEmpty(IpAddress) Then
        XtraMessageBox.Show("Non siamo in grado di recuperare automaticamente la tua configurazione")
        IpAddress = String.Empty
      End If
    Else
      If String.IsNullOrEmpty(IpAddress) Then
        IpAddress = String.Empty
      End If
    End If

    Return IpAddress
  End Function

  ''' <summary>
  ''' Writes the editors back to the stored settings, with the port converted by Convert.ToInt32 and
  ''' the states by CStr; setting DialogResult closes the form when it is shown modally.
  ''' </summary>
  Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click
    UserSettings.SetServerAddress(IpAddressEdit.Text)
    UserSettings.SetServerPort(Convert.ToInt32(PortSpin.EditValue))
    UserSettings.SetAutoStart(StartupToggle.IsOn)
    UserSettings.SetWebOrderStates(CStr(WebOrderStatesComboBox.EditValue))

    Me.DialogResult = DialogResult.OK
  End Sub

  Private Sub DeactivateButton_Click(sender As Object, e As EventArgs) Handles DeactivateButton.Click
    Try
      LicenseManager.DeactivateLicense()
      XtraMessageBox.Show("Licenza disattivata correttamente.", "Disattivazione licenza", MessageBoxButtons.OK, MessageBoxIcon.Information)
    Catch ex As Exception
      ' The text of the failure message depends on the license state read after the exception.
      Dim errMessage As String = "Impossibile disattivare la licenza."
      If LicenseManager.GetLicenseState() = LicenseManager.LicenseState.None Then
        errMessage = "Nessuna licenza attiva da disattivare."
      End If
      XtraMessageBox.Show(errMessage, "Attenzione", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try
  End Sub

  Private Sub LicenseStatusButton_Click(sender As Object, e As EventArgs) Handles LicenseStatusButton.Click
    LicenseManager.ShowLicenseStatus()
  End Sub

  Private Sub KeyEntryButton_Click(sender As Object, e As EventArgs) Handles KeyEntryButton.Click
    ' Using disposes the key entry form once its modal dialog closes.
    Using frmwin As New EntryForm
      frmwin.ShowDialog(Me)
    End Using
  End Sub

  ''' <summary>
  ''' Opens a Session on the main form's data layer and reports how many staff records it loads; the
  ''' Using blocks dispose the collection and then the session.
  ''' </summary>
  Private Sub StaffCountButton_Click(sender As Object, e As EventArgs) Handles StaffCountButton.Click
    Try
      Using uow As Session = New Session(MainForm.GetDataLayer())

        Using coll As New XPCollection(Of staff)(uow)
          If (coll.Count > 0) Then
            XtraMessageBox.Show(String.Format("Operazione completata correttamente." & vbCrLf & "Trovati {0} record validi", coll.Count), "Aggiornamento completato", MessageBoxButtons.OK, MessageBoxIcon.Information)
          Else
            XtraMessageBox.Show("Operazione completata correttamente." & vbCrLf & "Non ci sono dati di staff da aggiornare", "Aggiornamento completato", MessageBoxButtons.OK, MessageBoxIcon.Information)
          End If
        End Using
      End Using
    Catch ex As Exception
      ' The handler gets the connection string as its Log; if handleError(True) returns blank
      ' text, handleErrorSilently runs as a fallback.
      Dim er As New synoTro.clsErrorHandler("Errore in aggiornamento dati di staff", ex, "xp_doStaffUpdate")
      er.Log = Startup.GetConnectionString()

      If String.IsNullOrWhiteSpace(er.handleError(True)) Then
        er.handleErrorSilently()
      End If
    End Try
  End Sub
End Class
