''' <summary>
''' Record whose constructor gives a new random gid and stamps dataCreazione and dataUltimaModifica
''' with local time. The other properties, idSessione and gidArticolo included, keep default values
''' until assigned.
''' </summary>
Friend NotInheritable Class ReadingLine

    Public Sub New()
        gid = Guid.NewGuid()
        dataCreazione = DateTime.Now
        dataUltimaModifica = DateTime.Now
    End Sub

    Public Property gid As Guid

    Public Property bCode As String

    Public Property Quantity As Decimal

    Public Property idArticolo As String

    Public Property gidArticolo As Guid

    Public Property descrizione As String

    Public Property dataCreazione As DateTime

    Public Property dataUltimaModifica As DateTime

    Public Property idSessione As Guid

End Class
