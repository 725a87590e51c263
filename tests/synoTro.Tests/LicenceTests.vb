''' <summary>
''' The licence notice at start, the key dialog and the settings dialog's licence part, against the
''' licence library's stand-in, which refuses everything and gives no trial days.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub StartMarksTheTitleAsNotLicensedWithTheRemainingDays()
        Using service As New ServiceWindow(False)
            Assert.Contains(Res.errLicenseNotFound1 & "0" & Res.errLicenseNotFound2, service.Closer.Texts())
            Assert.EndsWith(Res.pConnetorLicenseNotValid & "0" & Res.gp1, service.Form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub KeyDialogRefusesEmptyAndTypedKeysAndContinuesWithoutOne()
        Using closer As New DialogCloser(), form As New EntryForm()
            form.Show()
            ' No trial days left: the way on without a key is hidden.
            Assert.False(form.CloseButton.Visible)

            form.SaveButton.PerformClick()
            Assert.Contains("Immettere un nome per la connessione.", closer.Texts())
            Assert.DoesNotContain("ErrorReportForm", closer.Texts())

            form.ValueEdit.Text = "ABCD-EFGH-IJKL"
            form.SaveButton.PerformClick()
            Assert.Contains("ErrorReportForm|", closer.Texts())
            Assert.Equal(DialogResult.None, form.DialogResult)
            Assert.Equal(String.Empty, LicenseManager.GetStoredKey())

            form.CloseItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            form.CloseButton.PerformClick()
            Assert.Equal(DialogResult.OK, form.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub SettingsDialogShowsTheLicenceDeactivationAndStatus()
        TestEnvironment.Prepare()
        Using closer As New DialogCloser(), form As New SettingsForm()
            form.Show()
            Assert.Equal("0: Verifica licenza in corso...", form.TrialLabel.Text)

            form.DeactivateButton.PerformClick()
            Assert.Contains("Nessuna licenza attiva da disattivare.", closer.Texts())

            form.LicenseStatusButton.PerformClick()
            Assert.Contains("Stato: None", closer.Texts())
            Assert.Contains("Giorni di prova rimanenti: 0", closer.Texts())
        End Using
    End Sub

End Class
