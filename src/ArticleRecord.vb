''' <summary>
''' Reply record sent to the reader as JSON: the outcome (esito, errDesc), an item with its family,
''' or a list serialized as JSON text.
''' </summary>
Public NotInheritable Class ArticleRecord

    Public Property esito As String

    Public Property errDesc As String

    Public Property list As String

    Public Property idArticolo As String

    Public Property gidArticolo As Guid

    Public Property descrizione As String

    Public Property qta As Decimal

    Public Property price As Decimal

    Public Property cost As Decimal

    Public Property note As String

    Public Property Immagine As Byte()

    Public Property imageFileName As String

    Public Property taglia As String

    Public Property colore As String

    Public Property coppa As String

    Public Property FamilyItems As List(Of ArticleFamilyItem)

End Class
