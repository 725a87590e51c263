' Stands for the program maker's data-class library (CALTEVEX.COM.dati), written for this project on the XPO stand-in.
Imports DevExpress.Xpo

Namespace CALTEVEX.COM.dati

    ''' <summary>A customer registration taken on a barcode reader.</summary>
    Public Class cliente_registrazione
        Inherits XPLiteObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        <Key>
        Public Property gid As Guid
        Public Property descrizione As String
        Public Property nome As String
        Public Property dataNascita As Date
        Public Property email As String
        Public Property cellulare As String
        Public Property firma As Byte()
        Public Property emailOK As Boolean
        Public Property mobileOK As Boolean
        Public Property cliente As Guid
        Public Property importato As Boolean
        Public Property dataCreazione As Date
        Public Property dataUltimaModifica As Date
    End Class

End Namespace
