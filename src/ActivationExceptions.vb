''' <summary>
''' Four sealed ActivationException subclasses, each with only a parameterless constructor that
''' hands a fixed resource lookup to the base constructor, so each failure case can be raised or
''' caught by its own type.
''' </summary>
Public NotInheritable Class ResourceStringOne
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005400482))
    End Sub
End Class

Public NotInheritable Class ResourceStringTwo
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005400832))
    End Sub
End Class

Public NotInheritable Class ResourceStringThree
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005400176))
    End Sub
End Class

Public NotInheritable Class ResourceStringFour
    Inherits ActivationException

    Public Sub New()
        MyBase.New(ResourceStrings.dy(2005399567))
    End Sub
End Class
