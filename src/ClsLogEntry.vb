''' <summary>
''' Data holder whose dataOra defaults to local DateTime.Now when the object is created, alongside
''' remoteHost and descrizione text.
''' </summary>
Public Class ClsLogEntry
    Public Property dataOra As DateTime = DateTime.Now
    Public Property remoteHost As String
    Public Property descrizione As String
End Class
