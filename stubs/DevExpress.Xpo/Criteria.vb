' Stand-in for DevExpress XPO, written for this project: the criteria the program builds, turned into SQL.
Imports System.Text.RegularExpressions
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports Npgsql

Namespace DevExpress.Data.Filtering

    Public MustInherit Class CriteriaOperator

        Private Shared ReadOnly simpleComparison As New Regex("^\s*\[?(\w+)\]?\s*(=|like)\s*\?\s*$", RegexOptions.IgnoreCase)

        ''' <summary>Understands only "property = ?" and "property Like ?", with one value.</summary>
        Public Shared Function Parse(criteriaText As String, ParamArray values() As Object) As CriteriaOperator
            Dim m As Match = simpleComparison.Match(criteriaText)
            If Not m.Success OrElse values Is Nothing OrElse values.Length <> 1 Then
                Throw New NotSupportedException("Unsupported criteria: " & criteriaText)
            End If
            Dim kind As BinaryOperatorType = If(m.Groups(2).Value = "=", BinaryOperatorType.Equal, BinaryOperatorType.Like)
            Return New BinaryOperator(New OperandProperty(m.Groups(1).Value), New OperandValue(values(0)), kind)
        End Function

        ''' <summary>The SQL text of this criterion; its values become parameters of the command.</summary>
        Friend MustOverride Function ToSql(map As ClassMap, command As NpgsqlCommand) As String

        Friend Shared Function AddParameter(command As NpgsqlCommand, value As Object) As String
            If TypeOf value Is XPLiteObject Then value = DirectCast(value, XPLiteObject).GetKey()
            Dim name As String = "@p" & command.Parameters.Count
            command.Parameters.AddWithValue(name, If(value, DBNull.Value))
            Return name
        End Function

    End Class

    Public NotInheritable Class OperandProperty
        Inherits CriteriaOperator

        Public Sub New(propertyName As String)
            Me.PropertyName = propertyName
        End Sub

        Public ReadOnly Property PropertyName As String

        Friend Overrides Function ToSql(map As ClassMap, command As NpgsqlCommand) As String
            Return map.Column(PropertyName).Quoted
        End Function

    End Class

    Public NotInheritable Class OperandValue
        Inherits CriteriaOperator

        Public Sub New(value As Object)
            Me.Value = value
        End Sub

        Public ReadOnly Property Value As Object

        Friend Overrides Function ToSql(map As ClassMap, command As NpgsqlCommand) As String
            Return AddParameter(command, Value)
        End Function

    End Class

    Public Enum BinaryOperatorType
        Equal
        [Like]
    End Enum

    Public NotInheritable Class BinaryOperator
        Inherits CriteriaOperator

        Private ReadOnly left As OperandProperty
        Private ReadOnly right As OperandValue
        Private ReadOnly kind As BinaryOperatorType

        Public Sub New(left As OperandProperty, right As OperandValue, type As BinaryOperatorType)
            Me.left = left
            Me.right = right
            kind = type
        End Sub

        Public Sub New(propertyName As String, value As Object)
            Me.New(New OperandProperty(propertyName), New OperandValue(value), BinaryOperatorType.Equal)
        End Sub

        Friend Overrides Function ToSql(map As ClassMap, command As NpgsqlCommand) As String
            Dim column As String = left.ToSql(map, command)
            If kind = BinaryOperatorType.Equal Then
                If right.Value Is Nothing Then Return column & " IS NULL"
                Return column & " = " & right.ToSql(map, command)
            End If
            Return column & " LIKE " & right.ToSql(map, command)
        End Function

    End Class

    Public Enum GroupOperatorType
        [And]
        [Or]
    End Enum

    Public NotInheritable Class GroupOperator
        Inherits CriteriaOperator

        Private ReadOnly kind As GroupOperatorType
        Private ReadOnly operands() As CriteriaOperator

        Public Sub New(type As GroupOperatorType, ParamArray operands() As CriteriaOperator)
            kind = type
            Me.operands = operands
        End Sub

        Friend Overrides Function ToSql(map As ClassMap, command As NpgsqlCommand) As String
            Dim parts As New List(Of String)
            For Each operand As CriteriaOperator In operands
                If operand IsNot Nothing Then parts.Add("(" & operand.ToSql(map, command) & ")")
            Next
            If parts.Count = 0 Then Return "TRUE"
            Return String.Join(If(kind = GroupOperatorType.And, " AND ", " OR "), parts)
        End Function

    End Class

    Public NotInheritable Class InOperator
        Inherits CriteriaOperator

        Private ReadOnly left As OperandProperty
        Private ReadOnly values As IEnumerable

        Public Sub New(propertyName As String, values As IEnumerable)
            left = New OperandProperty(propertyName)
            Me.values = values
        End Sub

        Friend Overrides Function ToSql(map As ClassMap, command As NpgsqlCommand) As String
            Dim column As String = left.ToSql(map, command)
            Dim names As New List(Of String)
            For Each value As Object In values
                names.Add(AddParameter(command, value))
            Next
            If names.Count = 0 Then Return "FALSE"
            Return column & " IN (" & String.Join(", ", names) & ")"
        End Function

    End Class

    Public Enum FunctionOperatorType
        IsNullOrEmpty
    End Enum

    Public NotInheritable Class FunctionOperator
        Inherits CriteriaOperator

        Private ReadOnly operands() As CriteriaOperator

        ''' <summary>IsNullOrEmpty is the only function type, so the type needs no keeping.</summary>
        Public Sub New(type As FunctionOperatorType, ParamArray operands() As CriteriaOperator)
            Me.operands = operands
        End Sub

        Friend Overrides Function ToSql(map As ClassMap, command As NpgsqlCommand) As String
            If operands Is Nothing OrElse operands.Length <> 1 Then
                Throw New ArgumentException("IsNullOrEmpty takes one operand.")
            End If
            Dim operand As String = operands(0).ToSql(map, command)
            Return operand & " IS NULL OR " & operand & " = ''"
        End Function

    End Class

End Namespace
