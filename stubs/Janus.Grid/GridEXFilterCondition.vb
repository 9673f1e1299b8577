' Stand-in for the Janus Windows Forms grid (Janus.Windows.GridEX): a filter condition, single (a column, an
' operator and values) or composite (child conditions joined by And/Or), written from the callers in this
' repository. The grid shows only the rows that meet its table's condition; Find looks for the next one.

Namespace Janus.Windows.GridEX

    ''' <summary>
    ''' Decides whether a grid row meets a tree of conditions. Evaluate folds the children's results
    ''' strictly left to right, with no precedence: each child after the first joins the running
    ''' result by its own LogicalOperator, so "A Or B And C" reads as "(A Or B) And C". The node's
    ''' own column test is then ANDed in, and Negation inverts the whole. With no children and no
    ''' column the result is True. Test resolves the column by key in the row's table and prefers
    ''' ValueColumn cells over fixed values. Matches compares text case-insensitively, makes range
    ''' operators False on null, and returns True for None.
    ''' </summary>
    Public Class GridEXFilterCondition
        Private ReadOnly mConditions As New List(Of GridEXFilterCondition)

        Public Sub New()
        End Sub

        Public Sub New(column As GridEXColumn, conditionOperator As ConditionOperator, value1 As Object)
            Me.Column = column
            Me.ConditionOperator = conditionOperator
            Me.Value1 = value1
        End Sub

        Public Sub New(column As GridEXColumn, conditionOperator As ConditionOperator, value1 As Object, value2 As Object)
            Me.New(column, conditionOperator, value1)
            Me.Value2 = value2
        End Sub

        Public Property Column As GridEXColumn
        Public Property ConditionOperator As ConditionOperator = ConditionOperator.None
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property ValueColumn1 As GridEXColumn
        Public Property ValueColumn2 As GridEXColumn
        Public Property Negation As Boolean
        ''' <summary>How this condition joins the ones before it in its parent.</summary>
        Public Property LogicalOperator As LogicalOperator = LogicalOperator.And
        Public Property Key As String = ""

        Public ReadOnly Property Conditions As List(Of GridEXFilterCondition)
            Get
                Return mConditions
            End Get
        End Property

        Public ReadOnly Property IsComposite As Boolean
            Get
                Return mConditions.Count > 0
            End Get
        End Property

        ''' <summary>This condition itself (the root of its tree).</summary>
        Public Property FilterCondition As GridEXFilterCondition
            Get
                Return Me
            End Get
            Set(value As GridEXFilterCondition)
                If value Is Me OrElse value Is Nothing Then Return
                Column = value.Column
                ConditionOperator = value.ConditionOperator
                Value1 = value.Value1
                Value2 = value.Value2
                Negation = value.Negation
                mConditions.Clear()
                mConditions.AddRange(value.Conditions)
            End Set
        End Property

        Public Sub AddCondition(condition As GridEXFilterCondition)
            AddCondition(LogicalOperator.And, condition)
        End Sub

        Public Sub AddCondition(logicalOperator As LogicalOperator, condition As GridEXFilterCondition)
            If condition Is Nothing Then Return
            condition.LogicalOperator = logicalOperator
            mConditions.Add(condition)
        End Sub

        Public Sub Clear()
            mConditions.Clear()
            Column = Nothing
            ConditionOperator = ConditionOperator.None
            Value1 = Nothing
            Value2 = Nothing
            ValueColumn1 = Nothing
            ValueColumn2 = Nothing
            Negation = False
        End Sub

        ''' <summary>Whether a row meets the condition.</summary>
        Friend Function Evaluate(row As GridEXRow) As Boolean
            Dim result As Boolean = True
            Dim first As Boolean = True
            For Each c As GridEXFilterCondition In mConditions
                Dim r As Boolean = c.Evaluate(row)
                If first Then
                    result = r
                    first = False
                ElseIf c.LogicalOperator = LogicalOperator.Or Then
                    result = result OrElse r
                Else
                    result = result AndAlso r
                End If
            Next
            If Column IsNot Nothing AndAlso ConditionOperator <> ConditionOperator.None Then
                Dim own As Boolean = Test(row)
                result = If(first, own, result AndAlso own)
            End If
            Return If(Negation, Not result, result)
        End Function

        Private Function Test(row As GridEXRow) As Boolean
            Dim col As GridEXColumn = Column
            If row.Table IsNot Nothing AndAlso col.Table IsNot row.Table Then
                Dim same As GridEXColumn = row.Table.Columns.Find(col.Key)
                If same IsNot Nothing Then col = same
            End If
            Dim v As Object = row.GetValue(col)
            Dim a As Object = If(ValueColumn1 IsNot Nothing, row.GetValue(ValueColumn1), Value1)
            Dim b As Object = If(ValueColumn2 IsNot Nothing, row.GetValue(ValueColumn2), Value2)
            Return Matches(v, ConditionOperator, a, b, If(col.CompareTarget <> ColumnCompareTarget.Value, col, Nothing))
        End Function

        ''' <summary>Whether a value meets an operator and its operands.</summary>
        Friend Shared Function Matches(v As Object, op As ConditionOperator, a As Object, b As Object,
                                       Optional textOf As GridEXColumn = Nothing) As Boolean
            Dim isNull As Boolean = v Is Nothing OrElse v Is DBNull.Value
            Dim s As String = If(isNull, "", If(textOf IsNot Nothing, textOf.FormatValue(v), v.ToString()))
            Dim sa As String = If(a Is Nothing OrElse a Is DBNull.Value, "", a.ToString())
            Select Case op
                Case ConditionOperator.IsNull : Return isNull
                Case ConditionOperator.NotIsNull : Return Not isNull
                Case ConditionOperator.IsEmpty : Return isNull OrElse s.Length = 0
                Case ConditionOperator.NotIsEmpty : Return Not (isNull OrElse s.Length = 0)
                Case ConditionOperator.Contains : Return s.IndexOf(sa, StringComparison.CurrentCultureIgnoreCase) >= 0
                Case ConditionOperator.NotContains : Return s.IndexOf(sa, StringComparison.CurrentCultureIgnoreCase) < 0
                Case ConditionOperator.BeginsWith : Return s.StartsWith(sa, StringComparison.CurrentCultureIgnoreCase)
                Case ConditionOperator.EndsWith : Return s.EndsWith(sa, StringComparison.CurrentCultureIgnoreCase)
                Case ConditionOperator.In, ConditionOperator.NotIn
                    Dim found As Boolean = False
                    If TypeOf a Is IEnumerable AndAlso Not TypeOf a Is String Then
                        For Each x As Object In DirectCast(a, IEnumerable)
                            If GridEX.ValuesEqual(v, x) OrElse (textOf IsNot Nothing AndAlso GridEX.ValuesEqual(s, x)) Then found = True : Exit For
                        Next
                    Else
                        found = GridEX.ValuesEqual(v, a)
                    End If
                    Return If(op = ConditionOperator.In, found, Not found)
                Case ConditionOperator.Equal : Return GridEX.CompareValues(If(textOf IsNot Nothing, s, v), a) = 0
                Case ConditionOperator.NotEqual : Return GridEX.CompareValues(If(textOf IsNot Nothing, s, v), a) <> 0
                Case ConditionOperator.GreaterThan : Return Not isNull AndAlso GridEX.CompareValues(v, a) > 0
                Case ConditionOperator.GreaterThanOrEqualTo : Return Not isNull AndAlso GridEX.CompareValues(v, a) >= 0
                Case ConditionOperator.LessThan : Return Not isNull AndAlso GridEX.CompareValues(v, a) < 0
                Case ConditionOperator.LessThanOrEqualTo : Return Not isNull AndAlso GridEX.CompareValues(v, a) <= 0
                Case ConditionOperator.Between : Return Not isNull AndAlso GridEX.CompareValues(v, a) >= 0 AndAlso GridEX.CompareValues(v, b) <= 0
                Case ConditionOperator.NotBetween : Return isNull OrElse GridEX.CompareValues(v, a) < 0 OrElse GridEX.CompareValues(v, b) > 0
            End Select
            Return True
        End Function
    End Class

End Namespace
