' Stands for the program maker's data-class library (CALTEVEX.COM.dati), written for this project on the XPO stand-in.
Imports DevExpress.Xpo

Namespace CALTEVEX.COM.dati

    ''' <summary>An article of the shop.</summary>
    Public Class articolo
        Inherits XPLiteObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        <Key>
        Public Property gid As Guid
        Public Property idArticolo As String
        Public Property descrizione As String
        Public Property desEstesa As String
        Public Property esistenza As Decimal
        Public Property listinoVenditaIvato As Decimal
        Public Property prezzoAcquisto As Decimal
        Public Property imgFileName As String
        Public Property tImg As Byte()

        Public Property taglia As taglia
            Get
                Return GetReference(Of taglia)("taglia")
            End Get
            Set(value As taglia)
                SetReference("taglia", value)
            End Set
        End Property

        Public Property colore As colore
            Get
                Return GetReference(Of colore)("colore")
            End Get
            Set(value As colore)
                SetReference("colore", value)
            End Set
        End Property

        Public Property coppa As coppa
            Get
                Return GetReference(Of coppa)("coppa")
            End Get
            Set(value As coppa)
                SetReference("coppa", value)
            End Set
        End Property

        Public Property famiglia As famiglia
            Get
                Return GetReference(Of famiglia)("famiglia")
            End Get
            Set(value As famiglia)
                SetReference("famiglia", value)
            End Set
        End Property
    End Class

End Namespace
