' Stands for the program maker's data-class library (CALTEVEX.COM.dati), written for this project on the XPO stand-in.
Imports DevExpress.Xpo

Namespace CALTEVEX.COM.dati

    ''' <summary>A family of articles (the same model in several sizes and colours).</summary>
    Public Class famiglia
        Inherits XPLiteObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        <Key>
        Public Property gid As Guid

        <Association("famiglia")>
        Public ReadOnly Property articoli As XPCollection(Of articolo)
            Get
                Return GetCollection(Of articolo)("articoli")
            End Get
        End Property
    End Class

End Namespace
