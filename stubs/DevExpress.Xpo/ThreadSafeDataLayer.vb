' Stand-in for DevExpress XPO, written for this project: the data layer shared by all threads.
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.Metadata
Imports Npgsql

Namespace DevExpress.Xpo

    ''' <summary>
    ''' Holds no connection of its own: each operation opens a new one (Npgsql pools them),
    ''' so several threads may use it at once.
    ''' </summary>
    Public NotInheritable Class ThreadSafeDataLayer
        Implements IDisposable

        Private ReadOnly store As NpgsqlDataStore
        Private disposed As Boolean

        Public Sub New(dictionary As XPDictionary, provider As IDataStore)
            store = TryCast(provider, NpgsqlDataStore)
            If dictionary Is Nothing OrElse store Is Nothing Then
                Throw New ArgumentException("A dictionary and a store from XpoDefault.GetConnectionProvider are required.")
            End If
            Me.Dictionary = dictionary
        End Sub

        Public ReadOnly Property Dictionary As XPDictionary

        Friend Function OpenConnection() As NpgsqlConnection
            If disposed Then Throw New ObjectDisposedException(NameOf(ThreadSafeDataLayer))
            Return store.OpenConnection()
        End Function

        ''' <summary>After this the layer opens no more connections.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            disposed = True
        End Sub

    End Class

End Namespace
