Imports System.IO

''' <summary>
''' Program entry point, and the database connection string read from the data file.
''' </summary>
Friend Module Startup

    Public Sub Main()
        SingleInstanceGuard.RunWithForm(New MainForm())
    End Sub

    ''' <summary>
    ''' The data file at AppPaths.GetActiveDataFilePath holds one connection string as plain text.
    ''' </summary>
    Friend Function GetConnectionString() As String
        Return File.ReadAllText(AppPaths.GetActiveDataFilePath()).Trim()
    End Function

End Module
