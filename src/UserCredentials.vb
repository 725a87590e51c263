''' <summary>
''' Holds uName and Password as plain, settable String properties.
''' </summary>
Public NotInheritable Class UserCredentials

    Public Property uName As String

    Public Property Password As String

End Class
