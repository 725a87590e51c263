''' <summary>
''' ActivationException with a fixed default message, plus a constructor taking any message text.
''' </summary>
Public Class MessageTextNine
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005401021))
    End Sub

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub

End Class
