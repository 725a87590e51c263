' Stand-in for DevExpress XPO, written for this project: a queried collection of persistent objects.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB

Namespace DevExpress.Xpo

    Public NotInheritable Class SortProperty

        Public Sub New(propertyName As String, direction As SortingDirection)
            Me.PropertyName = propertyName
            Me.Direction = direction
        End Sub

        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property Direction As SortingDirection

    End Class

    ''' <summary>Loads its objects on first use (Count, Object, For Each), after Criteria, Sorting and TopReturnedObjects are set.</summary>
    Public NotInheritable Class XPCollection(Of T As XPLiteObject)
        Implements IEnumerable(Of T), IDisposable

        Private ReadOnly owner As Session
        Private loaded As List(Of T)
        Private filter As CriteriaOperator
        Private top As Integer

        Public Sub New(session As Session)
            owner = session
        End Sub

        Public Property Criteria As CriteriaOperator
            Get
                Return filter
            End Get
            Set(value As CriteriaOperator)
                filter = value
                loaded = Nothing
            End Set
        End Property

        Public ReadOnly Property Sorting As New List(Of SortProperty)

        ''' <summary>0 means all rows.</summary>
        Public Property TopReturnedObjects As Integer
            Get
                Return top
            End Get
            Set(value As Integer)
                top = value
                loaded = Nothing
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items().Count
            End Get
        End Property

        Public Function [Object](index As Integer) As T
            Return Items()(index)
        End Function

        Private Function Items() As List(Of T)
            If loaded Is Nothing Then
                loaded = owner.LoadObjects(Of T)(filter, Sorting, top)
            End If
            Return loaded
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items().GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            loaded = Nothing
        End Sub

    End Class

End Namespace
