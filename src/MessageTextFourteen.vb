''' <summary>
''' ActivationException created only with its one built-in message text.
''' </summary>
Public NotInheritable Class MessageTextFourteen
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005397714))
    End Sub

End Class
