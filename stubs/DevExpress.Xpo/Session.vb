' Stand-in for DevExpress XPO, written for this project: the session that loads, saves and deletes objects.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.Metadata
Imports Npgsql

Namespace DevExpress.Xpo

    ''' <summary>
    ''' Works straight on the database: Save and Delete run their SQL at once. A session made with
    ''' New() has XPO's default layer, which nothing sets here, so its queries throw.
    ''' </summary>
    Public Class Session
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly layer As ThreadSafeDataLayer

        Public Sub New()
        End Sub

        Public Sub New(layer As ThreadSafeDataLayer)
            Me.layer = layer
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Function GetObjectByKey(Of T As XPLiteObject)(key As Object) As T
            If key Is Nothing Then Return Nothing
            Dim found As List(Of T) = LoadObjects(Of T)(New BinaryOperator(GetClassMap(GetType(T)).Key.Name, key), Nothing, 1)
            Return found.FirstOrDefault()
        End Function

        Public Function FindObject(Of T As XPLiteObject)(criteria As CriteriaOperator) As T
            Return LoadObjects(Of T)(criteria, Nothing, 1).FirstOrDefault()
        End Function

        Public Sub Delete(objects As IEnumerable)
            Dim list As List(Of XPLiteObject) = objects.Cast(Of XPLiteObject)().ToList()
            Using connection As NpgsqlConnection = OpenConnection()
                For Each obj As XPLiteObject In list
                    Dim map As ClassMap = GetClassMap(obj.GetType())
                    Using command As New NpgsqlCommand("", connection)
                        command.CommandText = "DELETE FROM " & map.Table & " WHERE " & map.Key.Quoted & " = " & CriteriaOperator.AddParameter(command, obj.GetKey())
                        command.ExecuteNonQuery()
                    End Using
                    obj.IsDeletedObject = True
                Next
            End Using
        End Sub

        ''' <summary>Saves each object that is not deleted.</summary>
        Public Sub Save(objects As IEnumerable)
            For Each obj As XPLiteObject In objects.Cast(Of XPLiteObject)().ToList()
                If Not obj.IsDeletedObject Then SaveObject(obj)
            Next
        End Sub

        ''' <summary>Reads the object's row again; references are loaded anew on next use.</summary>
        Public Sub Reload(theObject As Object)
            Dim obj As XPLiteObject = DirectCast(theObject, XPLiteObject)
            Dim map As ClassMap = GetClassMap(obj.GetType())
            Using connection As NpgsqlConnection = OpenConnection()
                Using command As NpgsqlCommand = SelectCommand(connection, map, New BinaryOperator(map.Key.Name, obj.GetKey()), Nothing, 1)
                    Using reader As NpgsqlDataReader = command.ExecuteReader()
                        If reader.Read() Then ReadRow(reader, map, obj)
                    End Using
                End Using
            End Using
        End Sub

        Friend Function LoadObjects(Of T As XPLiteObject)(criteria As CriteriaOperator, sorting As IEnumerable(Of SortProperty), top As Integer) As List(Of T)
            Dim map As ClassMap = GetClassMap(GetType(T))
            Dim result As New List(Of T)
            Using connection As NpgsqlConnection = OpenConnection()
                Using command As NpgsqlCommand = SelectCommand(connection, map, criteria, sorting, top)
                    Using reader As NpgsqlDataReader = command.ExecuteReader()
                        While reader.Read()
                            Dim obj As T = DirectCast(Activator.CreateInstance(GetType(T), Me), T)
                            ReadRow(reader, map, obj)
                            result.Add(obj)
                        End While
                    End Using
                End Using
            End Using
            Return result
        End Function

        ''' <summary>INSERT for an object made with New, UPDATE of every column for a loaded one.</summary>
        Friend Sub SaveObject(obj As XPLiteObject)
            Dim map As ClassMap = GetClassMap(obj.GetType())
            Using connection As NpgsqlConnection = OpenConnection()
                Using command As New NpgsqlCommand("", connection)
                    If obj.IsNewObject Then
                        Dim names As New List(Of String)
                        For Each c As ColumnMap In map.Columns
                            names.Add(CriteriaOperator.AddParameter(command, c.GetDbValue(obj)))
                        Next
                        command.CommandText = "INSERT INTO " & map.Table & " (" & map.ColumnList() & ") VALUES (" & String.Join(", ", names) & ")"
                    Else
                        Dim assignments As New List(Of String)
                        For Each c As ColumnMap In map.Columns
                            If c IsNot map.Key Then assignments.Add(c.Quoted & " = " & CriteriaOperator.AddParameter(command, c.GetDbValue(obj)))
                        Next
                        command.CommandText = "UPDATE " & map.Table & " SET " & String.Join(", ", assignments) &
                            " WHERE " & map.Key.Quoted & " = " & CriteriaOperator.AddParameter(command, obj.GetKey())
                    End If
                    command.ExecuteNonQuery()
                End Using
            End Using
            obj.IsNewObject = False
        End Sub

        Friend Function GetClassMap(t As Type) As ClassMap
            Return DataLayer().Dictionary.GetClassMap(t)
        End Function

        Private Function DataLayer() As ThreadSafeDataLayer
            If layer Is Nothing Then
                Throw New InvalidOperationException("This session has no data layer, and XPO's default data layer is not set.")
            End If
            Return layer
        End Function

        Private Function OpenConnection() As NpgsqlConnection
            Return DataLayer().OpenConnection()
        End Function

        Private Shared Function SelectCommand(connection As NpgsqlConnection, map As ClassMap, criteria As CriteriaOperator, sorting As IEnumerable(Of SortProperty), top As Integer) As NpgsqlCommand
            Dim command As New NpgsqlCommand("", connection)
            Dim sql As String = "SELECT " & map.ColumnList() & " FROM " & map.Table
            If criteria IsNot Nothing Then sql &= " WHERE " & criteria.ToSql(map, command)
            If sorting IsNot Nothing AndAlso sorting.Any() Then
                sql &= " ORDER BY " & String.Join(", ", sorting.Select(Function(s) map.Column(s.PropertyName).Quoted & If(s.Direction = SortingDirection.Descending, " DESC", " ASC")))
            End If
            If top > 0 Then sql &= " LIMIT " & CriteriaOperator.AddParameter(command, top)
            command.CommandText = sql
            Return command
        End Function

        Private Shared Sub ReadRow(reader As NpgsqlDataReader, map As ClassMap, obj As XPLiteObject)
            For i As Integer = 0 To map.Columns.Count - 1
                map.Columns(i).SetDbValue(obj, reader.GetValue(i))
            Next
            obj.IsNewObject = False
        End Sub

    End Class

End Namespace
