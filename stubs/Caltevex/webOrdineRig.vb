' Stands for the program maker's data-class library (CALTEVEX.COM.dati), written for this project on the XPO stand-in.
Imports DevExpress.Xpo

Namespace CALTEVEX.COM.dati

    ''' <summary>A line of a web order.</summary>
    Public Class webOrdineRig
        Inherits XPLiteObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        <Key>
        Public Property gid As Guid
        Public Property sku As String
        Public Property descrizione As String
        Public Property qta As Decimal

        Public Property idArticolo As articolo
            Get
                Return GetReference(Of articolo)("idArticolo")
            End Get
            Set(value As articolo)
                SetReference("idArticolo", value)
            End Set
        End Property

        Public Property webOrdine As webOrdine
            Get
                Return GetReference(Of webOrdine)("webOrdine")
            End Get
            Set(value As webOrdine)
                SetReference("webOrdine", value)
            End Set
        End Property
    End Class

End Namespace
