' Stands for the program maker's data-class library (CALTEVEX.COM.dati), written for this project on the XPO stand-in.
Imports DevExpress.Xpo

Namespace CALTEVEX.COM.dati

    ''' <summary>An order from the web shop; elabDDT stays empty (or NULL) until the order is processed.</summary>
    Public Class webOrdine
        Inherits XPLiteObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        <Key>
        Public Property gid As Guid
        Public Property id As Integer
        Public Property stato As Integer
        Public Property elabDDT As String
        Public Property dataCreazione As Date
        Public Property totaleIvato As Decimal
        Public Property nome As String
        Public Property cognome As String
        Public Property city As String

        <Association("webOrdine")>
        Public ReadOnly Property righe As XPCollection(Of webOrdineRig)
            Get
                Return GetCollection(Of webOrdineRig)("righe")
            End Get
        End Property
    End Class

End Namespace
