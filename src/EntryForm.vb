' Dialog that takes a connection name, passes it to LicenseManager.ActivateKey and reports the
' outcome. On load it reads the remaining count and hides the close and footer layout items when
' none remain or when certain exceptions arrive. Saving checks the name, activates, and returns OK
' on success. Each known exception becomes a logged error or a message, and one case opens
' SettingsForm before closing. Closing refreshes the status and also returns OK.
Imports DevExpress.XtraEditors

Public NotInheritable Class EntryForm
    Private Sub LoginForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            Dim m_id = LicenseManager.GetRemainingCount()
            ' A count of zero or below hides both items, so the user must activate rather than
            ' dismiss the form.
            If m_id <= 0 Then
                Me.CloseItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.FooterItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If

        Catch ex As MessageTextSix
            ' This exception hides the items just as a zero count does.
            Me.CloseItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            Me.FooterItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        Catch ex As ActivationException
            ' Only a message containing this exact text hides the items; any other
            ' ActivationException leaves them visible.
            If ex.Message.Contains("Impossibile determinare l'azienda da aprire") Then
                Me.CloseItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                Me.FooterItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            End If
        End Try
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.Text = "Connessione database | " + My.Application.Info.Title
        Me.Text = My.Application.Info.Title

    End Sub

    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        ' Empty or whitespace-only names stop here, before any activation call.
        If String.IsNullOrWhiteSpace(Me.ValueEdit.Text) Then
            MessageBox.Show("Immettere un nome per la connessione.", "Controllo connessione", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Exit Sub
        End If
        Try


            LicenseManager.ActivateKey(Me.ValueEdit.Text)
            XtraMessageBox.Show("La connessione è stata creata.", "Connessione effettuata", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Setting DialogResult closes the modal dialog and tells the caller activation
            ' succeeded.
            Me.DialogResult = DialogResult.OK

        Catch ex As MessageTextFourteen
            Dim m_ex As New synoTro.clsErrorHandler("Controllo connessione", ex, "Sono stati rilevati multiple configurazioni in Filemaker, non dovrebbe succedere")
            ' The typed name goes into the log so the failing input can be traced.
            m_ex.Log = String.Format("Utente ha digitato nome connessione {0}", Me.ValueEdit.Text)
            m_ex.handleError(True)

        Catch ex As AccessDeniedException
            Dim m_ex As New synoTro.clsErrorHandler("Controllo connessione", ex, "Impossibile continuare, non corretta configurazione del database")
            m_ex.Log = String.Format("Utente ha digitato nome connessione {0}", Me.ValueEdit.Text)
            m_ex.handleError(True)

        Catch ex As ActivationLimitException
            Dim m_ex As New synoTro.clsErrorHandler("Controllo attivazione", ex, "Impossibile continuare, limite di attivazioni raggiunto")
            m_ex.Log = String.Format("Utente ha digitato nome connessione {0}", Me.ValueEdit.Text)
            m_ex.handleError(True)

        Catch ex As ResourceStringFour
            ' With a trial active, the user only gets an information message. Otherwise
            ' SettingsForm opens modally and this form closes afterwards without DialogResult set
            ' to OK.
            If LicenseManager.IsTrialActive() Then
                XtraMessageBox.Show("Sei connesso al server principale e non vi è la possibilità di controllare automaticamente i database.", "Informazione", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                XtraMessageBox.Show("Errore di connessione al database, potresti non avere i permessi per vedere i database presenti. Provare ad aprire forzatamente.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)


                Using loginf As New SettingsForm()
                    loginf.ShowDialog(Me)
                    Me.Close()
                End Using

            End If


        Catch ex As Exception
            ' Any other failure uses the same handler and also logs the typed name.
            Dim m_ex As New synoTro.clsErrorHandler("Controllo connessione", ex, "Fzatro")
            m_ex.Log = String.Format("Utente ha digitato nome connessione {0}", Me.ValueEdit.Text)
            m_ex.handleError(True)
        End Try
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As EventArgs) Handles CloseButton.Click
        Try
            LicenseManager.RefreshStatus()
            ' A successful refresh returns the same OK as an activation, so callers cannot tell
            ' them apart by DialogResult.
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            ' On failure DialogResult stays unset, so the form remains open.
            Dim m_ex As New synoTro.clsErrorHandler("Controllo connessione", ex, "Impossibile aggiornare lo stato")
            m_ex.handleError(True)
        End Try
    End Sub

End Class
