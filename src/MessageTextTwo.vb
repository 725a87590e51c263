''' <summary>
''' ActivationException subclass whose constructor always passes the same message.
''' </summary>
Public NotInheritable Class MessageTextTwo
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005401538))
    End Sub

End Class
