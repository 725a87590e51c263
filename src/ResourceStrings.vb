Imports System.Globalization

''' <summary>
''' The code's hidden string table. This build decodes nothing and holds no text: dy returns the
''' id's decimal digits, so every key, folder and file name built from it is stable.
''' </summary>
Friend NotInheritable Class ResourceStrings

    Friend Shared Function dy(id As Integer) As String
        Return id.ToString(CultureInfo.InvariantCulture)
    End Function

End Class
