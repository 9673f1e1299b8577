' Stand-in for the Janus Windows Forms grid edit controls (Janus.Windows.GridEX.EditControls), written from the
' callers in this repository: a text box, a numeric box, up-down boxes, and combos whose list is a GridEXDropDown
' (a grid of rows, bound or filled with AddItem); the combo's box shows the DisplayMember text of the selected row, its
' open list each row's shown columns, and its Value is the ValueMember value of the selected row.

Namespace Janus.Windows.GridEX.EditControls

    Public Class ControlStyle
        Public Property ButtonAppearance As ButtonAppearance = ButtonAppearance.Regular
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
    End Class

    Public Class EditBox
        Inherits TextBox

        ''' <summary>
        ''' VisualStyle, VisualStyleManager, OfficeColorScheme and ControlThemedAreas are only
        ''' stored in this stub and change nothing drawn, whereas the library's controls paint
        ''' themselves by them.
        ''' </summary>
        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property OfficeColorScheme As OfficeColorScheme
        Public Property ControlThemedAreas As ControlThemedAreas = ControlThemedAreas.All
        ''' <summary>
        ''' ButtonStyle and ButtonText are only stored here: no button is ever shown, unlike the
        ''' library's EditBox, which draws a button for any style but NoButton.
        ''' </summary>
        Public Property ButtonStyle As ButtonStyle = ButtonStyle.NoButton
        Public Property ButtonText As String = ""
        Public Property TextAlignment As TextAlignment = TextAlignment.Near
        ''' <summary>
        ''' FormatString is only stored here; the text is shown as typed or as the value's ToString.
        ''' </summary>
        Public Property FormatString As String = ""

        Public Shadows Property BorderStyle As BorderStyle
            Get
                Return mBorder
            End Get
            Set(value As BorderStyle)
                mBorder = value
                ' Every border style but None is drawn as a plain single line in this stub, while
                ' the library draws each of its border styles differently.
                MyBase.BorderStyle = If(value = BorderStyle.None, Global.System.Windows.Forms.BorderStyle.None, Global.System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Private mBorder As BorderStyle = BorderStyle.FixedSingle

        Public Shadows Property ScrollBars As ScrollBars
            Get
                Return mScroll
            End Get
            Set(value As ScrollBars)
                mScroll = value
                Select Case value
                    Case ScrollBars.Both : MyBase.ScrollBars = Global.System.Windows.Forms.ScrollBars.Both
                    Case ScrollBars.Horizontal : MyBase.ScrollBars = Global.System.Windows.Forms.ScrollBars.Horizontal
                    ' Automatic maps to an always-shown vertical bar here, so the stub does not
                    ' hide or add bars as the text needs them.
                    Case ScrollBars.Vertical, ScrollBars.Automatic : MyBase.ScrollBars = Global.System.Windows.Forms.ScrollBars.Vertical
                    Case Else : MyBase.ScrollBars = Global.System.Windows.Forms.ScrollBars.None
                End Select
            End Set
        End Property
        Private mScroll As ScrollBars = ScrollBars.None

        ''' <summary>The text as the box's value.</summary>
        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse value Is DBNull.Value, "", value.ToString())
            End Set
        End Property
    End Class

    ''' <summary>A text box for numbers: Value is the number typed, of ValueType (Nothing when empty).</summary>
    Public Class NumericEditBox
        Inherits TextBox

        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property OfficeColorScheme As OfficeColorScheme
        Public Property ControlThemedAreas As ControlThemedAreas = ControlThemedAreas.All
        Public Property ValueType As NumericEditValueType = NumericEditValueType.Decimal
        Public Property DecimalDigits As Integer = 2
        ''' <summary>
        ''' FormatMask and FormatString are ignored by this stub; the Value setter below formats
        ''' only by ValueType and DecimalDigits.
        ''' </summary>
        Public Property FormatMask As NumericEditFormatMask = NumericEditFormatMask.General
        Public Property FormatString As String = ""
        ''' <summary>
        ''' ButtonStyle is only stored here: no button is shown.
        ''' </summary>
        Public Property ButtonStyle As ButtonStyle = ButtonStyle.NoButton
        Public Property TextAlignment As TextAlignment = TextAlignment.Far

        Public Sub New()
            MyBase.TextAlign = HorizontalAlignment.Right
        End Sub

        Public Shadows Property BorderStyle As BorderStyle
            Get
                Return mBorder
            End Get
            Set(value As BorderStyle)
                mBorder = value
                MyBase.BorderStyle = If(value = BorderStyle.None, Global.System.Windows.Forms.BorderStyle.None, Global.System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property
        Private mBorder As BorderStyle = BorderStyle.FixedSingle

        Public Property Value As Object
            Get
                Dim t As String = Text.Trim().Replace(Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol, "").Replace("%", "")
                If t = "" Then Return Nothing
                Dim d As Decimal
                If Not Decimal.TryParse(t, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then Return Nothing
                Select Case ValueType
                    Case NumericEditValueType.Int32, NumericEditValueType.Integer : Return CInt(Math.Round(d))
                    Case NumericEditValueType.Int64 : Return CLng(Math.Round(d))
                    Case NumericEditValueType.Double : Return CDbl(d)
                    Case Else : Return d
                End Select
            End Get
            Set(value As Object)
                If value Is Nothing OrElse value Is DBNull.Value OrElse (TypeOf value Is String AndAlso CStr(value).Trim() = "") Then
                    Text = ""
                    Return
                End If
                Dim d As Decimal = Convert.ToDecimal(value)
                Select Case ValueType
                    Case NumericEditValueType.Int32, NumericEditValueType.Integer, NumericEditValueType.Int64
                        Text = Math.Round(d).ToString("0")
                    Case Else
                        ' With DecimalDigits 2 and value 3.456, the text becomes "3.46"; a
                        ' negative DecimalDigits is treated as 0.
                        Text = d.ToString("F" & Math.Max(DecimalDigits, 0))
                End Select
            End Set
        End Property
    End Class

    Public Class IntegerUpDown
        Inherits NumericUpDown

        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        ''' <summary>
        ''' VisualStyle, VisualStyleManager, UpDownStyle and the shadowing BorderStyle are only
        ''' stored here and change nothing drawn.
        ''' </summary>
        Public Property UpDownStyle As UpDownStyle = UpDownStyle.Single

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                ' An out-of-range value is clamped to Minimum..Maximum here, so setting 150 with
                ' Maximum 100 gives 100 and no error.
                MyBase.Value = Math.Min(Math.Max(value, MyBase.Minimum), MyBase.Maximum)
            End Set
        End Property

        Public Shadows Property Minimum As Integer
            Get
                Return CInt(MyBase.Minimum)
            End Get
            Set(value As Integer)
                MyBase.Minimum = value
            End Set
        End Property

        Public Shadows Property Maximum As Integer
            Get
                Return CInt(MyBase.Maximum)
            End Get
            Set(value As Integer)
                MyBase.Maximum = value
            End Set
        End Property

        Public Shadows Property BorderStyle As BorderStyle = BorderStyle.FixedSingle

        Public Property TextAlignment As TextAlignment
            Get
                Return If(TextAlign = HorizontalAlignment.Right, TextAlignment.Far, If(TextAlign = HorizontalAlignment.Center, TextAlignment.Center, TextAlignment.Near))
            End Get
            Set(value As TextAlignment)
                TextAlign = If(value = TextAlignment.Far, HorizontalAlignment.Right, If(value = TextAlignment.Center, HorizontalAlignment.Center, HorizontalAlignment.Left))
            End Set
        End Property
    End Class

    ''' <summary>An up-down box over a value list.</summary>
    Public Class ValueListUpDown
        Inherits DomainUpDown

        Private ReadOnly mList As New GridEXValueListItemCollection

        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        ''' <summary>
        ''' VisualStyle and BorderStyle are only stored in this stub and change nothing drawn.
        ''' </summary>
        Public Shadows Property BorderStyle As BorderStyle = BorderStyle.FixedSingle

        Public ReadOnly Property ValueList As GridEXValueListItemCollection
            Get
                Return mList
            End Get
        End Property

        Public Property Value As Object
            Get
                Dim i As Integer = SelectedIndex
                If i < 0 OrElse i >= mList.Count Then Return Nothing
                Return mList(i).Value
            End Get
            Set(value As Object)
                Fill()
                For i As Integer = 0 To mList.Count - 1
                    If GridEX.ValuesEqual(mList(i).Value, value) Then SelectedIndex = i : Return
                Next
                SelectedIndex = -1
            End Set
        End Property

        Private Sub Fill()
            If Items.Count = mList.Count Then Return
            Items.Clear()
            For Each it As GridEXValueListItem In mList
                Items.Add(it.Text)
            Next
        End Sub
    End Class

    ''' <summary>A combo whose list is a grid (DropDownList). It is bound through DataSource/DataMember, or its list is
    ''' filled with DropDownList.AddItem; its box shows the selected row's DisplayMember text, its open list the rows'
    ''' shown columns.</summary>
    <DefaultEvent("ValueChanged")>
    Public Class MultiColumnCombo
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly mBox As New ComboBox
        Private ReadOnly mList As New GridEXDropDown
        Private mDisplayMember As String = ""
        Private mValueMember As String = ""
        Private mFilling As Boolean
        Private mLastValue As Object
        Private mKeptValue As Object

        Public Sub New()
            mBox.Dock = DockStyle.Fill
            mBox.DropDownStyle = ComboBoxStyle.DropDown
            mBox.IntegralHeight = False
            Controls.Add(mBox)
            Height = mBox.PreferredHeight
            AddHandler mBox.SelectedIndexChanged, AddressOf BoxSelectedIndexChanged
            AddHandler mBox.TextChanged, Sub(s, e) OnTextChanged(e)
            AddHandler mBox.DropDown, AddressOf BoxDropDown
            mBox.DrawMode = DrawMode.OwnerDrawFixed
            AddHandler mBox.DrawItem, AddressOf BoxDrawItem
            AddHandler mBox.Click, Sub(s, e) OnClick(e)
            AddHandler mBox.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler mBox.GotFocus, Sub(s, e) OnGotFocus(e)
            AddHandler mBox.LostFocus, Sub(s, e) OnLostFocus(e)
            AddHandler mBox.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler mBox.Leave, AddressOf BoxLeave
        End Sub

        Public Event ValueChanged As EventHandler
        Public Event DropDown As EventHandler

        Public Property VisualStyle As VisualStyle = VisualStyle.Standard
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property OfficeColorScheme As OfficeColorScheme
        Public Property BorderStyle As BorderStyle = BorderStyle.FixedSingle
        Public Property ControlThemedAreas As ControlThemedAreas = ControlThemedAreas.All
        Public ReadOnly Property ControlStyle As New ControlStyle
        ''' <summary>
        ''' ImageList, SaveSettings, SettingsKey and AutoComplete are only stored in this stub: no
        ''' images are drawn, no settings are saved or read, and the inner ComboBox gets no
        ''' auto-complete mode, whatever AutoComplete is set to.
        ''' </summary>
        Public Property ImageList As ImageList
        Public Property TextAlignment As TextAlignment = TextAlignment.Near
        Public Property SaveSettings As Boolean
        Public Property SettingsKey As String = ""
        ''' <summary>
        ''' ReadOnly does not lock the inner box here; it only stops BoxSelectedIndexChanged from
        ''' raising ValueChanged and stops CheckedComboBox from opening its list.
        ''' </summary>
        Public Property [ReadOnly] As Boolean
        Public Property AutoComplete As Boolean = True

        ''' <summary>The rows of the list.</summary>
        Public ReadOnly Property DropDownList As GridEXDropDown
            Get
                Return mList
            End Get
        End Property

        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return mList.DesignTimeLayout
            End Get
            Set(value As GridEXLayout)
                mList.DesignTimeLayout = value
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return mList.DataSource
            End Get
            Set(value As Object)
                mList.DataSource = value
                Fill()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mList.DataMember
            End Get
            Set(value As String)
                mList.DataMember = value
                Fill()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(value As String)
                mDisplayMember = If(value, "")
                Fill()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(value As String)
                mValueMember = If(value, "")
            End Set
        End Property

        Public Property ComboStyle As ComboStyle
            Get
                Return If(mBox.DropDownStyle = ComboBoxStyle.DropDownList, ComboStyle.DropDownList, ComboStyle.Combo)
            End Get
            Set(value As ComboStyle)
                mBox.DropDownStyle = If(value = ComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Property MaxLength As Integer
            Get
                Return mBox.MaxLength
            End Get
            Set(value As Integer)
                mBox.MaxLength = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return mBox.Text
            End Get
            Set(value As String)
                mBox.Text = value
            End Set
        End Property

        Public Overrides Property BackColor As Color
            Get
                Return mBox.BackColor
            End Get
            Set(value As Color)
                mBox.BackColor = value
                MyBase.BackColor = value
            End Set
        End Property

        Public Overrides Property ForeColor As Color
            Get
                Return mBox.ForeColor
            End Get
            Set(value As Color)
                mBox.ForeColor = value
            End Set
        End Property

        ''' <summary>The position of the selected row in the list (-1: none).</summary>
        Public Property SelectedIndex As Integer
            Get
                Fill()
                Return mBox.SelectedIndex
            End Get
            Set(value As Integer)
                Fill()
                If value >= mBox.Items.Count Then value = -1
                mKeptValue = Nothing
                mBox.SelectedIndex = value
            End Set
        End Property

        ''' <summary>The bound item of the selected row (Nothing for none or an unbound row).</summary>
        Public Property SelectedItem As Object
            Get
                Dim r As GridEXRow = SelectedRow()
                Return If(r Is Nothing, Nothing, r.DataRow)
            End Get
            Set(value As Object)
                Fill()
                If value Is Nothing Then
                    SelectedIndex = -1
                    Return
                End If
                Dim rows As GridEXRow() = mList.GetRows()
                For i As Integer = 0 To rows.Length - 1
                    If rows(i).DataRow Is value OrElse Equals(rows(i).DataRow, value) Then SelectedIndex = i : Return
                Next
                If TypeOf value Is DataRowView Then
                    Dim vm As String = If(mValueMember <> "", mValueMember, Nothing)
                    If vm IsNot Nothing AndAlso DirectCast(value, DataRowView).Row.Table.Columns.Contains(vm) Then Me.Value = DirectCast(value, DataRowView)(vm)
                End If
            End Set
        End Property

        Private Function SelectedRow() As GridEXRow
            Fill()
            Return mList.GetRow(mBox.SelectedIndex)
        End Function

        Private Function ColumnOf(member As String) As GridEXColumn
            If mList.RootTable.Columns.Count = 0 Then Return Nothing
            If String.IsNullOrEmpty(member) Then Return mList.RootTable.Columns(0)
            Return mList.RootTable.Columns(member)
        End Function

        ''' <summary>The ValueMember value of the selected row; setting it selects the row with that value, or keeps a
        ''' value that no row has.</summary>
        Public Property Value As Object
            Get
                Dim r As GridEXRow = SelectedRow()
                If r Is Nothing Then Return mKeptValue
                Return r.GetValue(ColumnOf(mValueMember))
            End Get
            Set(value As Object)
                Fill()
                Dim col As GridEXColumn = ColumnOf(mValueMember)
                Dim rows As GridEXRow() = mList.GetRows()
                Dim found As Integer = -1
                If col IsNot Nothing AndAlso value IsNot Nothing AndAlso value IsNot DBNull.Value Then
                    For i As Integer = 0 To rows.Length - 1
                        If GridEX.ValuesEqual(rows(i).GetValue(col), value) Then found = i : Exit For
                    Next
                End If
                mKeptValue = If(found < 0, value, Nothing)
                mBox.SelectedIndex = found
                If found < 0 AndAlso mBox.DropDownStyle <> ComboBoxStyle.DropDownList Then mBox.Text = ""
                RaiseValueChangedIfChanged()
            End Set
        End Property

        ''' <summary>Selects no row.</summary>
        Public Sub Clear()
            mKeptValue = Nothing
            mBox.SelectedIndex = -1
            If mBox.DropDownStyle <> ComboBoxStyle.DropDownList Then mBox.Text = ""
            RaiseValueChangedIfChanged()
        End Sub

        ''' <summary>Fills the shown list from the drop-down's rows when they changed.</summary>
        Private Sub Fill()
            If mFilling Then Return
            Dim rows As GridEXRow() = mList.GetRows()
            Dim col As GridEXColumn = ColumnOf(mDisplayMember)
            Dim texts As New List(Of String)
            For Each r As GridEXRow In rows
                texts.Add(If(col Is Nothing, "", col.FormatValue(r.GetValue(col))))
            Next
            Dim same As Boolean = texts.Count = mBox.Items.Count
            If same Then
                For i As Integer = 0 To texts.Count - 1
                    If CStr(mBox.Items(i)) <> texts(i) Then same = False : Exit For
                Next
            End If
            If same Then Return
            mFilling = True
            Try
                Dim sel As Integer = mBox.SelectedIndex
                mBox.BeginUpdate()
                mBox.Items.Clear()
                mBox.Items.AddRange(texts.Cast(Of Object).ToArray())
                mBox.EndUpdate()
                If sel >= 0 AndAlso sel < mBox.Items.Count Then mBox.SelectedIndex = sel
            Finally
                mFilling = False
            End Try
        End Sub

        Private Sub BoxDropDown(sender As Object, e As EventArgs)
            Fill()
            mBox.DropDownWidth = Math.Max(mBox.Width, Math.Min(ShownColumns().Sum(Function(c) c.Width) + 4, Screen.FromControl(Me).WorkingArea.Width))
            RaiseEvent DropDown(Me, EventArgs.Empty)
        End Sub

        Private Function ShownColumns() As List(Of GridEXColumn)
            Return mList.RootTable.Columns.Where(Function(c) c.Shown).ToList()
        End Function

        ''' <summary>The box shows the row's DisplayMember text; a row of the open list shows the list's shown columns,
        ''' each at its width.</summary>
        Private Sub BoxDrawItem(sender As Object, e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index < 0 OrElse e.Index >= mBox.Items.Count Then Return
            Dim cols As List(Of GridEXColumn) = ShownColumns()
            Dim r As GridEXRow = mList.GetRow(e.Index)
            If (e.State And DrawItemState.ComboBoxEdit) <> 0 OrElse cols.Count = 0 OrElse r Is Nothing Then
                TextRenderer.DrawText(e.Graphics, CStr(mBox.Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis)
                Return
            End If
            Dim x As Integer = e.Bounds.Left
            For Each c As GridEXColumn In cols
                Dim cell As New Rectangle(x, e.Bounds.Top, c.Width, e.Bounds.Height)
                TextRenderer.DrawText(e.Graphics, c.FormatValue(r.GetValue(c)), e.Font, cell, e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis)
                x += c.Width
            Next
        End Sub

        Private Sub BoxSelectedIndexChanged(sender As Object, e As EventArgs)
            If mFilling Then Return
            If [ReadOnly] Then Return
            RaiseValueChangedIfChanged()
        End Sub

        Private Sub BoxLeave(sender As Object, e As EventArgs)
            If mBox.SelectedIndex < 0 AndAlso mBox.Text <> "" Then
                Dim i As Integer = mBox.FindStringExact(mBox.Text)
                If i >= 0 Then mBox.SelectedIndex = i
            End If
        End Sub

        Private Sub RaiseValueChangedIfChanged()
            Dim v As Object = Value
            If GridEX.ValuesEqual(v, mLastValue) AndAlso (v Is Nothing) = (mLastValue Is Nothing) Then Return
            mLastValue = v
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' BeginInit does nothing in this stub; EndInit only refills the shown list.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Fill()
        End Sub
    End Class

    ''' <summary>A combo whose list rows carry check boxes; the checked rows' values are its value. It shows the checked
    ''' rows' DisplayMember texts; its drop button opens the list with a check box a row, which checks the row of
    ''' DropDownList.</summary>
    Public Class CheckedComboBox
        Inherits MultiColumnCombo

        Private ReadOnly mShown As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Fill}
        Private ReadOnly mDrop As New Button With {.Dock = DockStyle.Right, .Width = 20, .Text = "v", .TabStop = False}
        Private ReadOnly mChecks As New CheckedListBox With {.CheckOnClick = True, .IntegralHeight = False}
        Private ReadOnly mPopup As New ToolStripDropDown With {.Padding = Padding.Empty}
        Private mListing As Boolean

        Public Sub New()
            ' The base combo's box gives way to the text of the checked rows and the drop button.
            For Each c As Control In Controls
                c.Visible = False
            Next
            Controls.Add(mDrop)
            Controls.Add(mShown)
            mShown.BringToFront()
            mPopup.Items.Add(New ToolStripControlHost(mChecks) With {.AutoSize = False, .Margin = Padding.Empty, .Padding = Padding.Empty})
            AddHandler mDrop.Click, Sub(s, e) ShowChecks()
            AddHandler mShown.Click, Sub(s, e) ShowChecks()
            AddHandler mChecks.ItemCheck, AddressOf ChecksItemCheck
        End Sub

        Private Function DisplayText(r As GridEXRow) As String
            Dim col As GridEXColumn = If(DisplayMember = "", Nothing, DropDownList.RootTable.Columns(DisplayMember))
            Return If(col Is Nothing, Convert.ToString(r.DataRow), col.FormatValue(r.GetValue(col)))
        End Function

        ''' <summary>Opens the list of the drop-down's rows, each checked as its row is.</summary>
        Private Sub ShowChecks()
            If [ReadOnly] OrElse Not Enabled Then Return
            mListing = True
            mChecks.Items.Clear()
            For Each r As GridEXRow In DropDownList.GetRows()
                mChecks.Items.Add(DisplayText(r), r.IsChecked)
            Next
            mListing = False
            ' The list keeps the combo's font, so its rows have the height it is sized by (Mono gave it the drop-down's larger font).
            mChecks.Font = Font
            mPopup.Items(0).Size = New Size(Width, Math.Min(Math.Max(mChecks.Items.Count, 1), 10) * mChecks.ItemHeight + 6)
            mPopup.Show(Me, New Point(0, Height))
            ' Mono lays the list below its place in the drop-down, which then showed blank: the list is put in its place.
            mChecks.Bounds = mPopup.Items(0).Bounds
        End Sub

        Private Sub ChecksItemCheck(sender As Object, e As ItemCheckEventArgs)
            If mListing Then Return
            Dim rows As GridEXRow() = DropDownList.GetRows()
            If e.Index < rows.Length Then rows(e.Index).IsChecked = (e.NewValue = CheckState.Checked)
            mShown.Text = String.Join(", ", DropDownList.GetCheckedRows().Select(Function(r) DisplayText(r)))
        End Sub

        Public Property DropDownDataSource As Object
            Get
                Return DataSource
            End Get
            Set(value As Object)
                DataSource = value
            End Set
        End Property

        Public Property DropDownDataMember As String
            Get
                Return DataMember
            End Get
            Set(value As String)
                DataMember = value
            End Set
        End Property

        Public Property DropDownDisplayMember As String
            Get
                Return DisplayMember
            End Get
            Set(value As String)
                DisplayMember = value
            End Set
        End Property

        Public Property DropDownValueMember As String
            Get
                Return ValueMember
            End Get
            Set(value As String)
                ValueMember = value
            End Set
        End Property

        ''' <summary>
        ''' ValuesDataMember is only stored in this stub; no code here reads it, so checked values
        ''' are never bound from or to it.
        ''' </summary>
        Public Property ValuesDataMember As String = ""

        Public Sub RetrieveStructure()
            DropDownList.RetrieveStructure()
        End Sub

        ''' <summary>The ValueMember values of the checked rows.</summary>
        Public ReadOnly Property CheckedValues As Object()
            Get
                Dim col As GridEXColumn = If(ValueMember = "", Nothing, DropDownList.RootTable.Columns(ValueMember))
                Return DropDownList.GetCheckedRows().Select(Function(r) If(col Is Nothing, r.DataRow, r.GetValue(col))).ToArray()
            End Get
        End Property
    End Class

End Namespace
