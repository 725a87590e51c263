' Stand-in for DevExpress XPO, written for this project: the data store that hands SQL to Npgsql.
Imports Npgsql

Namespace DevExpress.Xpo.DB

    ''' <summary>Only SchemaAlreadyExists: the stand-in never creates tables (see db/schema.sql).</summary>
    Public Enum AutoCreateOption
        SchemaAlreadyExists
    End Enum

    Public Enum SortingDirection
        Ascending
        Descending
    End Enum

    Public Interface IDataStore
        ReadOnly Property AutoCreateOption As AutoCreateOption
    End Interface

    ''' <summary>A PostgreSQL database reached through Npgsql; every call opens a new pooled connection.</summary>
    Friend NotInheritable Class NpgsqlDataStore
        Implements IDataStore

        Private ReadOnly connectionString As String
        Private ReadOnly createOption As AutoCreateOption

        Public Sub New(npgsqlConnectionString As String, autoCreateOption As AutoCreateOption)
            connectionString = npgsqlConnectionString
            createOption = autoCreateOption
        End Sub

        Public ReadOnly Property AutoCreateOption As AutoCreateOption Implements IDataStore.AutoCreateOption
            Get
                Return createOption
            End Get
        End Property

        Public Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(connectionString)
            connection.Open()
            Return connection
        End Function

    End Class

End Namespace
