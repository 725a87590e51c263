''' <summary>
''' ActivationException carrying one fixed message set by its only constructor.
''' </summary>
Public NotInheritable Class MessageTextFifteen
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005400203))
    End Sub

End Class
