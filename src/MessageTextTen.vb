''' <summary>
''' ActivationException subclass constructed only with its own fixed message.
''' </summary>
Public NotInheritable Class MessageTextTen
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005399625))
    End Sub

End Class
