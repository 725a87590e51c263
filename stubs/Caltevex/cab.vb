' Stands for the program maker's data-class library (CALTEVEX.COM.dati), written for this project on the XPO stand-in.
Imports DevExpress.Xpo

Namespace CALTEVEX.COM.dati

    ''' <summary>A barcode of an article.</summary>
    Public Class cab
        Inherits XPLiteObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        <Key>
        Public Property gid As Guid
        Public Property bCode As String

        Public Property idArticolo As articolo
            Get
                Return GetReference(Of articolo)("idArticolo")
            End Get
            Set(value As articolo)
                SetReference("idArticolo", value)
            End Set
        End Property
    End Class

End Namespace
