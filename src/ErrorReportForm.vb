Imports DevExpress.XtraSplashScreen

Public NotInheritable Class ErrorReportForm

    Dim m_Appname As String
    Private ReadOnly m_OnCrash As Exception
    Dim m_Version As String = ""
    Friend pclsError As clsErrorHandler = Nothing

    Dim m_OverlayHandle As DevExpress.XtraSplashScreen.IOverlaySplashScreenHandle = Nothing

    Friend Sub New()
        ' Chiamare sempre InitializeComponent().
        InitializeComponent()
        MainTabs.ShowTabHeader = DevExpress.Utils.DefaultBoolean.[False]
    End Sub
    Friend Sub New(ByVal e As Exception)
        Me.New()
        m_OnCrash = e
    End Sub
    Friend Sub New(ByVal appTitle As String, ByVal ex As Exception)
        Me.New(ex)
        m_Appname = appTitle
    End Sub

    Private Sub ErrorReportForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        HeaderLabelItem.Text = String.Format("L'applicativo <b>{0}</b> si è chiuso inaspettatamente. Inviando questo messaggio di errore, aiuterai i nostri sviluppatori a comprendere cosa non ha funzionato. <b>Versione: <b/>{1}", m_Appname, m_Version)
        InitInput()
    End Sub

    Private Sub InitInput()
        If pclsError Is Nothing Then Exit Sub
        Dim d As Dictionary(Of String, String) = RegistryStore.LoadSettings(pclsError.applicationTitle)
        If d IsNot Nothing Then
            chkAdvancedMode.Checked = True
            Try : HostEdit.Text = d("Database") : Catch : HostEdit.EditValue = Nothing : End Try
            Try : PortEdit.Text = d("DbServer") : Catch : PortEdit.EditValue = Nothing : End Try
            Try : DatabaseEdit.Text = d("DbName") : Catch : DatabaseEdit.EditValue = Nothing : End Try
        End If
    End Sub

    Private Sub SaveInput()
        If pclsError IsNot Nothing Then
            Dim d As New Dictionary(Of String, String)
            d.Add("Database", HostEdit.Text)
            d.Add("DbServer", PortEdit.Text)
            d.Add("DbName", DatabaseEdit.Text)
            RegistryStore.SaveSettings(pclsError.applicationTitle, d)
        End If
    End Sub

    Private Sub ErrorReportForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        HostEdit.Focus()
    End Sub

    Private Sub SendButton_Click(sender As Object, e As EventArgs) Handles SendButton.Click
        If chkAdvancedMode.Checked Then SaveInput()
        SendMessage()
    End Sub

    Private Sub SendMessage()

        m_OverlayHandle = SplashScreenManager.ShowOverlayForm(MainTabs)
        If pclsError Is Nothing Then
            pclsError = New clsErrorHandler(m_Appname, m_OnCrash, m_Version)
        End If
        pclsError.iid = String.Empty
        pclsError.limeAppId = LicenseManager.GetProductId()
        pclsError.pKey = LicenseManager.GetStoredKey()
        Dim s As String = pclsError.sendError(HostEdit.Text, PortEdit.Text, DatabaseEdit.Text, edtErrorMessage.Text)
        If Not String.IsNullOrEmpty(s) Then

            ResultEdit.Text = s
            MainTabs.SelectedTabPage = ResultTabPage
            SplashScreenManager.CloseOverlayForm(m_OverlayHandle)
        End If
    End Sub

End Class
