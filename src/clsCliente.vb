' Plain data holder with Option Strict: name, surName, birthDate, email and mobile with an OK flag
' each, and signature bytes.
Option Explicit On
Option Strict On

Public Class clsCliente

    Public Property name As String
    Public Property surName As String
    Public Property birthDate As DateTime
    Public Property email As String
    Public Property mobile As String
    Public Property signature As Byte()
    Public Property mobileOK As Boolean
    Public Property emailOK As Boolean

End Class
