''' <summary>
''' ActivationException whose sole constructor supplies one fixed message text.
''' </summary>
Public NotInheritable Class MessageTextThree
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005399282))
    End Sub

End Class
