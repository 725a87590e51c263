' Stand-in for DevExpress XPO, written for this project: XPO's connection strings turned into Npgsql ones.
Imports System.Data.Common
Imports DevExpress.Xpo.DB
Imports Npgsql

Namespace DevExpress.Xpo

    Public NotInheritable Class XpoDefault

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Takes XPO's form "XpoProvider=Postgres;Server=...;Port=...;User ID=...;Password=...;Database=...".
        ''' Server, Port, User ID, Password and Database are keywords Npgsql knows; XpoProvider is dropped.
        ''' </summary>
        Public Shared Function GetConnectionProvider(connectionString As String, autoCreateOption As AutoCreateOption) As IDataStore
            Dim xpoParts As New DbConnectionStringBuilder() With {.ConnectionString = connectionString}
            Dim npgsqlParts As New NpgsqlConnectionStringBuilder()
            For Each keyword As String In xpoParts.Keys
                If String.Equals(keyword, "XpoProvider", StringComparison.OrdinalIgnoreCase) Then
                    If Not String.Equals(CStr(xpoParts(keyword)), "Postgres", StringComparison.OrdinalIgnoreCase) Then
                        Throw New NotSupportedException("Only XpoProvider=Postgres is supported.")
                    End If
                Else
                    npgsqlParts(keyword) = xpoParts(keyword)
                End If
            Next
            Return New NpgsqlDataStore(npgsqlParts.ConnectionString, autoCreateOption)
        End Function

    End Class

End Namespace
