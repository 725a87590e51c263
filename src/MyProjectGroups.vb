Friend Module MyProjectGroups

    ''' <summary>
    ''' The running application's My.Application object (Info gives title, version and company).
    ''' </summary>
    Friend Function GetSecondInstance() As My.MyApplication
        Return My.Application
    End Function

End Module
