Imports CALTEVEX.COM.dati
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo

''' <summary>
''' A few rows of the shop, written once through the program's own data layer: a staff member, an
''' item family with size, colour and cup, and barcodes (one shared by two items).
''' </summary>
Friend Module ShopData

    Friend FirstItem, SecondItem As articolo
    Private seeded As Boolean = False

    Friend Sub Seed()
        TestEnvironment.Prepare()
        If seeded Then Return
        Using s As New Session(MainForm.GetDataLayer())
            Save(New staff(s) With {.gid = Guid.NewGuid(), .sCode = "anna", .passWord = "pw"})
            Dim family As New famiglia(s) With {.gid = Guid.NewGuid()}
            Save(family)
            Dim size As New taglia(s) With {.gid = Guid.NewGuid(), .descrizione = "M"}
            Dim colour As New colore(s) With {.gid = Guid.NewGuid(), .descrizione = "Rosso"}
            Dim cup As New coppa(s) With {.gid = Guid.NewGuid(), .descrizione = "B"}
            Save(size) : Save(colour) : Save(cup)
            FirstItem = New articolo(s) With {.gid = Guid.NewGuid(), .idArticolo = "ART-1", .descrizione = "Reggiseno", .esistenza = 4D, .listinoVenditaIvato = 29.9D,
                .imgFileName = "art1.png", .tImg = {1, 2, 3}, .taglia = size, .colore = colour, .coppa = cup, .famiglia = family}
            SecondItem = New articolo(s) With {.gid = Guid.NewGuid(), .idArticolo = "ART-2", .descrizione = "Slip", .esistenza = 7D, .taglia = size, .famiglia = family}
            Save(FirstItem) : Save(SecondItem)
            Save(New cab(s) With {.gid = Guid.NewGuid(), .bCode = "800001", .idArticolo = FirstItem})
            Save(New cab(s) With {.gid = Guid.NewGuid(), .bCode = "800002", .idArticolo = FirstItem})
            Save(New cab(s) With {.gid = Guid.NewGuid(), .bCode = "800002", .idArticolo = SecondItem})
        End Using
        seeded = True
    End Sub

    Private Sub Save(obj As XPLiteObject)
        obj.Save()
    End Sub

    ''' <summary>
    ''' The rows of T whose property equals value, read back from the database.
    ''' </summary>
    Friend Function Rows(Of T As XPLiteObject)(propertyName As String, value As Object) As List(Of T)
        Using s As New Session(MainForm.GetDataLayer())
            Using found As New XPCollection(Of T)(s)
                found.Criteria = CriteriaOperator.Parse(propertyName & " = ?", value)
                Return found.Cast(Of T).ToList()
            End Using
        End Using
    End Function

End Module
