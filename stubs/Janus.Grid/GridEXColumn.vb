' Stand-in for the Janus Windows Forms grid (Janus.Windows.GridEX): columns, column sets and value lists, written
' from the callers in this repository. A column shows the bound field named by DataMember, or keeps its own values
' per row when it has none (an unbound column, e.g. a check box the code adds).

Namespace Janus.Windows.GridEX

    ''' <summary>How a cell or row looks; the grid applies the colours and font settings.</summary>
    Public Class GridEXFormatStyle
        Public Sub New()
        End Sub

        Public Property BackColor As Color = Color.Empty
        Public Property BackColorGradient As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property FontBold As TriState = TriState.Default
        Public Property FontItalic As TriState = TriState.Default
        Public Property FontUnderline As TriState = TriState.Default
        Public Property FontStrikeout As TriState = TriState.Default
        Public Property FontSize As Single
        Public Property FontName As String = ""
        Public Property TextAlignment As TextAlignment = TextAlignment.Empty
        Public Property Appearance As Appearance = Appearance.Default
        Public Property Alpha As Integer = 255
        Public Property BackgroundImage As Image
        Public Property Key As String = ""

        ''' <summary>The font this style gives, starting from the given one.</summary>
        Friend Function ApplyFont(baseFont As Font) As Font
            If baseFont Is Nothing Then Return Nothing
            Dim st As FontStyle = baseFont.Style
            st = Flag(st, FontStyle.Bold, FontBold)
            st = Flag(st, FontStyle.Italic, FontItalic)
            st = Flag(st, FontStyle.Underline, FontUnderline)
            st = Flag(st, FontStyle.Strikeout, FontStrikeout)
            Dim size As Single = If(FontSize > 0, FontSize, baseFont.Size)
            Dim name As String = If(String.IsNullOrEmpty(FontName), baseFont.FontFamily.Name, FontName)
            If st = baseFont.Style AndAlso size = baseFont.Size AndAlso name = baseFont.FontFamily.Name Then Return baseFont
            ' A cell painted again takes the font it had, not a new one each paint.
            SyncLock s_Fonts
                Dim f As Font = Nothing
                If Not s_Fonts.TryGetValue((name, size, st), f) Then
                    f = New Font(name, size, st)
                    s_Fonts.Add((name, size, st), f)
                End If
                Return f
            End SyncLock
        End Function

        ''' <summary>The fonts the styles gave, by name, size and style.</summary>
        Private Shared ReadOnly s_Fonts As New Dictionary(Of (String, Single, FontStyle), Font)

        Private Shared Function Flag(st As FontStyle, f As FontStyle, v As TriState) As FontStyle
            If v = TriState.True Then Return st Or f
            If v = TriState.False Then Return st And Not f
            Return st
        End Function

        Friend ReadOnly Property ChangesFont As Boolean
            Get
                Return FontBold <> TriState.Default OrElse FontItalic <> TriState.Default OrElse
                    FontUnderline <> TriState.Default OrElse FontStrikeout <> TriState.Default OrElse
                    FontSize > 0 OrElse Not String.IsNullOrEmpty(FontName)
            End Get
        End Property
    End Class

    Public Class GridEXValueListItem
        Public Sub New()
        End Sub

        Public Sub New(value As Object, text As String)
            Me.Value = value
            Me.Text = text
        End Sub

        Public Property Value As Object
        Public Property Text As String = ""
        Public Property ImageIndex As Integer = -1
    End Class

    ''' <summary>The value/text pairs of a column: a cell shows the text of its value.</summary>
    Public Class GridEXValueListItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXValueListItem)

        Public Overloads Function Add(value As Object, text As String) As GridEXValueListItem
            Dim it As New GridEXValueListItem(value, text)
            MyBase.Add(it)
            Return it
        End Function

        Public Sub AddRange(items As GridEXValueListItem())
            For Each it As GridEXValueListItem In items
                MyBase.Add(it)
            Next
        End Sub

        ''' <summary>Fills the list from a list of objects, taking the value and text from the named members.</summary>
        Public Sub PopulateValueList(dataSource As Object, Optional valueMember As String = "", Optional displayMember As String = "")
            Clear()
            Dim list As IList = GridEX.ResolveList(dataSource, "")
            If list Is Nothing Then Return
            Dim props As PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(list)
            Dim vp As PropertyDescriptor = If(String.IsNullOrEmpty(valueMember), Nothing, props.Find(valueMember, True))
            Dim dp As PropertyDescriptor = If(String.IsNullOrEmpty(displayMember), vp, props.Find(displayMember, True))
            For Each item As Object In list
                Dim v As Object = If(vp Is Nothing, item, vp.GetValue(item))
                Dim t As Object = If(dp Is Nothing, v, dp.GetValue(item))
                Add(v, If(t Is Nothing OrElse t Is DBNull.Value, "", t.ToString()))
            Next
        End Sub

        Friend Function TextOf(value As Object) As String
            For Each it As GridEXValueListItem In Me
                If GridEX.ValuesEqual(it.Value, value) Then Return it.Text
            Next
            Return Nothing
        End Function
    End Class

    Public Class GridEXColumn
        Private mCaption As String
        Private mVisible As Boolean = True
        Private mWidth As Integer = 100
        Private mValueList As GridEXValueListItemCollection

        Public Sub New()
            Me.New("")
        End Sub

        Public Sub New(key As String)
            Me.New(key, ColumnType.Text, EditType.Default)
        End Sub

        Public Sub New(key As String, columnType As ColumnType)
            Me.New(key, columnType, EditType.Default)
        End Sub

        Public Sub New(key As String, columnType As ColumnType, editType As EditType)
            Me.Key = key
            Me.ColumnType = columnType
            Me.EditType = editType
        End Sub

        Public Property Key As String = ""
        ''' <summary>The bound field this column shows; empty for an unbound column.</summary>
        Public Property DataMember As String = ""
        Public Property ColumnType As ColumnType
            Get
                Return mColumnType
            End Get
            Set(value As ColumnType)
                If mColumnType = value Then Return
                mColumnType = value
                Changed(True)
            End Set
        End Property
        Private mColumnType As ColumnType = ColumnType.Text

        Public Property EditType As EditType
            Get
                Return mEditType
            End Get
            Set(value As EditType)
                If mEditType = value Then Return
                mEditType = value
                Changed(True)
            End Set
        End Property
        Private mEditType As EditType = EditType.Default
        ''' <summary>The grid's drop-down whose rows the column's combo offers (EditType Combo or DropDownList).</summary>
        Public Property DropDown As GridEXDropDown
        Public Property FormatString As String = ""
        Public Property TextAlignment As TextAlignment = TextAlignment.Empty
        Public Property HeaderAlignment As TextAlignment = TextAlignment.Empty
        Public Property HeaderStyle As GridEXFormatStyle
        Public Property CellStyle As New GridEXFormatStyle
        Public Property ActAsSelector As Boolean
        Public Property UseHeaderSelector As Boolean
        Public Property HasValueList As Boolean
        Public Property CompareTarget As ColumnCompareTarget = ColumnCompareTarget.Value
        Public Property EditTarget As EditTarget = EditTarget.Value
        Public Property SelectableCells As SelectableCells = SelectableCells.All
        Public Property AutoSizeMode As ColumnAutoSizeMode = ColumnAutoSizeMode.None
        Public Property DefaultGroupInterval As GroupInterval = GroupInterval.Default
        Public Property ButtonStyle As ButtonStyle
            Get
                Return mButtonStyle
            End Get
            Set(value As ButtonStyle)
                If mButtonStyle = value Then Return
                mButtonStyle = value
                Changed()
            End Set
        End Property
        Private mButtonStyle As ButtonStyle = ButtonStyle.NoButton
        Public Property ButtonText As String = ""
        Public Property Selectable As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property FilterRowComparison As FilterConditionOperator = FilterConditionOperator.None
        Public Property DefaultFilterRowComparison As FilterConditionOperator = FilterConditionOperator.None
        Public Property FilterRowButtonStyle As FilterRowButtonStyle = FilterRowButtonStyle.None
        Public Property FilterEditType As FilterEditType = FilterEditType.Default
        Public Property LimitToList As Boolean
        Public Property CalendarNoneButtonVisible As Boolean
        Public Property DefaultValue As Object
        Public Property AggregateFunction As AggregateFunction = AggregateFunction.None
        Public Property TotalFormatString As String = ""
        Public Property ToolTipText As String = ""
        Public Property WordWrap As Boolean
        Public Property MaxLength As Integer
        Public Property Image As Image
        Public Property Tag As Object
        Public Property Position As Integer = -1
        ''' <summary>The type of the bound field, when known.</summary>
        Public Property DataType As Type

        ''' <summary>The type code of the bound field's values (Object when unbound).</summary>
        Public ReadOnly Property DataTypeCode As TypeCode
            Get
                Dim t As Type = DataType
                Dim g As GridEX = GridEX
                If t Is Nothing AndAlso g IsNot Nothing Then
                    Dim p As PropertyDescriptor = g.PropOf(Me)
                    If p IsNot Nothing Then t = p.PropertyType
                End If
                If t Is Nothing Then Return TypeCode.Object
                Return Type.GetTypeCode(If(Nullable.GetUnderlyingType(t), t))
            End Get
        End Property

        ''' <summary>True when the column was made because the code asked for a key the layout did not hold.</summary>
        Friend Property MadeOnRequest As Boolean
        ''' <summary>True when the grid made the column from a field of the bound rows, not the code or a layout.</summary>
        Friend Property MadeFromData As Boolean
        Friend Property Table As GridEXTable
        ''' <summary>The key of the column set the layout puts the column in (empty for none).</summary>
        Friend Property ColumnSetKey As String = ""

        ''' <summary>Shown: visible, and in no set or in a visible one.</summary>
        Friend ReadOnly Property Shown As Boolean
            Get
                If Not mVisible OrElse String.IsNullOrEmpty(ColumnSetKey) OrElse Table Is Nothing Then Return mVisible
                Dim s As GridEXColumnSet = Table.ColumnSets(ColumnSetKey)
                Return s Is Nothing OrElse s.Visible
            End Get
        End Property

        Public Property Caption As String
            Get
                Return If(mCaption, Key)
            End Get
            Set(value As String)
                mCaption = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If mVisible = value Then Return
                mVisible = value
                Changed(True)
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(value As Integer)
                mWidth = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property ValueList As GridEXValueListItemCollection
            Get
                If mValueList Is Nothing Then mValueList = New GridEXValueListItemCollection
                Return mValueList
            End Get
        End Property

        ''' <summary>The position of the column in its table's collection.</summary>
        Public ReadOnly Property Index As Integer
            Get
                If Table Is Nothing Then Return -1
                Return Table.Columns.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property GridEX As GridEX
            Get
                If Table Is Nothing Then Return Nothing
                Return Table.GridEX
            End Get
        End Property

        Public ReadOnly Property Bound As Boolean
            Get
                Return Not String.IsNullOrEmpty(DataMember)
            End Get
        End Property

        Public Sub AutoSize()
            Dim g As GridEX = GridEX
            If g IsNot Nothing Then g.AutoSizeColumn(Me)
        End Sub

        Friend Sub Changed(Optional structural As Boolean = False)
            Dim g As GridEX = GridEX
            If g IsNot Nothing Then g.OnColumnChanged(Me, structural)
        End Sub

        ''' <summary>The text a value shows in this column.</summary>
        Friend Function FormatValue(value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            If HasValueList OrElse (mValueList IsNot Nothing AndAlso mValueList.Count > 0) Then
                Dim t As String = ValueList.TextOf(value)
                If t IsNot Nothing Then Return t
            End If
            If Not String.IsNullOrEmpty(FormatString) AndAlso TypeOf value Is IFormattable Then
                Return DirectCast(value, IFormattable).ToString(FormatString, Nothing)
            End If
            Return value.ToString()
        End Function

        Public Overrides Function ToString() As String
            Return Key
        End Function
    End Class

    ''' <summary>The columns of a table, found by index or by key (case is ignored).</summary>
    Public Class GridEXColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXColumn)

        Private ReadOnly mTable As GridEXTable

        Friend Sub New(table As GridEXTable)
            mTable = table
        End Sub

        ''' <summary>The column of this key; a key the table does not hold gets an unbound column, as the layout that
        ''' held it was not kept.</summary>
        Default Public Overloads ReadOnly Property Item(key As String) As GridEXColumn
            Get
                Dim c As GridEXColumn = Find(key)
                If c Is Nothing AndAlso Not String.IsNullOrEmpty(key) Then
                    c = New GridEXColumn(key) With {.MadeOnRequest = True}
                    Add(c)
                End If
                Return c
            End Get
        End Property

        Friend Function Find(key As String) As GridEXColumn
            If key Is Nothing Then Return Nothing
            For Each c As GridEXColumn In Me
                If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public Overloads Function Contains(key As String) As Boolean
            Return Find(key) IsNot Nothing
        End Function

        Public Overloads Function Add(key As String) As GridEXColumn
            Return Add(key, ColumnType.Text, EditType.Default)
        End Function

        Public Overloads Function Add(key As String, columnType As ColumnType) As GridEXColumn
            Return Add(key, columnType, EditType.Default)
        End Function

        Public Overloads Function Add(key As String, columnType As ColumnType, editType As EditType) As GridEXColumn
            Dim c As New GridEXColumn(key, columnType, editType)
            Add(c)
            Return c
        End Function

        ''' <summary>The grid takes the new columns once, when all are in (a layout of a hundred columns is read at
        ''' once, not rebuilt column by column).</summary>
        Public Sub AddRange(columns As GridEXColumn())
            mAdding = True
            Try
                For Each c As GridEXColumn In columns
                    Add(c)
                Next
            Finally
                mAdding = False
            End Try
            If columns.Length > 0 Then mTable.OnColumnsChanged()
        End Sub

        Private mAdding As Boolean

        Public Overloads Sub Remove(key As String)
            Dim c As GridEXColumn = Find(key)
            If c IsNot Nothing Then Remove(c)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridEXColumn)
            item.Table = mTable
            MyBase.InsertItem(index, item)
            If Not mAdding Then mTable.OnColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Table = Nothing
            MyBase.RemoveItem(index)
            mTable.OnColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c As GridEXColumn In Me
                c.Table = Nothing
            Next
            MyBase.ClearItems()
            mTable.OnColumnsChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As GridEXColumn)
            item.Table = mTable
            MyBase.SetItem(index, item)
            mTable.OnColumnsChanged()
        End Sub
    End Class

    ''' <summary>A named group of columns: hiding it hides its columns (the grid shows them side by side).</summary>
    Public Class GridEXColumnSet
        Public Sub New()
        End Sub

        Public Property Key As String = ""
        Public Property Caption As String = ""
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If mVisible = value Then Return
                mVisible = value
                If Table IsNot Nothing Then Table.OnColumnsChanged()
            End Set
        End Property
        Private mVisible As Boolean = True
        Public Property Width As Integer
        Public Property ColumnCount As Integer
        Friend Property Table As GridEXTable
    End Class

    Public Class GridEXColumnSetCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridEXColumnSet)

        Private ReadOnly mTable As GridEXTable

        Friend Sub New(table As GridEXTable)
            mTable = table
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As GridEXColumnSet)
            item.Table = mTable
            MyBase.InsertItem(index, item)
        End Sub

        Default Public Overloads ReadOnly Property Item(key As String) As GridEXColumnSet
            Get
                For Each s As GridEXColumnSet In Me
                    If String.Equals(s.Key, key, StringComparison.OrdinalIgnoreCase) Then Return s
                Next
                Return Nothing
            End Get
        End Property
    End Class

End Namespace
