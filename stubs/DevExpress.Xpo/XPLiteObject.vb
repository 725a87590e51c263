' Stand-in for DevExpress XPO, written for this project: the base class of persistent objects.
Imports System.Reflection

Namespace DevExpress.Xpo

    ''' <summary>Marks the key property of a persistent class.</summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public NotInheritable Class KeyAttribute
        Inherits Attribute
    End Class

    ''' <summary>
    ''' On a collection property: Name is the reference property of the element class that points back
    ''' to the owner.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)>
    Public NotInheritable Class AssociationAttribute
        Inherits Attribute

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
    End Class

    ''' <summary>
    ''' A persistent object: plain values are ordinary properties; references and association
    ''' collections go through GetReference/SetReference and GetCollection.
    ''' </summary>
    Public MustInherit Class XPLiteObject

        ' Per reference property: the loaded object, or the raw key read from the table (loaded on first use).
        Private ReadOnly references As New Dictionary(Of String, Object)
        Friend IsNewObject As Boolean = True
        Friend IsDeletedObject As Boolean = False

        Protected Sub New(session As Session)
            Me.Session = session
        End Sub

        Public ReadOnly Property Session As Session

        Public Sub Save()
            Session.SaveObject(Me)
        End Sub

        Protected Function GetReference(Of T As XPLiteObject)(propertyName As String) As T
            Dim value As Object = Nothing
            If Not references.TryGetValue(propertyName, value) OrElse value Is Nothing Then Return Nothing
            If TypeOf value Is XPLiteObject Then Return DirectCast(value, T)
            Dim loaded As T = Session.GetObjectByKey(Of T)(value)
            references(propertyName) = loaded
            Return loaded
        End Function

        Protected Sub SetReference(propertyName As String, value As XPLiteObject)
            references(propertyName) = value
        End Sub

        ''' <summary>The objects whose reference (named by the property's Association) points to this one.</summary>
        Protected Function GetCollection(Of T As XPLiteObject)(collectionName As String) As XPCollection(Of T)
            Dim association As AssociationAttribute = Me.GetType().GetProperty(collectionName).GetCustomAttribute(Of AssociationAttribute)()
            Return New XPCollection(Of T)(Session) With {
                .Criteria = New DevExpress.Data.Filtering.BinaryOperator(association.Name, Me)
            }
        End Function

        Friend Function GetKey() As Object
            Return Session.GetClassMap(Me.GetType()).Key.Prop.GetValue(Me, Nothing)
        End Function

        Friend Function GetReferenceKey(propertyName As String) As Object
            Dim value As Object = Nothing
            references.TryGetValue(propertyName, value)
            If TypeOf value Is XPLiteObject Then Return DirectCast(value, XPLiteObject).GetKey()
            Return value
        End Function

        Friend Sub SetReferenceKey(propertyName As String, key As Object)
            references(propertyName) = key
        End Sub

    End Class

End Namespace
