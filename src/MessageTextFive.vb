''' <summary>
''' ActivationException whose only constructor passes a fixed message upward.
''' </summary>
Public NotInheritable Class MessageTextFive
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005397626))
    End Sub

End Class
