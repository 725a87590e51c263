''' <summary>
''' MessageTextNine subclass that passes its own fixed message to that base.
''' </summary>
Public NotInheritable Class MessageTextTwelve
    Inherits MessageTextNine

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005401228))
    End Sub

End Class
