' Stands for the program maker's data-class library (CALTEVEX.COM.dati), written for this project on the XPO stand-in.
Imports DevExpress.Xpo

Namespace CALTEVEX.COM.dati

    ''' <summary>A reading session uploaded by a barcode reader.</summary>
    Public Class sessioneLettura
        Inherits XPLiteObject

        Public Sub New(session As Session)
            MyBase.New(session)
        End Sub

        <Key>
        Public Property gid As Guid
        Public Property descrizione As String
        Public Property dataCreazione As Date
        Public Property dataUltimaModifica As Date

        Public Property ute As staff
            Get
                Return GetReference(Of staff)("ute")
            End Get
            Set(value As staff)
                SetReference("ute", value)
            End Set
        End Property

        <Association("sessioneLettura")>
        Public ReadOnly Property letture As XPCollection(Of lettura)
            Get
                Return GetCollection(Of lettura)("letture")
            End Get
        End Property
    End Class

End Namespace
