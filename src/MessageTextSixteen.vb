''' <summary>
''' ActivationException whose only constructor passes a constant message to the base.
''' </summary>
Public NotInheritable Class MessageTextSixteen
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005397654))
    End Sub

End Class
