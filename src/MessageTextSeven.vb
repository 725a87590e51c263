''' <summary>
''' ActivationException subclass that always carries the same fixed message.
''' </summary>
Public NotInheritable Class MessageTextSeven
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005396043))
    End Sub

End Class
