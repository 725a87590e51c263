Imports CALTEVEX.COM.dati
Imports DevExpress.Xpo
Imports Newtonsoft.Json

''' <summary>
''' The connector service as a reader uses it: the main window's start and stop, and the five
''' requests against the test database.
''' </summary>
Public Class ServiceTests

    <Fact>
    Public Sub StartAndStopOpenAndCloseTheSocket()
        Using service As New ServiceWindow(False)
            Dim form As MainForm = service.Form
            Assert.Throws(Of Net.Sockets.SocketException)(Sub() Call New Net.Sockets.TcpClient("127.0.0.1", service.Port).Dispose())

            form.StartStopButton.PerformClick()
            Assert.Equal(Res.ServerRunningLabel & "127.0.0.1" & Res.Script1 & service.Port, form.StatusLabel.Text)
            Assert.Equal(Res.BtnStartStop, form.StartStopButton.Text)
            Call New Net.Sockets.TcpClient("127.0.0.1", service.Port).Dispose()

            form.StartStopButton.PerformClick()
            Assert.Equal("srv indirizzo ip", form.StatusLabel.Text)
            Assert.Throws(Of Net.Sockets.SocketException)(Sub() Call New Net.Sockets.TcpClient("127.0.0.1", service.Port).Dispose())
        End Using
    End Sub

    <Fact>
    Public Sub StartOnABusyPortShowsTheErrorReport()
        Using service As New ServiceWindow(False), busy As New Net.Sockets.TcpClient()
            busy.Client.Bind(New Net.IPEndPoint(Net.IPAddress.Loopback, service.Port))
            busy.Client.Listen(1)
            service.Form.StartStopButton.PerformClick()
            Dim report As ErrorReportForm = Application.OpenForms.OfType(Of ErrorReportForm).Single()
            report.Close()
            Assert.Equal("srv indirizzo ip", service.Form.StatusLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartWithoutAddressOpensTheSettings()
        Using service As New ServiceWindow(False, String.Empty)
            Assert.Contains(Res.nasServerSetUpNotFound, service.Closer.Texts())
            Assert.Contains("SettingsForm|", service.Closer.Texts())
        End Using
    End Sub

    <Fact>
    Public Sub LogInNeedsTheStaffPassword()
        Using service As New ServiceWindow(True)
            Dim reply As ArticleRecord = Reader.Ask(service.Port, Res.cmdGetBarCodeDes, "800001", "anna", "sbagliata")
            Assert.Equal(Res.txtError, reply.esito)
            Assert.Equal(Res.errLogin, reply.errDesc)
            reply = Reader.Ask(service.Port, Res.cmdGetBarCodeDes, "800001", "nessuno", "pw")
            Assert.Equal(Res.errLogin, reply.errDesc)
            reply = Reader.Ask(service.Port, Res.cmdGetBarCodeDes, "800001", Nothing, Nothing)
            Assert.Equal(Res.errLogin, reply.errDesc)
        End Using
    End Sub

    <Fact>
    Public Sub ItemLookUpByBarcodeOrCode()
        Using service As New ServiceWindow(True)
            Dim one As ArticleRecord = service.Ask(Res.cmdGetBarCodeDes, "800001")
            Assert.Equal(Res.txtOK, one.esito)
            Assert.Equal("ART-1", one.idArticolo)
            Assert.Equal(ShopData.FirstItem.gid, one.gidArticolo)
            Assert.Equal(29.9D, one.price)
            Assert.Equal(New Byte() {1, 2, 3}, one.Immagine)
            Assert.Equal("M", one.taglia)
            Assert.Equal("Rosso", one.colore)
            Assert.Equal("B", one.coppa)
            Assert.Equal({"ART-2"}, one.FamilyItems.Select(Function(i) i.itemId))

            Assert.Equal("Slip", service.Ask(Res.cmdGetBarCodeDes, "ART-2").descrizione)

            Dim several As ArticleRecord = service.Ask(Res.cmdGetBarCodeDes, "800002")
            Assert.Equal(Res.txtOKmore, several.esito)
            Dim items As List(Of ArticleFamilyItem) = JsonConvert.DeserializeObject(Of List(Of ArticleFamilyItem))(several.errDesc)
            Assert.Equal({"ART-1", "ART-2"}, items.Select(Function(i) i.itemId).OrderBy(Function(i) i))

            Dim none As ArticleRecord = service.Ask(Res.cmdGetBarCodeDes, "999")
            Assert.Equal(Res.txtError, none.esito)
            Assert.Equal(Res.barCodeNotFound & "999", none.errDesc)

            Dim grid As DataGridView = service.Form.LogGrid.Controls.OfType(Of DataGridView).Single()
            PumpUntil(Function() grid.Rows.Count = 4)
            Assert.Equal(Res.ReqItemFromBarCode & "999", grid.Rows(3).Cells("descrizione").Value)
            Assert.Equal("127.0.0.1", CStr(grid.Rows(3).Cells("remoteHost").Value).Split(":"c)(0))
        End Using
    End Sub

    <Fact>
    Public Sub ReadingSessionIsStoredAndReplacedWhenSentAgain()
        Using service As New ServiceWindow(True)
            Dim reading As New ReadingSession With {.descrizione = "Inventario", .letture_sessione = New List(Of ReadingLine) From {
                New ReadingLine With {.gidArticolo = ShopData.FirstItem.gid, .Quantity = 2D},
                New ReadingLine With {.idArticolo = "ART-2", .Quantity = 1D},
                New ReadingLine With {.bCode = "800001", .Quantity = 3D}}}
            Assert.Equal(Res.txtOK, service.Ask(Res.cmdUploadSessionData, JsonConvert.SerializeObject(reading)).esito)

            Dim stored As sessioneLettura = ShopData.Rows(Of sessioneLettura)("gid", reading.gid).Single()
            Assert.Equal("Inventario", stored.descrizione)
            Assert.Equal("anna", stored.ute.sCode)
            Dim lines As List(Of lettura) = stored.letture.Cast(Of lettura).OrderBy(Function(l) l.qta).ToList()
            Assert.Equal({"ART-2", "ART-1", "ART-1"}, lines.Select(Function(l) l.articolo.idArticolo))

            reading.letture_sessione = New List(Of ReadingLine) From {New ReadingLine With {.bCode = "nessuno", .Quantity = 5D}}
            service.Ask(Res.cmdUploadSessionData, JsonConvert.SerializeObject(reading))
            Dim replaced As lettura = stored.letture.Cast(Of lettura).Single()
            Assert.Equal(5D, replaced.qta)
            Assert.Null(replaced.articolo)
        End Using
    End Sub

    <Fact>
    Public Sub CustomerRegistrationIsStored()
        Using service As New ServiceWindow(True)
            Dim customer As New clsCliente With {.name = "Maria", .surName = "Rossi", .email = "maria@example.com", .mobile = "333", .birthDate = New Date(1990, 5, 1), .emailOK = True, .signature = {9, 8}}
            Assert.Equal(Res.txtOK, service.Ask(Res.cmdUploadCustomerData, JsonConvert.SerializeObject(customer)).esito)
            Dim row As cliente_registrazione = ShopData.Rows(Of cliente_registrazione)("email", "maria@example.com").Single()
            Assert.Equal("Rossi", row.descrizione)
            Assert.Equal("Maria", row.nome)
            Assert.Equal(New Date(1990, 5, 1), row.dataNascita)
            Assert.True(row.emailOK)
            Assert.False(row.mobileOK)
            Assert.Equal(New Byte() {9, 8}, row.firma)

            customer = New clsCliente With {.name = "Niccolò", .email = "niccolo@example.com"}
            service.Ask(Res.cmdUploadCustomerData, JsonConvert.SerializeObject(customer))
            Assert.Equal("Niccolò", ShopData.Rows(Of cliente_registrazione)("email", "niccolo@example.com").Single().nome)

            Assert.Equal(Res.txtError, service.Ask(Res.cmdUploadCustomerData, "non json").esito)
        End Using
    End Sub

    <Fact>
    Public Sub WebOrdersListAndLines()
        Using service As New ServiceWindow(True)
            Dim open As webOrdine
            Using s As New Session(MainForm.GetDataLayer())
                open = New webOrdine(s) With {.gid = Guid.NewGuid(), .id = 101, .stato = 0, .nome = "Maria", .totaleIvato = 59.8D, .dataCreazione = Date.Today}
                open.Save()
                Call New webOrdine(s) With {.gid = Guid.NewGuid(), .id = 102, .stato = 2, .elabDDT = "DDT-1", .dataCreazione = Date.Today}.Save()
                Call New webOrdine(s) With {.gid = Guid.NewGuid(), .id = 103, .stato = 5, .dataCreazione = Date.Today.AddDays(-1)}.Save()
                Call New webOrdineRig(s) With {.gid = Guid.NewGuid(), .sku = "ART-1", .qta = 2D, .idArticolo = ShopData.FirstItem, .webOrdine = open}.Save()
            End Using

            UserSettings.SetWebOrderStates(String.Empty)
            Dim list As ArticleRecord = service.Ask(Res.cmdGetWebOrderList, String.Empty)
            Assert.Equal(Res.txtOK, list.esito)
            Dim orders As List(Of Order) = JsonConvert.DeserializeObject(Of List(Of Order))(list.list)
            Assert.Equal({"101"}, orders.Select(Function(o) o.id))
            Assert.Equal(open.gid, orders(0).Key)

            UserSettings.SetWebOrderStates("0, 5")
            orders = JsonConvert.DeserializeObject(Of List(Of Order))(service.Ask(Res.cmdGetWebOrderList, String.Empty).list)
            Assert.Equal({"101", "103"}, orders.Select(Function(o) o.id))

            Dim lines As List(Of ArticleFamilyItem) = JsonConvert.DeserializeObject(Of List(Of ArticleFamilyItem))(service.Ask(Res.cmdGetDattDocData, open.gid.ToString()).list)
            Assert.Equal("ART-1", lines.Single().itemId)
            Assert.Equal("Rosso", lines.Single().colore)
            Assert.Equal(Res.txtError, service.Ask(Res.cmdGetDattDocData, Guid.NewGuid().ToString()).esito)
        End Using
    End Sub

End Class
