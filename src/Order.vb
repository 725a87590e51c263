''' <summary>
''' Plain property bag: String id, nome and cognome, Decimal totale, City, Guid Key, orderDate.
''' </summary>
Public NotInheritable Class Order

    Public Property id As String

    Public Property totale As Decimal

    Public Property nome As String

    Public Property cognome As String

    Public Property City As String

    Public Property Key As Guid

    Public Property orderDate As DateTime

End Class
