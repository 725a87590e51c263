''' <summary>
''' ActivationException whose parameterless constructor supplies one fixed message text.
''' </summary>
Public NotInheritable Class MessageTextEight
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005398438))
    End Sub

End Class
