''' <summary>
''' One item of a family list or of a web order's lines, sent inside an ArticleRecord.
''' </summary>
Public NotInheritable Class ArticleFamilyItem

    Public Property itemId As String

    Public Property itemDesc As String

    Public Property taglia As String

    Public Property colore As String

    Public Property coppa As String

    Public Property qta As Decimal

    Public Property itemPic As Byte()

End Class
