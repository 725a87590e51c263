''' <summary>
''' ActivationException subclass raised with a single fixed message, no arguments.
''' </summary>
Public NotInheritable Class MessageTextEleven
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005395971))
    End Sub

End Class
