''' <summary>
''' Request body made of a Verb, a Code and the User2 credentials.
''' </summary>
Friend NotInheritable Class RequestEnvelope

    Public Property Verb As String

    Public Property Code As String

    Public Property User As User2

End Class
