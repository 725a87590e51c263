''' <summary>
''' Base of every licensing failure that ProductActivator raises.
''' </summary>
Public Class ActivationException
    Inherits Exception

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub

End Class

' The failures below that ProductActivator and EntryForm tell apart by type; none has a text of its own.

Public NotInheritable Class InvalidHandleException
    Inherits ActivationException
End Class

Public NotInheritable Class AccessDeniedException
    Inherits ActivationException
End Class

Public NotInheritable Class ActivationLimitException
    Inherits ActivationException
End Class

Public NotInheritable Class ActivationServerException
    Inherits ActivationException
End Class

Public NotInheritable Class FeatureNotFoundException
    Inherits ActivationException
End Class

Public NotInheritable Class ProductKeyRevokedException
    Inherits ActivationException
End Class

Public NotInheritable Class LicenseDialog
    Inherits ActivationException
End Class

Public NotInheritable Class ProductDialog
    Inherits ActivationException
End Class

Public NotInheritable Class ReportDialog
    Inherits ActivationException
End Class
