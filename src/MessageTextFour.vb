''' <summary>
''' ActivationException subclass with a fixed message and no other members.
''' </summary>
Public NotInheritable Class MessageTextFour
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005398735))
    End Sub

End Class
