Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports CALTEVEX.COM.dati
Imports Newtonsoft.Json

''' <summary>
''' Form that hosts a TCP request server for handheld clients. ToggleServer starts a listener and a
''' polling thread (ListenLoop), and each accepted connection is served on its own HandleClient
''' thread. HandleClient decodes a JSON envelope, checks the user, dispatches on the verb to a data
''' method that works through XPO sessions on the shared data layer, and writes back a
''' length-prefixed JSON reply. Log lines reach the grid through the LogMsg event, which is
''' marshalled to the UI thread.
''' </summary>
Public NotInheritable Class MainForm

    ''' <summary>
    ''' Created anew on every start in ToggleServer and read by ListenLoop on its own thread.
    ''' </summary>
    Private listener As TcpListener
    ''' <summary>
    ''' Cross-thread stop flag, set by the UI thread on stop, closing and exit and polled by
    ''' ListenLoop, so the loop ends within one 240 ms sleep after it turns true.
    ''' </summary>
    Private stopRequested As Boolean = False
    ''' <summary>
    ''' Touched only on the UI thread; it decides which branch ToggleServer takes.
    ''' </summary>
    Private serverRunning As Boolean = False
    ''' <summary>
    ''' Bound to LogGrid in the constructor and appended to only inside AddLogEntry on the UI
    ''' thread, after which the view is refreshed.
    ''' </summary>
    Private logEntries As List(Of synoTro.ClsLogEntry)
    ''' <summary>
    ''' Raised from client threads; AddLogEntry handles it and moves the work onto the UI thread.
    ''' </summary>
    Private Event LogMsg As LogHandler
    ''' <summary>
    ''' Held open for the form's lifetime; because it is created with DeleteOnClose, the lock file
    ''' disappears when this handle closes, which is what lets a later instance start.
    ''' </summary>
    Private lockFile As FileStream = Nothing
    ''' <summary>
    ''' Built lazily by GetDataLayer and shared by every session on every client thread.
    ''' </summary>
    Private Shared dataLayer As ThreadSafeDataLayer

    ''' <summary>
    ''' Signature used to re-enter AddLogEntry through Control.Invoke.
    ''' </summary>
    Private Delegate Sub LogCallback(remoteHost As String, description As String)
    Private Delegate Sub LogHandler(remoteHost As String, description As String)

    ''' <summary>
    ''' Single-instance check: deleting the lock file fails while another running instance still
    ''' holds it open, so a file that survives the delete attempt means another copy is running. In
    ''' that case the other instance is activated and this process ends; otherwise this instance
    ''' creates and holds its own lock.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Dim lockerFilename As String
        lockerFilename = IO.Path.Combine(AssemblyLoader.GetTempFolder(), My.Resources.ConnetorLockFile)
        If (IO.File.Exists(lockerFilename)) Then
            Try
                ' Errors are swallowed because the existence check that follows is what decides.
                IO.File.Delete(lockerFilename)
            Catch
            End Try
        End If
        If (IO.File.Exists(lockerFilename)) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.errAnotherInstance, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            SingleInstanceGuard.ActivateExistingInstance()
            Environment.Exit(0)
        Else
            ' The value 10 is only the FileStream buffer size; nothing is ever written to the
            ' file.
            lockFile = File.Create(lockerFilename, 10, IO.FileOptions.DeleteOnClose)
        End If
        logEntries = New List(Of synoTro.ClsLogEntry)
        ' Bound while still empty; later additions show up only after LogView.RefreshData in
        ' AddLogEntry.
        LogGrid.DataSource = logEntries
    End Sub

    ''' <summary>
    ''' Startup order: license notice, then a forced settings dialog when no server address is
    ''' stored, then an optional automatic server start.
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpdateTitle()
        Try
            ' Any exception from the license check is swallowed so the form still loads.
            If Not LicenseManager.IsActiveOrGrace() Then
                Dim cerr As UInteger
                cerr = LicenseManager.GetRemainingCount()
                Dim msgErr As String = My.Resources.errLicenseNotFound1 & cerr & My.Resources.errLicenseNotFound2
                ' With one remaining, the demo-ended text replaces the count message, but the
                ' title still gets the count; with 3 the message is errLicenseNotFound1 & "3" &
                ' errLicenseNotFound2.
                If cerr = 1 Then msgErr = My.Resources.errLicenseDemoEnded
                DevExpress.XtraEditors.XtraMessageBox.Show(msgErr, My.Resources.InfoLicense, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Text = Me.Text & My.Resources.pConnetorLicenseNotValid & cerr & My.Resources.gp1
            End If
        Catch

        End Try

        ' Loading continues whatever the dialog outcome; an address still blank is later replaced
        ' in ToggleServer by a fallback resource.
        If String.IsNullOrWhiteSpace(UserSettings.GetServerAddress()) Then
            DevExpress.XtraEditors.XtraMessageBox.Show(My.Resources.nasServerSetUpNotFound, My.Resources.gp1, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Using f As New SettingsForm
                f.ShowDialog(Me)
            End Using
        End If

        If (UserSettings.GetAutoStart()) Then
            ' Goes through the button's Click handler so an automatic start takes the same path as
            ' a manual click.
            StartStopButton.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Only the flag is raised; the listener itself is not stopped here, so ListenLoop leaves at
    ''' its next check.
    ''' </summary>
    Private Sub MainForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        stopRequested = True
    End Sub

    Private Sub UpdateTitle()
        Text = String.Format(My.Resources.TitleConnectorWindowString, My.Application.Info.Title, My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build, My.Application.Info.CompanyName)
    End Sub

    ''' <summary>
    ''' Flips the server between running and stopped; the button text, icon and status label follow
    ''' serverRunning.
    ''' </summary>
    Private Sub ToggleServer()
        If (serverRunning) Then
            ' The flag is set before Stop so ListenLoop exits instead of polling a stopped
            ' listener; any exception Stop causes inside the loop is swallowed there.
            stopRequested = True
            Try
                listener.Stop()
            Catch
            End Try
            serverRunning = False
            StartStopButton.Text = "Avvia / Riavvia il servizio"
            StartStopButton.ImageOptions.SvgImage = My.Resources.puntiVol
            StatusLabel.Text = "srv indirizzo ip"
        Else
            Try
                ' Cleared first so the new ListenLoop thread does not exit at once because an
                ' earlier stop left the flag set.
                stopRequested = False

                Dim srvIPAddressStr As String

                srvIPAddressStr = UserSettings.GetServerAddress()
                If String.IsNullOrWhiteSpace(srvIPAddressStr) Then
                    ' A blank address is replaced by a resource fallback; a string that
                    ' IPAddress.Parse cannot read throws FormatException, which the generic Catch
                    ' handles.
                    srvIPAddressStr = My.Resources.ipAnyAddres
                End If
                Dim srvIPAddress As IPAddress = IPAddress.Parse(srvIPAddressStr)

                listener = New TcpListener(srvIPAddress, UserSettings.GetServerPort())
                listener.Start()
                Dim myThread As New Thread(AddressOf ListenLoop)
                myThread.Start()
                ' Set only after Start succeeded, so a failed start leaves the form in its stopped
                ' state.
                serverRunning = True
                StartStopButton.Text = My.Resources.BtnStartStop
                StartStopButton.ImageOptions.SvgImage = My.Resources.pause
                ' Shows the stored address, which stays blank when the fallback was used.
                StatusLabel.Text = My.Resources.ServerRunningLabel & UserSettings.GetServerAddress() & My.Resources.Script1 & UserSettings.GetServerPort()

            Catch ex As SocketException
                ' Socket errors, such as a port already in use, get the connection-specific
                ' message.
                Dim clsEH As New synoTro.clsErrorHandler(My.Resources.lblErrorTitle, ex, My.Resources.lblErrorInitConnection)
                clsEH.handleError()
            Catch ex As Exception
                Dim clsEH As New synoTro.clsErrorHandler(My.Resources.lblErrorTitle, ex)
                clsEH.handleError()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Polls instead of blocking in AcceptTcpClient, so stopRequested is noticed even when no
    ''' connections arrive.
    ''' </summary>
    Private Sub ListenLoop()
        Try
            While (True)
                If (stopRequested) Then
                    Exit While
                End If
                If (listener.Pending()) Then
                    ' Pending was true, so this accept returns without waiting.
                    Dim client As TcpClient = listener.AcceptTcpClient()

                    Dim bgThread As New Thread(AddressOf HandleClient)
                    ' Each client is served on its own thread; HandleClient takes ownership of the
                    ' TcpClient and disposes it.
                    bgThread.Start(client)
                Else
                    ' The 240 ms gap bounds both the stop latency and the delay before a new
                    ' connection is accepted.
                    Threading.Thread.Sleep(240)
                End If
            End While
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Serves one request per connection: reads bytes until the delimiter text arrives, parses a
    ''' RequestEnvelope, authenticates, dispatches on Verb, and sends one reply framed as an 8-byte
    ''' length followed by UTF-8 JSON before closing.
    ''' </summary>
    Private Sub HandleClient(obj As Object)
        Try
            Using client As TcpClient = TryCast(obj, TcpClient)
                If Not client Is Nothing Then
                    Dim nwStream As NetworkStream = client.GetStream()

                    'La stringa terminata e delimitata con End of Transmission
                    Try
                        ' A VB array bound is the upper index, so this buffer is 1025 bytes and
                        ' chars is 1026; one decoded read always fits, since UTF-8 never yields
                        ' more chars than bytes.
                        Dim buffer(1024) As Byte
                        Dim nByteLetti As Integer = 0
                        ' A stateful Decoder keeps a multi-byte UTF-8 sequence that is split
                        ' across two reads intact instead of producing replacement characters.
                        Dim decoder As Decoder = Encoding.UTF8.GetDecoder()
                        Dim chars(buffer.Length) As Char

                        Dim incomingSB As New StringBuilder()

                        Do
                            nByteLetti = nwStream.Read(buffer, 0, buffer.Length)

                            ' The peer closed before the delimiter arrived: Exit Try jumps
                            ' straight to Finally, so no reply is sent.
                            If nByteLetti <= 0 Then
                                Exit Try
                            End If
                            incomingSB.Append(chars, 0, decoder.GetChars(buffer, 0, nByteLetti, chars, 0))
                        Loop While incomingSB.ToString.IndexOf(My.Resources.DelEOT) < 0

                        ' Every delimiter occurrence is removed, and any text after the first one
                        ' stays in the string handed to the JSON parser.
                        Dim idStr As String = incomingSB.ToString.Replace(My.Resources.DelEOT, String.Empty)
                        Dim request As RequestEnvelope = Nothing
                        Try
                            ' A body that deserializes to Nothing, such as "null", becomes an
                            ' empty envelope, which then fails login because its User is Nothing.
                            request = If(JsonConvert.DeserializeObject(Of RequestEnvelope)(idStr), New RequestEnvelope)
                        Catch ex As Exception
                            RaiseEvent LogMsg(client.Client.RemoteEndPoint.ToString, My.Resources.errUnknowCmd)
                            Dim clsEH As New synoTro.clsErrorHandler(My.Resources.errServerJson, ex, My.Resources.errDeserilizeFrom) With {.Log = idStr}
                            clsEH.handleError(True)
                            ' Malformed JSON ends the connection with no reply; the Using and
                            ' Finally blocks still dispose the client and the stream.
                            Exit Sub
                        End Try

                        Dim replyJson As String = String.Empty
                        Dim usrId As Guid = Guid.Empty
                        Try
                            ' A login exception is logged and leaves usrId empty, which the check
                            ' below treats as a failed login.
                            usrId = GetUserGuidFromLogin(request)

                        Catch ex As Exception
                            ' Errore di login
                            Dim clsEH As New synoTro.clsErrorHandler(My.Resources.errLoginFailed, ex, String.Empty)
                            clsEH.handleError(True)
                        End Try

                        ' The error reply is prepared here, and every case below checks usrId
                        ' again, so this reply is what gets sent whatever the verb.
                        If usrId = Guid.Empty Then
                            RaiseEvent LogMsg(client.Client.RemoteEndPoint.ToString, My.Resources.errLogin)
                            Dim reply As New ArticleRecord With {.esito = My.Resources.txtError, .errDesc = My.Resources.errLogin}
                            replyJson = JsonConvert.SerializeObject(reply)
                        End If
                        ' Verb is matched against resource strings; with a valid login but an
                        ' unmatched verb, replyJson stays empty and the client receives only a
                        ' zero length prefix.
                        Select Case request.Verb
                            Case My.Resources.cmdGetBarCodeDes
                                If usrId <> Guid.Empty Then
                                    replyJson = GetItemDataFromBarcodeJSON(request.Code)

                                    RaiseEvent LogMsg(client.Client.RemoteEndPoint.ToString, My.Resources.ReqItemFromBarCode & request.Code)
                                End If
                            Case My.Resources.cmdUploadSessionData
                                If usrId <> Guid.Empty Then
                                    ' Not wrapped like the other cases: an exception here reaches
                                    ' the outer Catch, so the client gets no reply and errMsg is
                                    ' logged.
                                    replyJson = SetSessionCounting(request)

                                    RaiseEvent LogMsg(client.Client.RemoteEndPoint.ToString, My.Resources.ReqUploadSessionCounted)
                                End If
                            Case My.Resources.cmdUploadCustomerData
                                If usrId <> Guid.Empty Then
                                    RaiseEvent LogMsg(client.Client.RemoteEndPoint.ToString, My.Resources.ReqUploadCustomer)

                                    Try
                                        ' A failure here is turned into an error reply that is
                                        ' still sent, plus a log line.
                                        replyJson = SetCustomerJson(request)
                                    Catch ex As Exception
                                        Dim clsEH As New synoTro.clsErrorHandler(My.Resources.errServerJson, ex, My.Resources.errDeserilizeFrom)
                                        clsEH.handleErrorSilently()

                                        replyJson = JsonConvert.SerializeObject(New ArticleRecord With {.esito = My.Resources.txtError, .errDesc = My.Resources.errWhileSavingClientRegistration})
                                        AddLogEntry(My.Resources.NewServerData, My.Resources.errWhileSavingClientRegistration)
                                    End Try

                                End If
                            Case My.Resources.cmdGetWebOrderList
                                If usrId <> Guid.Empty Then
                                    RaiseEvent LogMsg(client.Client.RemoteEndPoint.ToString, My.Resources.ReqDowloadWebOrderList)

                                    Try
                                        replyJson = GetWebOrderList()
                                    Catch ex As Exception
                                        Dim clsEH As New synoTro.clsErrorHandler(My.Resources.errServerJson, ex, My.Resources.errDeserilizeFrom)
                                        clsEH.handleErrorSilently()

                                        replyJson = JsonConvert.SerializeObject(New ArticleRecord With {.esito = My.Resources.txtError, .errDesc = My.Resources.errWhileReadingWebOrder})
                                        AddLogEntry(My.Resources.NewServerData, My.Resources.errWhileReadingWebOrder)
                                    End Try

                                End If
                            Case My.Resources.cmdGetDattDocData
                                If usrId <> Guid.Empty Then
                                    RaiseEvent LogMsg(client.Client.RemoteEndPoint.ToString, My.Resources.ReqDowloadDDTDetail)

                                    Try
                                        replyJson = GetWebOrderDetail(request.Code)
                                    Catch ex As Exception
                                        Dim clsEH As New synoTro.clsErrorHandler(My.Resources.errServerJson, ex, My.Resources.errDeserilizeFrom)
                                        clsEH.handleErrorSilently()

                                        replyJson = JsonConvert.SerializeObject(New ArticleRecord With {.esito = My.Resources.txtError, .errDesc = My.Resources.errWhileReadingWebOrder})
                                        AddLogEntry(My.Resources.NewServerData, My.Resources.errWhileReadingWebOrder)
                                    End Try

                                End If
                        End Select

                        Dim payload1 As Byte() = Encoding.UTF8.GetBytes(replyJson)
                        ' CLng makes the prefix 8 bytes in BitConverter's machine byte order; a
                        ' 10-byte reply becomes an 18-byte payload whose first 8 bytes encode 10.
                        Dim payloadLenght = BitConverter.GetBytes(CLng(payload1.Length))
                        Dim payload(payload1.Length + payloadLenght.Length - 1) As Byte

                        'copy payload and lenght to output
                        System.Buffer.BlockCopy(payloadLenght, 0, payload, 0, payloadLenght.Length)
                        System.Buffer.BlockCopy(payload1, 0, payload, payloadLenght.Length, payload1.Length)

                        ' invio
                        nwStream.Write(payload, 0, payload.Length)
                        client.Close()
                    Finally
                        If nwStream IsNot Nothing Then
                            nwStream.Dispose()
                        End If
                    End Try
                End If
            End Using
        Catch ex As Exception
            ' Catches everything not handled inside, including framing or write failures and
            ' exceptions from SetSessionCounting; the connection closes without a reply.
            Dim clsEH As New synoTro.clsErrorHandler(My.Resources.errServerJson, ex, My.Resources.errDeserilizeFrom)
            clsEH.handleErrorSilently()
            AddLogEntry(My.Resources.NewServerData, My.Resources.errMsg)
        End Try
    End Sub


    ''' <summary>
    ''' Replaces a counting session sent by the client in obj.Code as ReadingSession JSON. The
    ''' session keeps the client's gid, its readings are deleted and rebuilt from the payload, and
    ''' each reading's article is resolved when possible. Returns OK JSON, or error JSON carrying
    ''' the exception message when a reading fails to save.
    ''' </summary>
    Private Function SetSessionCounting(obj As RequestEnvelope) As String
        ' A null result fails at cs.gid below; in either case the exception propagates to
        ' HandleClient's outer handler.
        Dim cs = JsonConvert.DeserializeObject(Of ReadingSession)(obj.Code)

        Dim v As sessioneLettura = Nothing
        Dim laSessione As Session
        laSessione = New Session(GetDataLayer())

        Try

            ' The owner is looked up by user name; when none matches, a new session is created
            ' with ute set to Nothing.
            Dim lstaff As staff = laSessione.FindObject(Of staff)(CriteriaOperator.Parse(My.Resources.filter_sCode, obj.User.uName))

            ' The key is the client-generated gid, so sending the same session again updates it
            ' instead of creating a duplicate.
            v = laSessione.GetObjectByKey(Of sessioneLettura)(cs.gid)


            If v Is Nothing Then
                v = New sessioneLettura(laSessione)
                v.gid = cs.gid ' guid esistente
                v.dataCreazione = cs.dataCreazione 'creazione locale macchinetta
                v.ute = lstaff
            Else
                ' pulizia sessione lettura: elimino tutte le letture attuali

                laSessione.Delete(v.letture)
                laSessione.Save(v.letture)

            End If

            v.descrizione = cs.descrizione 'creazione locale macchinetta

            ' The modification date comes from the server clock, while the creation date keeps the
            ' device's value.
            v.dataUltimaModifica = Date.Now


            v.Save()

            ' Each Save below writes through this plain Session on its own, so when one reading
            ' fails, the session header and the readings saved before it stay stored and the error
            ' is returned.
            For Each ls As ReadingLine In cs.letture_sessione

                Dim nuovaLettura As New lettura(laSessione)
                Dim lart As articolo = Nothing
                'Cerco articolo a sistema se esistente
                If ls.gidArticolo <> Guid.Empty Then
                    lart = laSessione.GetObjectByKey(Of articolo)(ls.gidArticolo)
                Else
                    Dim idfilter As String
                    ' With idArticolo "" and bCode "800123", idfilter is "800123".
                    idfilter = IIf(String.IsNullOrWhiteSpace(ls.idArticolo), ls.bCode, ls.idArticolo)
                    lart = laSessione.FindObject(Of articolo)(CriteriaOperator.Parse(My.Resources.filter_idArtLike, idfilter))
                    ' se non trovato per articolo cerco per barcode
                    If lart Is Nothing Then
                        Using lcol As New XPCollection(Of cab)(laSessione)
                            lcol.Criteria = CriteriaOperator.Parse(My.Resources.filter_bCode_like, idfilter)
                            ' Only a unique barcode match is accepted; zero or several matches
                            ' leave the reading without an article.
                            If lcol.Count = 1 AndAlso lcol.Object(0).idArticolo IsNot Nothing Then
                                lart = lcol.Object(0).idArticolo
                            End If
                        End Using


                    End If
                End If
                If lart IsNot Nothing Then
                    nuovaLettura.articolo = lart
                Else
                    nuovaLettura.articolo = Nothing
                End If

                ' The reading keeps the client's gid and raw code fields even when no article was
                ' resolved, so unresolved readings are still stored.
                nuovaLettura.gid = ls.gid
                nuovaLettura.dataCreazione = ls.dataCreazione 'creazione locale macchinetta
                nuovaLettura.dataUltimaModifica = ls.dataUltimaModifica

                nuovaLettura.bCode = ls.bCode
                nuovaLettura.idArticolo = ls.idArticolo
                nuovaLettura.gidArticolo = ls.gidArticolo
                nuovaLettura.descrizione = ls.descrizione
                nuovaLettura.qta = ls.Quantity

                nuovaLettura.sessioneLettura = v

                Try
                    nuovaLettura.Save()

                Catch ex As Exception
                    ' Returning from inside the loop still runs Finally, which disposes the
                    ' session.
                    Return JsonConvert.SerializeObject(New ArticleRecord With {.esito = My.Resources.txtError, .errDesc = ex.Message})
                End Try
            Next

        Finally
            laSessione.Dispose()
        End Try


        Return JsonConvert.SerializeObject(New ArticleRecord With {.esito = My.Resources.txtOK})


    End Function
    ''' <summary>
    ''' Stores a customer registration taken from obj.Code. Unparsable or null JSON yields an error
    ''' reply; otherwise a new record is saved with a fresh gid, cliente set to Guid.Empty and
    ''' importato False, and OK is returned. Save exceptions propagate to the caller, which answers
    ''' with errWhileSavingClientRegistration.
    ''' </summary>
    Private Function SetCustomerJson(obj As RequestEnvelope) As String
        Dim cc As synoTro.clsCliente = Nothing
        Try
            cc = JsonConvert.DeserializeObject(Of synoTro.clsCliente)(obj.Code)
        Catch
        End Try
        If cc Is Nothing Then
            Return JsonConvert.SerializeObject(New ArticleRecord With {.esito = My.Resources.txtError})
        Else
            Dim laSessione As Session = New Session(GetDataLayer())
            Try

                ' Creation and modification dates are both set from the server clock at save time.
                Dim cls As New cliente_registrazione(laSessione) With {
                    .descrizione = cc.surName,
                    .nome = cc.name,
                    .dataNascita = cc.birthDate,
                    .email = cc.email,
                    .cellulare = cc.mobile,
                    .firma = cc.signature,
                    .dataCreazione = Date.Now,
                    .dataUltimaModifica = Date.Now,
                    .gid = Guid.NewGuid(),
                    .cliente = Guid.Empty,
                    .emailOK = cc.emailOK,
                    .mobileOK = cc.mobileOK,
                    .importato = False
                }

                cls.Save()
            Finally
                laSessione.Dispose()
            End Try

            Return JsonConvert.SerializeObject(New ArticleRecord With {.esito = My.Resources.txtOK})
        End If
    End Function

    ''' <summary>
    ''' Returns the staff gid only when both the user name and the password match; otherwise it
    ''' returns Guid.Empty. The lookup is first tried on a Session built without a data layer
    ''' argument and, if that throws, repeated on the shared data layer.
    ''' </summary>
    Private Function GetUserGuidFromLogin(obj As RequestEnvelope) As Guid
        Dim u As staff = Nothing
        Using usol As New Session()
            Try
                ' A missing User is logged with the serialized envelope and refused without any
                ' lookup.
                If obj.User IsNot Nothing Then
                    u = usol.FindObject(Of staff)(CriteriaOperator.Parse(My.Resources.filter_sCode, obj.User.uName))
                Else
                    'CODE NON VALIDO
                    Dim clsEH As New synoTro.clsErrorHandler(My.Resources.errWrongJson, Nothing) With {.Log = JsonConvert.SerializeObject(obj)}
                    clsEH.handleErrorSilently()
                    Return Guid.Empty
                End If
            Catch
                Using Sessione As New Session(GetDataLayer())
                    ' Reached only when the first lookup throws; if this retry fails too, the
                    ' exception leaves the method and HandleClient treats the login as failed.
                    u = Sessione.FindObject(Of staff)(CriteriaOperator.Parse(My.Resources.filter_sCode, obj.User.uName))
                End Using


            End Try

            If u Is Nothing Then
                Return Guid.Empty
            ElseIf u.passWord <> obj.User.Password Then
                Return Guid.Empty
            Else
                Return u.gid
            End If
        End Using
    End Function

    ''' <summary>
    ''' Looks up an article by scanned text, searching the barcode table first. One barcode hit
    ''' returns full article detail, and several return txtOKmore with the matching articles
    ''' serialized into errDesc. No barcode hit falls back to matching article codes, where one hit
    ''' gives detail and several give an error.
    ''' </summary>
    Private Function GetItemDataFromBarcodeJSON(bcode As String) As String
        Dim rr As New ArticleRecord

            Using Sessione As New Session(GetDataLayer())
                Using lcol As New XPCollection(Of cab)(Sessione)
                    lcol.Criteria = CriteriaOperator.Parse(My.Resources.filter_bCode_like, bcode)
                    If lcol.Count = 0 Then
                        Using lcoll_a As New XPCollection(Of articolo)(Sessione)
                            lcoll_a.Criteria = CriteriaOperator.Parse(My.Resources.filter_idArtLike, bcode)
                            If lcoll_a.Count = 0 Then
                                rr.esito = My.Resources.txtError
                                rr.errDesc = My.Resources.barCodeNotFound & bcode
                            ElseIf lcoll_a.Count = 1 Then
                                ' GetArticoloToCV reloads the article and builds the full detail
                                ' record, family list included.
                                rr = GetArticoloToCV(lcoll_a.Object(0))
                            Else
                                rr.esito = My.Resources.txtError
                                rr.errDesc = My.Resources.errMultiCodeFound
                            End If
                        End Using

                    ElseIf lcol.Count = 1 Then
                        If lcol.Object(0).idArticolo IsNot Nothing Then
                            rr = GetArticoloToCV(lcol.Object(0).idArticolo)
                        Else
                            rr.esito = My.Resources.txtError
                            rr.errDesc = My.Resources.errArticoleNotFound

                        End If
                    Else
                        ' Here errDesc carries a JSON list, not an error text; barcodes with no
                        ' article are skipped, so the list can be shorter than the hit count, or
                        ' even empty.
                        rr.esito = My.Resources.txtOKmore
                        Dim lItems As New List(Of ArticleFamilyItem)
                        For Each lcab As cab In lcol
                            If lcab.idArticolo IsNot Nothing Then
                                Dim nap As New ArticleFamilyItem
                                nap.itemId = lcab.idArticolo.idArticolo
                                nap.itemDesc = lcab.idArticolo.descrizione
                                If lcab.idArticolo.taglia IsNot Nothing Then
                                    nap.taglia = lcab.idArticolo.taglia.descrizione
                                End If
                                If lcab.idArticolo.colore IsNot Nothing Then
                                    nap.colore = lcab.idArticolo.colore.descrizione
                                End If
                                If lcab.idArticolo.coppa IsNot Nothing Then
                                    nap.coppa = lcab.idArticolo.coppa.descrizione
                                End If
                                nap.qta = lcab.idArticolo.esistenza
                                lItems.Add(nap)
                            End If
                        Next
                        rr.errDesc = JsonConvert.SerializeObject(lItems)

                    End If
                End Using
            End Using
        ' Only GetArticoloToCV returning Nothing leads to an empty reply string.
        If rr Is Nothing Then
            Return String.Empty
        Else
            Return JsonConvert.SerializeObject(rr)
        End If
    End Function

    ''' <summary>
    ''' Lists up to 20 web orders whose state is one of the configured values and whose field named
    ''' by filter_webOrder_elabDDt is null or empty, newest first by filter_webOrder_dateSort. The
    ''' orders go into the list field as an inner JSON string.
    ''' </summary>
    Private Function GetWebOrderList() As String
        Dim rr As New ArticleRecord
        Dim lr As New List(Of Order)
        Using Sessione As New Session(GetDataLayer())

            Using lcol As New XPCollection(Of webOrdine)(Sessione)
                Dim stRec As String = UserSettings.GetWebOrderStates()
                ' Default states, used when the setting is blank.
                Dim vStatOrd() As Integer = {0, 2}
                If Not String.IsNullOrWhiteSpace(stRec) Then

                    Dim lstInt As New List(Of Integer)
                    ' A setting of "1,3" gives states {1, 3}; a non-numeric entry throws, and the
                    ' caller answers with errWhileReadingWebOrder.
                    For Each add1 As String In stRec.Split(","c)
                        lstInt.Add(Convert.ToInt16(add1))
                    Next
                    vStatOrd = lstInt.ToArray
                End If

                lcol.Criteria = New GroupOperator(GroupOperatorType.And, New InOperator(My.Resources.filter_webOrder_stato, vStatOrd), New FunctionOperator(FunctionOperatorType.IsNullOrEmpty, {New OperandProperty(My.Resources.filter_webOrder_elabDDt)}))

                'previsto ordinamento opzionale da utente per ora è fisso
                lcol.Sorting.Add(New SortProperty(My.Resources.filter_webOrder_dateSort, DevExpress.Xpo.DB.SortingDirection.Descending))
                ' previsto massimo di ordini importabili ora è fisso
                lcol.TopReturnedObjects = 20

                For Each wo As webOrdine In lcol
                    Dim nwo As New Order
                    nwo.id = wo.id.ToString
                    nwo.totale = wo.totaleIvato
                    nwo.orderDate = wo.dataCreazione
                    nwo.nome = wo.nome
                    nwo.cognome = wo.cognome
                    nwo.City = wo.city
                    nwo.Key = wo.gid
                    lr.Add(nwo)
                Next
            End Using
        End Using
        rr.esito = My.Resources.txtOK

        ' Serialized separately, so the reply's list field holds JSON text nested inside the outer
        ' JSON.
        rr.list = JsonConvert.SerializeObject(lr)

        Return JsonConvert.SerializeObject(rr)
    End Function

    ''' <summary>
    ''' Returns the lines of one web order identified by its gid string, each with SKU, description
    ''' and quantity, plus the linked article's thumbnail and taglia, colore and coppa descriptions
    ''' when those exist.
    ''' </summary>
    Private Function GetWebOrderDetail(strwebOrderGid As String) As String
        Dim ddt As New ArticleRecord
        Using Sessione As New Session(GetDataLayer())
            ' A string that is not a GUID throws FormatException, and an unknown gid gives
            ' Nothing, which fails at righe; both surface in the caller's handler as
            ' errWhileReadingWebOrder.
            Dim mywo As webOrdine = Sessione.GetObjectByKey(Of webOrdine)(New System.Guid(strwebOrderGid))

            Dim lp As New List(Of ArticleFamilyItem)

            For Each ri As webOrdineRig In mywo.righe

                Dim a As New ArticleFamilyItem
                a.itemId = ri.sku
                a.itemDesc = ri.descrizione
                a.qta = ri.qta
                If ri.idArticolo IsNot Nothing Then
                    If ri.idArticolo.tImg IsNot Nothing Then
                        a.itemPic = ri.idArticolo.tImg
                    End If

                    If ri.idArticolo.taglia IsNot Nothing Then
                        a.taglia = ri.idArticolo.taglia.descrizione
                    End If
                    If ri.idArticolo.colore IsNot Nothing Then
                        a.colore = ri.idArticolo.colore.descrizione
                    End If
                    If ri.idArticolo.coppa IsNot Nothing Then
                        a.coppa = ri.idArticolo.coppa.descrizione
                    End If
                End If
                lp.Add(a)
            Next
            ddt.esito = My.Resources.txtOK
            ddt.list = JsonConvert.SerializeObject(lp)
        End Using
        Return JsonConvert.SerializeObject(ddt)
    End Function
    ''' <summary>
    ''' Builds the full detail reply for one article; passing Nothing returns Nothing.
    ''' </summary>
    Private Function GetArticoloToCV(ByRef a As articolo) As ArticleRecord
        If a Is Nothing Then
            Return Nothing
        Else
            ' Reload re-reads the object's values from the database, so stock and prices are
            ' current when the record is built.
            a.Session.Reload(a)
            Dim g As New ArticleRecord With {.esito = My.Resources.txtOK, .idArticolo = a.idArticolo, .gidArticolo = a.gid, .descrizione = a.descrizione, .qta = a.esistenza, .price = a.listinoVenditaIvato, .cost = a.prezzoAcquisto, .note = a.desEstesa}
            ' Image source order: the file under ImageTools' root folder when it exists, then the
            ' stored tImg only when that file is missing, and no image at all when imgFileName is
            ' blank, even if tImg is set.
            If Not String.IsNullOrWhiteSpace(a.imgFileName) Then
                Dim pathF As String = IO.Path.Combine(ImageTools.GetRootFolder(), a.imgFileName)
                If IO.File.Exists(pathF) Then
                    g.Immagine = IO.File.ReadAllBytes(pathF)
                    g.imageFileName = a.imgFileName
                Else
                    If a.tImg IsNot Nothing Then
                        g.Immagine = a.tImg
                        g.imageFileName = a.imgFileName


                    End If
                End If
            End If
            If a.taglia IsNot Nothing Then g.taglia = a.taglia.descrizione
            If a.colore IsNot Nothing Then g.colore = a.colore.descrizione
            If a.coppa IsNot Nothing Then g.coppa = a.coppa.descrizione
            Dim lListaArticoli As New List(Of ArticleFamilyItem)
            If a.famiglia IsNot Nothing Then
                ' Sibling articles of the same famiglia, with this article excluded by gid.
                For Each lrig As articolo In a.famiglia.articoli
                    If lrig.gid <> a.gid Then
                        Dim nap As New ArticleFamilyItem With {.itemId = lrig.idArticolo, .itemDesc = lrig.descrizione, .qta = lrig.esistenza}
                        If lrig.tImg IsNot Nothing Then
                            nap.itemPic = lrig.tImg
                        End If
                        If lrig.taglia IsNot Nothing Then
                            nap.taglia = lrig.taglia.descrizione
                        End If
                        If lrig.colore IsNot Nothing Then
                            nap.colore = lrig.colore.descrizione
                        End If
                        If lrig.coppa IsNot Nothing Then
                            nap.coppa = lrig.coppa.descrizione
                        End If
                        lListaArticoli.Add(nap)
                    End If

                Next
                ' Siblings are sorted by colore, then taglia; FamilyItems stays unset when the
                ' article has no famiglia.
                lListaArticoli = (From item In lListaArticoli Order By item.colore, item.taglia Select item).ToList
                g.FamilyItems = lListaArticoli
            End If
            Return g
        End If
    End Function

    Private Sub StartStopButton_Click(sender As Object, e As EventArgs) Handles StartStopButton.Click
        ToggleServer()
    End Sub
    ''' <summary>
    ''' Also raises the stop flag so ListenLoop ends.
    ''' </summary>
    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        stopRequested = True
        Application.Exit()
    End Sub

    Private Sub ConfigButton_Click(sender As Object, e As EventArgs) Handles ConfigButton.Click
        Using f As New SettingsForm
            f.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Handles LogMsg and direct calls from client threads. A call from another thread re-enters
    ''' this method through Invoke on the UI thread, which blocks the caller until the entry is
    ''' added. Exceptions, for example once the form is disposed, are swallowed.
    ''' </summary>
    Private Sub AddLogEntry(remoteHost As String, description As String) Handles Me.LogMsg
        Try
            If InvokeRequired Then
                Invoke(New LogCallback(AddressOf AddLogEntry), New Object() {remoteHost, description})
            Else

                Dim lne As New synoTro.ClsLogEntry
                lne.remoteHost = remoteHost
                lne.descrizione = description
                logEntries.Add(lne)
                LogView.RefreshData()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Returns the process-wide ThreadSafeDataLayer, creating it on the first call from the
    ''' connection string with schema creation off, so the tables must already exist. The metadata
    ''' dictionary is rebuilt on every call, but only the first call uses it.
    ''' </summary>
    Friend Shared Function GetDataLayer() As ThreadSafeDataLayer
        Dim dict As DevExpress.Xpo.Metadata.XPDictionary = New DevExpress.Xpo.Metadata.ReflectionDictionary()
        dict.CollectClassInfos(GetType(articolo).Assembly)
        If dataLayer Is Nothing Then
            Dim store As DevExpress.Xpo.DB.IDataStore = XpoDefault.GetConnectionProvider(Startup.GetConnectionString(), DevExpress.Xpo.DB.AutoCreateOption.SchemaAlreadyExists)
            dataLayer = New ThreadSafeDataLayer(dict, store)
        End If
        Return dataLayer
    End Function

End Class
