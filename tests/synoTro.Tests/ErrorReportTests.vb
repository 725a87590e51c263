Imports System.IO

''' <summary>
''' Error reporting: the log file, and the report dialog's send into the mail pickup folder that the
''' program's .config file sets.
''' </summary>
Public Class ErrorReportTests

    <Fact>
    Public Sub SilentReportLandsInTheLogFile()
        TestEnvironment.Prepare()
        Dim marker As String = Guid.NewGuid().ToString()
        Call New clsErrorHandler("Prova", New InvalidOperationException(marker), "dettaglio") With {.Log = "richiesta"}.handleErrorSilently()
        Dim logged As String = File.ReadAllText(ImageTools.GetLogFilePath())
        Assert.Contains("richiesta", logged)
        Assert.Contains(marker, logged)
    End Sub

    <Fact>
    Public Sub ReportDialogSendsTheMessageAndShowsTheAddress()
        Dim pickup As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mail")
        If Directory.Exists(pickup) Then Directory.Delete(pickup, True)
        Using form As New ErrorReportForm("Prova invio", New InvalidOperationException("guasto"))
            form.Show()
            form.HostEdit.Text = "127.0.0.1"
            form.Controls.Find("edtErrorMessage", True).Single().Text = "stavo leggendo un codice"
            form.SendButton.PerformClick()
            Assert.Equal("supporto@example.com", form.ResultEdit.Text)
            Assert.Same(form.ResultTabPage, form.MainTabs.SelectedTabPage)
        End Using
        Dim sent As String = File.ReadAllText(Directory.GetFiles(pickup).Single())
        Assert.Contains("supporto@example.com", sent)
        Assert.Contains("stavo leggendo un codice", sent)
        Assert.Contains("guasto", sent)
    End Sub

    <Fact>
    Public Sub AdvancedSendKeepsTheThreeFieldsInTheRegistry()
        Dim handler As New clsErrorHandler("Prova registro", New InvalidOperationException("guasto"))
        Using closer As New DialogCloser(Sub(f)
                                             Dim report As ErrorReportForm = CType(f, ErrorReportForm)
                                             CType(report.Controls.Find("chkAdvancedMode", True).Single(), CheckBox).Checked = True
                                             report.HostEdit.Text = "127.0.0.1"
                                             report.PortEdit.Text = "5432"
                                             report.DatabaseEdit.Text = "synotro"
                                             report.SendButton.PerformClick()
                                         End Sub)
            Dim sentTo As String = handler.handleError(True)
            Assert.True(sentTo = "supporto@example.com", closer.Texts())
        End Using
        Dim saved As Dictionary(Of String, String) = RegistryStore.LoadSettings(handler.applicationTitle)
        Assert.Equal("127.0.0.1", saved("Database"))
        Assert.Equal("5432", saved("DbServer"))
        Assert.Equal("synotro", saved("DbName"))
    End Sub

End Class
