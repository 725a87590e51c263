''' <summary>
''' Record with a new random gid and local-time creation and modification stamps. letture_sessione
''' is never created here, so it stays Nothing until assigned.
''' </summary>
Friend NotInheritable Class ReadingSession

    Public Sub New()
        gid = Guid.NewGuid()
        dataCreazione = DateTime.Now
        dataUltimaModifica = DateTime.Now
    End Sub

    Public Property gid As Guid

    Public Property descrizione As String

    Public Property dataCreazione As DateTime

    Public Property dataUltimaModifica As DateTime

    Public Property SentCount As Integer

    Public Property letture_sessione As List(Of ReadingLine)

End Class
