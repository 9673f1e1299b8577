' Stand-in for the Janus Windows Forms calendar combo (Janus.Windows.CalendarCombo), written from the callers in this
' repository: a date box on a Windows Forms DateTimePicker that can hold no date (IsNullDate), with the None and
' Today buttons the callers handle. The look settings keep their value.

Namespace Janus.Windows.CalendarCombo

    Public Enum VisualStyle
        Standard = 0
        OfficeXP = 1
        Office2003 = 2
        TabbedOffice2003 = 3
        Office2007 = 4
        Office2010 = 5
    End Enum

    Public Enum BorderStyle
        None = 0
        FixedSingle = 1
        Flat = 2
        FlatBorder = 3
        Fixed3D = 4
    End Enum

    Public Enum OfficeColorScheme
        Blue = 0
        Silver = 1
        Black = 2
        Custom = 4
        Black_Silver = 5
    End Enum

    Public Enum ThemedArea
        None = 0
        All = 1
    End Enum

    Public Enum ButtonAppearance
        Regular = 0
        PopUp = 1
    End Enum

    Public Enum DateFormat
        [Short] = 0
        [Long] = 1
        DayMonthYear = 2
        [Custom] = 3
        Time = 4
    End Enum

    ''' <summary>The settings of the drop-down month calendar (kept).</summary>
    Public Class DropDownCalendar
        Public Property VisualStyle As VisualStyle
        Public Property OfficeColorScheme As OfficeColorScheme
        Public Property FirstMonth As Date = Date.Today
        Public Property ShowTodayButton As Boolean = True
        Public Property ShowNoneButton As Boolean = True
    End Class

    Public Class ButtonsStyle
        Public Property ButtonAppearance As ButtonAppearance
    End Class

    Public Class CalendarCombo
        Inherits UserControl

        Private ReadOnly mPicker As New DateTimePicker
        Private ReadOnly mNone As New Button
        Private mNull As Boolean
        Private mLoading As Boolean
        Private mDateFormat As DateFormat = DateFormat.Short
        Private mCustomFormat As String = ""

        Public Sub New()
            mPicker.Dock = DockStyle.Fill
            mPicker.Format = DateTimePickerFormat.Short
            mNone.Dock = DockStyle.Right
            mNone.Width = 22
            mNone.Text = "×"
            mNone.TabStop = False
            mNone.Visible = False
            Controls.Add(mPicker)
            Controls.Add(mNone)
            Height = mPicker.PreferredHeight
            AddHandler mPicker.ValueChanged, AddressOf PickerValueChanged
            AddHandler mPicker.DropDown, AddressOf PickerDropDown
            AddHandler mPicker.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler mPicker.GotFocus, Sub(s, e) OnGotFocus(e)
            AddHandler mPicker.LostFocus, Sub(s, e) OnLostFocus(e)
            AddHandler mPicker.MouseHover, Sub(s, e) OnMouseHover(e)
            AddHandler mPicker.KeyDown, AddressOf PickerKeyDown
            AddHandler mNone.Click, Sub(s, e) PressNone()
        End Sub

        Public Event ValueChanged As EventHandler
        Public Event NoneButtonClick As EventHandler
        Public Event TodayButtonClick As EventHandler

        ''' <summary>
        ''' These look settings, like BorderStyle, FlatBorderColor and ThemedAreas below, are only
        ''' stored here, and the plain DateTimePicker looks the same whatever they hold, while Janus
        ''' draws the control by them.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Property OfficeColorScheme As OfficeColorScheme
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Shadows Property BorderStyle As BorderStyle = BorderStyle.FixedSingle
        Public Property FlatBorderColor As Color = Color.Empty
        Public Property ThemedAreas As ThemedArea = ThemedArea.All
        ''' <summary>
        ''' The None button shows "×" whatever NullButtonText holds, and no Today button is drawn,
        ''' so these texts and ShowTodayButton are only stored; PressToday is how a caller gets the
        ''' Today action.
        ''' </summary>
        Public Property NullButtonText As String = "None"
        Public Property TodayButtonText As String = "Today"
        Public Property ShowTodayButton As Boolean = True
        Private mNullValue As Object

        ''' <summary>The callers set it True for a box that holds no date.</summary>
        Public Property NullValue As Object
            Get
                Return mNullValue
            End Get
            Set(value As Object)
                mNullValue = value
                If TypeOf value Is Boolean AndAlso CBool(value) Then IsNullDate = True
            End Set
        End Property
        ''' <summary>
        ''' Only PressNone and PressToday check this here, and the picker still takes typed and
        ''' picked dates, while Janus keeps a read-only box from being changed.
        ''' </summary>
        Public Property [ReadOnly] As Boolean
        Public Property UseCompatibleTextRendering As Boolean
        ''' <summary>
        ''' Its settings are kept but never passed to the picker's drop-down calendar.
        ''' </summary>
        Public ReadOnly Property DropDownCalendar As New DropDownCalendar
        Public ReadOnly Property ButtonsStyle As New ButtonsStyle

        ''' <summary>Whether the box may hold no date.</summary>
        Public Property Nullable As Boolean

        Public Property ShowNullButton As Boolean
            Get
                Return mNone.Visible
            End Get
            Set(value As Boolean)
                mNone.Visible = value
            End Set
        End Property

        Public Property DateFormat As DateFormat
            Get
                Return mDateFormat
            End Get
            Set(value As DateFormat)
                mDateFormat = value
                ShowFormat()
            End Set
        End Property

        Public Property CustomFormat As String
            Get
                Return mCustomFormat
            End Get
            Set(value As String)
                mCustomFormat = If(value, "")
                ShowFormat()
            End Set
        End Property

        Public Property MinDate As Date
            Get
                Return mPicker.MinDate
            End Get
            Set(value As Date)
                ' The picker moves its date into the range: a box with no date keeps none.
                mLoading = True
                mPicker.MinDate = If(value < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, value)
                mLoading = False
            End Set
        End Property

        Public Property MaxDate As Date
            Get
                Return mPicker.MaxDate
            End Get
            Set(value As Date)
                mLoading = True
                mPicker.MaxDate = If(value > DateTimePicker.MaximumDateTime, DateTimePicker.MaximumDateTime, value)
                mLoading = False
            End Set
        End Property

        ''' <summary>True when the box holds no date.</summary>
        Public Property IsNullDate As Boolean
            Get
                Return mNull
            End Get
            Set(value As Boolean)
                If mNull = value Then Return
                mNull = value
                ShowFormat()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The date shown, without a time of day (the last date when the box holds none).</summary>
        Public Property Value As Date
            Get
                Return mPicker.Value.Date
            End Get
            Set(value As Date)
                Dim was As Boolean = mNull
                mNull = False
                If value < mPicker.MinDate Then value = mPicker.MinDate
                If value > mPicker.MaxDate Then value = mPicker.MaxDate
                mLoading = True
                Dim changed As Boolean = mPicker.Value <> value OrElse was
                mPicker.Value = value
                mLoading = False
                ShowFormat()
                If changed Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property [Date] As Date
            Get
                Return mPicker.Value.Date
            End Get
            Set(value As Date)
                Me.Value = value
            End Set
        End Property

        ''' <summary>The text shown; empty when the box holds no date. Setting it parses a date (empty: no date).</summary>
        Public Overrides Property Text As String
            Get
                If mNull Then Return ""
                ' Mono's DateTimePicker has no Text until its handle exists: the date in the picker's format.
                Select Case mPicker.Format
                    Case DateTimePickerFormat.Long : Return mPicker.Value.ToLongDateString()
                    Case DateTimePickerFormat.Time : Return mPicker.Value.ToLongTimeString()
                    Case DateTimePickerFormat.Custom : Return mPicker.Value.ToString(mPicker.CustomFormat)
                    Case Else : Return mPicker.Value.ToShortDateString()
                End Select
            End Get
            Set(value As String)
                If String.IsNullOrWhiteSpace(value) Then
                    IsNullDate = True
                    Return
                End If
                Dim d As Date
                If Date.TryParse(value, d) Then Me.Value = d
            End Set
        End Property

        Private Sub ShowFormat()
            If mNull Then
                mPicker.Format = DateTimePickerFormat.Custom
                mPicker.CustomFormat = " "
                Return
            End If
            Select Case mDateFormat
                Case DateFormat.Long : mPicker.Format = DateTimePickerFormat.Long
                Case DateFormat.Time : mPicker.Format = DateTimePickerFormat.Time
                Case DateFormat.DayMonthYear
                    mPicker.Format = DateTimePickerFormat.Custom
                    mPicker.CustomFormat = "dd MMMM yyyy"
                Case DateFormat.Custom
                    mPicker.Format = DateTimePickerFormat.Custom
                    mPicker.CustomFormat = mCustomFormat
                Case Else : mPicker.Format = DateTimePickerFormat.Short
            End Select
        End Sub

        Private Sub PickerValueChanged(sender As Object, e As EventArgs)
            If mLoading Then Return
            mNull = False
            ShowFormat()
            RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub PickerDropDown(sender As Object, e As EventArgs)
            If mNull Then
                mNull = False
                ShowFormat()
            End If
        End Sub

        Private Sub PickerKeyDown(sender As Object, e As KeyEventArgs)
            If (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) AndAlso Nullable Then
                PressNone()
                e.Handled = True
            End If
            OnKeyDown(e)
        End Sub

        ''' <summary>As the None button: the box holds no date.</summary>
        Private Sub PressNone()
            If [ReadOnly] Then Return
            IsNullDate = True
            RaiseEvent NoneButtonClick(Me, EventArgs.Empty)
        End Sub

        ''' <summary>As the Today button: the box holds today's date.</summary>
        Public Sub PressToday()
            If [ReadOnly] Then Return
            Value = Date.Today
            RaiseEvent TodayButtonClick(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            mPicker.Enabled = Enabled
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

End Namespace
