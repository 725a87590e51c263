''' <summary>
''' ActivationException with one fixed message supplied by its constructor.
''' </summary>
Public NotInheritable Class MessageTextSix
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005399081))
    End Sub

End Class
