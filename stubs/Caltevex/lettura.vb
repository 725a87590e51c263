' Stands for the program maker's data-class library (CALTEVEX.COM.dati), written for this project on the XPO stand-in.
Imports DevExpress.Xpo

Namespace CALTEVEX.COM.dati

    ''' <summary>One line of a reading session.</summary>
    Public Class lettura
        Inherits XPLiteObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        <Key>
        Public Property gid As Guid
        Public Property bCode As String
        Public Property idArticolo As String
        Public Property gidArticolo As Guid
        Public Property descrizione As String
        Public Property qta As Decimal
        Public Property dataCreazione As Date
        Public Property dataUltimaModifica As Date

        Public Property articolo As articolo
            Get
                Return GetReference(Of articolo)("articolo")
            End Get
            Set(value As articolo)
                SetReference("articolo", value)
            End Set
        End Property

        Public Property sessioneLettura As sessioneLettura
            Get
                Return GetReference(Of sessioneLettura)("sessioneLettura")
            End Get
            Set(value As sessioneLettura)
                SetReference("sessioneLettura", value)
            End Set
        End Property
    End Class

End Namespace
