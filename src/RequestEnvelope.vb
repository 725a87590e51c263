''' <summary>
''' Request body made of a Verb, a Code and the user's credentials.
''' </summary>
Friend NotInheritable Class RequestEnvelope

    Public Property Verb As String

    Public Property Code As String

    Public Property User As UserCredentials

End Class
