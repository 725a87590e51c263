Imports System.Configuration
Imports System.IO
Imports System.Net.Configuration
Imports System.Net.Mail

''' <summary>
''' Reports a failure: to the user through the error-report dialog, silently into the log file, or
''' by e-mail to support as the dialog's send.
''' </summary>
Public Class clsErrorHandler

    Private ReadOnly title As String
    Private ReadOnly ex As Exception
    Private ReadOnly detail As String
    ''' <summary>
    ''' The address the last report went to, empty until one is sent.
    ''' </summary>
    Private sentTo As String = String.Empty

    ''' <summary>
    ''' Extra text written with the report.
    ''' </summary>
    Public Property Log As String
    Public Property applicationTitle As String = My.Application.Info.Title
    Public Property iid As String
    Public Property limeAppId As String
    Public Property pKey As String

    Public Sub New(title As String, ex As Exception)
        Me.New(title, ex, String.Empty)
    End Sub

    Public Sub New(title As String, ex As Exception, detail As String)
        Me.title = title
        Me.ex = ex
        Me.detail = detail
    End Sub

    ''' <summary>
    ''' Shows the error in the error-report dialog. Modal, it waits for the user and returns the
    ''' address the report was sent to (empty when nothing was sent); otherwise it returns at once.
    ''' </summary>
    Public Function handleError(Optional modal As Boolean = False) As String
        Dim form As New ErrorReportForm(title, ex) With {.pclsError = Me}
        If Not modal Then
            form.Show()
            Return String.Empty
        End If
        Using form
            form.ShowDialog()
        End Using
        Return sentTo
    End Function

    ''' <summary>
    ''' Appends the error to the log file, creating its folder.
    ''' </summary>
    Public Sub handleErrorSilently()
        Dim logFile As String = ImageTools.GetLogFilePath()
        Directory.CreateDirectory(Path.GetDirectoryName(logFile))
        File.AppendAllText(logFile, Describe() & vbCrLf)
    End Sub

    ''' <summary>
    ''' E-mails the report to the support address set in the program's .config file, through the
    ''' mail settings there. Returns that address, or empty after logging a failed send.
    ''' </summary>
    Public Function sendError(host As String, port As String, database As String, message As String) As String
        Try
            Dim supportAddress As String = ConfigurationManager.AppSettings("SupportAddress")
            Dim smtp As SmtpSection = CType(ConfigurationManager.GetSection("system.net/mailSettings/smtp"), SmtpSection)
            Dim pickupFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, smtp.SpecifiedPickupDirectory.PickupDirectoryLocation)
            Directory.CreateDirectory(pickupFolder)
            Using mail As New MailMessage(smtp.From, supportAddress)
                mail.Subject = applicationTitle & " - " & title
                mail.Body = String.Join(vbCrLf, "Server: " & host, "Porta: " & port, "Database: " & database, "Messaggio: " & message, "iid: " & iid, "limeAppId: " & limeAppId, "pKey: " & pKey, Describe())
                Using client As New SmtpClient() With {.DeliveryMethod = smtp.DeliveryMethod, .PickupDirectoryLocation = pickupFolder}
                    client.Send(mail)
                End Using
            End Using
            sentTo = supportAddress
            Return supportAddress
        Catch failure As Exception
            Call New clsErrorHandler(title, failure, detail) With {.Log = Log}.handleErrorSilently()
            Return String.Empty
        End Try
    End Function

    Private Function Describe() As String
        Return String.Join(vbCrLf, DateTime.Now.ToString(), title, detail, Log, If(ex Is Nothing, String.Empty, ex.ToString()))
    End Function

End Class
