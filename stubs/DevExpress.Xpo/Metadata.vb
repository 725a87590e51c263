' Stand-in for DevExpress XPO, written for this project: what the layer knows of the persistent classes.
Imports System.Reflection

Namespace DevExpress.Xpo.Metadata

    Public MustInherit Class XPDictionary

        Private ReadOnly maps As New Dictionary(Of Type, ClassMap)

        ''' <summary>Learns every persistent class (a concrete XPLiteObject) of the assembly.</summary>
        Public Sub CollectClassInfos(assembly As Assembly)
            For Each t As Type In assembly.GetTypes()
                If t.IsSubclassOf(GetType(XPLiteObject)) AndAlso Not t.IsAbstract Then
                    GetClassMap(t)
                End If
            Next
        End Sub

        ''' <summary>The map of a class, learnt on first use if CollectClassInfos did not see it.</summary>
        Friend Function GetClassMap(t As Type) As ClassMap
            SyncLock maps
                Dim map As ClassMap = Nothing
                If Not maps.TryGetValue(t, map) Then
                    map = New ClassMap(t)
                    maps.Add(t, map)
                End If
                Return map
            End SyncLock
        End Function

    End Class

    Public NotInheritable Class ReflectionDictionary
        Inherits XPDictionary
    End Class

    ''' <summary>
    ''' Table = class name; one column per public read-write property, named as the property.
    ''' A property whose type is persistent is a reference: its column holds the referenced key.
    ''' </summary>
    Friend NotInheritable Class ClassMap

        Public ReadOnly ClassType As Type
        Public ReadOnly Table As String
        Public ReadOnly Columns As New List(Of ColumnMap)
        Public ReadOnly Key As ColumnMap

        Public Sub New(t As Type)
            ClassType = t
            Table = QuoteName(t.Name)
            For Each p As PropertyInfo In t.GetProperties(BindingFlags.Public Or BindingFlags.Instance)
                If p.CanRead AndAlso p.CanWrite AndAlso p.GetIndexParameters().Length = 0 Then
                    Dim column As New ColumnMap(p)
                    Columns.Add(column)
                    If p.IsDefined(GetType(KeyAttribute), True) Then
                        If Key IsNot Nothing Then Throw New InvalidOperationException(t.Name & " has more than one <Key> property.")
                        Key = column
                    End If
                End If
            Next
            If Key Is Nothing Then Throw New InvalidOperationException(t.Name & " has no <Key> property.")
        End Sub

        Public Function Column(propertyName As String) As ColumnMap
            For Each c As ColumnMap In Columns
                If c.Name = propertyName Then Return c
            Next
            Throw New ArgumentException(ClassType.Name & " has no persistent property " & propertyName & ".")
        End Function

        Public Function ColumnList() As String
            Return String.Join(", ", Columns.Select(Function(c) c.Quoted))
        End Function

        Public Shared Function QuoteName(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

    End Class

    Friend NotInheritable Class ColumnMap

        Public ReadOnly Prop As PropertyInfo
        Public ReadOnly Name As String
        Public ReadOnly Quoted As String
        Public ReadOnly IsReference As Boolean

        Public Sub New(p As PropertyInfo)
            Prop = p
            Name = p.Name
            Quoted = ClassMap.QuoteName(p.Name)
            IsReference = p.PropertyType.IsSubclassOf(GetType(XPLiteObject))
        End Sub

        ''' <summary>The value to store: a reference gives the referenced key, Nothing gives DBNull.</summary>
        Public Function GetDbValue(obj As XPLiteObject) As Object
            Dim value As Object
            If IsReference Then
                value = obj.GetReferenceKey(Name)
            Else
                value = Prop.GetValue(obj, Nothing)
            End If
            If value Is Nothing Then Return DBNull.Value
            Return value
        End Function

        Public Sub SetDbValue(obj As XPLiteObject, value As Object)
            If value Is DBNull.Value Then value = Nothing
            If IsReference Then
                obj.SetReferenceKey(Name, value)
                Return
            End If
            Dim t As Type = Prop.PropertyType
            If value Is Nothing Then
                If t.IsValueType Then value = Activator.CreateInstance(t)
            ElseIf Not t.IsInstanceOfType(value) Then
                value = Convert.ChangeType(value, t)
            End If
            Prop.SetValue(obj, value, Nothing)
        End Sub

    End Class

End Namespace
