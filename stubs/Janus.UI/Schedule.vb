' Stand-in for the Janus Windows Forms schedule (Janus.Windows.Schedule), written from the callers in this repository.
' The schedule binds to a DataTable: each row is an appointment whose subject, start, end, description and owner come
' from the columns named by TextMember, StartTimeMember, EndTimeMember, DescriptionMember and OwnerMember; GetValue and
' SetValue read and write the row. It draws DayColumns days from Date in slots of MinuteInterval minutes. A
' double-click on an empty slot raises DoubleClick (GetDateAt/GetTimeAt give that slot), on an appointment
' AppointmentDoubleClick; dragging an appointment moves it to the day and slot it is dropped on, dragging its lower
' edge resizes it (AppointmentChanged); Delete raises RemovingAppointment and then removes it and its row; Enter raises
' EditingAppointment, or on an empty slot AddingAppointment (CalendarClick). A timer raises Reminder when an
' appointment's reminder time comes.
' Look-only settings keep their value.

Namespace Janus.Windows.Schedule

    ''' <summary>
    ''' Each appointment wraps a row of the bound DataTable or DataView (or, with no row, a
    ''' case-insensitive dictionary) and reads its start, end, text and description through the
    ''' schedule's member-name properties. Refetch rebuilds the list from rows that are live and
    ''' have a start value, and reuses the object of a row already seen so its reminder keeps its
    ''' fired flag; Refresh calls it only when a row went dead or the counts differ. Mouse down
    ''' records the selected slot or appointment and the drag origin, and mouse up rounds the drag
    ''' into whole slots and days.
    ''' </summary>
    Public Enum ClockStyle
        [Default] = 0
        FullNumberSystem = 1
    End Enum

    Public Enum TimeFormat
        TwelveHours = 0
        TwentyFour = 1
    End Enum

    Public Enum TriState
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Enum VisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
        Office2010 = 3
    End Enum

    Public Enum AddAction
        ViewSelected = 0
        CalendarClick = 1
    End Enum

    Public Enum AppointmentChange
        Move = 0
        Resize = 1
        Text = 2
    End Enum

    Public Class ScheduleLayout
        Public Property LayoutString As String = ""
    End Class

    Public Class AppointmentEventArgs
        Inherits EventArgs

        Public Sub New(appointment As ScheduleAppointment)
            Me.Appointment = appointment
        End Sub

        Public ReadOnly Property Appointment As ScheduleAppointment
    End Class

    Public Class AppointmentCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(appointment As ScheduleAppointment)
            Me.Appointment = appointment
        End Sub

        Public ReadOnly Property Appointment As ScheduleAppointment
    End Class

    Public Class AddAppointmentEventArgs
        Inherits CancelEventArgs

        Public Sub New(action As AddAction, appointment As ScheduleAppointment)
            AddAction = action
            Me.Appointment = appointment
        End Sub

        Public ReadOnly Property AddAction As AddAction
        Public ReadOnly Property Appointment As ScheduleAppointment
    End Class

    Public Class AppointmentChangeEventArgs
        Inherits EventArgs

        Public Sub New(appointment As ScheduleAppointment, change As AppointmentChange)
            Me.Appointment = appointment
            PropertyChanged = change
        End Sub

        Public ReadOnly Property Appointment As ScheduleAppointment
        Public ReadOnly Property PropertyChanged As AppointmentChange
    End Class

    Public Delegate Sub AppointmentEventHandler(sender As Object, e As AppointmentEventArgs)
    Public Delegate Sub AppointmentCancelEventHandler(sender As Object, e As AppointmentCancelEventArgs)
    Public Delegate Sub AddAppointmentEventHandler(sender As Object, e As AddAppointmentEventArgs)
    Public Delegate Sub AppointmentChangeEventHandler(sender As Object, e As AppointmentChangeEventArgs)

    ''' <summary>An owner of appointments (a person whose diary is shown).</summary>
    Public Class ScheduleAppointmentOwner
        Public Sub New(value As Object, text As String)
            Me.Value = value
            Me.Text = text
        End Sub

        Public Property Value As Object
        Public Property Text As String
    End Class

    Public Class ScheduleAppointmentOwnerCollection
        Inherits System.Collections.ObjectModel.Collection(Of ScheduleAppointmentOwner)
    End Class

    ''' <summary>When an appointment reminds: ReminderInterval before its start, while Enabled.</summary>
    Public Class AppointmentReminder
        Private ReadOnly mOwner As ScheduleAppointment
        Private mInterval As TimeSpan = TimeSpan.FromMinutes(15)
        Private mEnabled As Boolean
        Friend Fired As Boolean

        Friend Sub New(owner As ScheduleAppointment)
            mOwner = owner
        End Sub

        Public Property ReminderInterval As TimeSpan
            Get
                Return mInterval
            End Get
            Set(value As TimeSpan)
                mInterval = value
                Fired = False
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                Fired = False
            End Set
        End Property

        Public Function GetReminderDateTime() As Date
            Return mOwner.StartTime.Subtract(mInterval)
        End Function
    End Class

    ''' <summary>An appointment: a row of the bound table, read and written through the schedule's member names.</summary>
    Public Class ScheduleAppointment
        Private ReadOnly mSchedule As Schedule
        Private ReadOnly mValues As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(schedule As Schedule, row As DataRow)
            mSchedule = schedule
            Me.DataRow = row
            Reminder = New AppointmentReminder(Me)
        End Sub

        Public ReadOnly Property DataRow As DataRow
        Public ReadOnly Property Reminder As AppointmentReminder

        Friend ReadOnly Property IsLive As Boolean
            Get
                Return DataRow Is Nothing OrElse (DataRow.RowState <> DataRowState.Deleted AndAlso DataRow.RowState <> DataRowState.Detached)
            End Get
        End Property

        ''' <summary>The value of a column of the appointment's row (Nothing for a column the table lacks).</summary>
        Public Function GetValue(name As String) As Object
            If DataRow IsNot Nothing Then
                If Not IsLive OrElse Not DataRow.Table.Columns.Contains(name) Then Return Nothing
                Return DataRow(name)
            End If
            Dim v As Object = Nothing
            mValues.TryGetValue(name, v)
            Return v
        End Function

        Public Sub SetValue(name As String, value As Object)
            If DataRow IsNot Nothing Then
                If IsLive AndAlso DataRow.Table.Columns.Contains(name) Then DataRow(name) = If(value, DBNull.Value)
            Else
                mValues(name) = value
            End If
            mSchedule.Invalidate()
        End Sub

        Private Function GetDate(name As String) As Date?
            If String.IsNullOrEmpty(name) Then Return Nothing
            Dim v As Object = GetValue(name)
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            Return CDate(v)
        End Function

        Public ReadOnly Property StartTime As Date
            Get
                Return If(GetDate(mSchedule.StartTimeMember), Date.MinValue)
            End Get
        End Property

        ''' <summary>The end; an appointment with no end, or one before its start, lasts the default duration.</summary>
        Public ReadOnly Property EndTime As Date
            Get
                Dim e As Date? = GetDate(mSchedule.EndTimeMember)
                If e Is Nothing OrElse e.Value <= StartTime Then Return StartTime.Add(mSchedule.Appointments.DefaultDuration)
                Return e.Value
            End Get
        End Property

        Public ReadOnly Property Duration As TimeSpan
            Get
                Return EndTime - StartTime
            End Get
        End Property

        Public Sub Move(startTime As Date, endTime As Date)
            SetValue(mSchedule.StartTimeMember, startTime)
            If Not String.IsNullOrEmpty(mSchedule.EndTimeMember) Then SetValue(mSchedule.EndTimeMember, endTime)
        End Sub

        Public Property Text As String
            Get
                Dim v As Object = GetValue(mSchedule.TextMember)
                Return If(v Is Nothing OrElse IsDBNull(v), "", CStr(v))
            End Get
            Set(value As String)
                SetValue(mSchedule.TextMember, value)
            End Set
        End Property

        Public Property Description As String
            Get
                Dim v As Object = GetValue(mSchedule.DescriptionMember)
                Return If(v Is Nothing OrElse IsDBNull(v), "", CStr(v))
            End Get
            Set(value As String)
                SetValue(mSchedule.DescriptionMember, value)
            End Set
        End Property
    End Class

    ''' <summary>The appointments of a schedule, one a bound row.</summary>
    Public Class ScheduleAppointmentCollection
        Implements IEnumerable(Of ScheduleAppointment)

        Private ReadOnly mSchedule As Schedule
        Friend ReadOnly List As New List(Of ScheduleAppointment)

        Friend Sub New(schedule As Schedule)
            mSchedule = schedule
        End Sub

        Public Property DefaultDuration As TimeSpan = TimeSpan.FromMinutes(30)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As ScheduleAppointment
            Get
                Return List(index)
            End Get
        End Property

        Public Sub Clear()
            List.Clear()
            mSchedule.Invalidate()
        End Sub

        ''' <summary>Removes an appointment and its row, unless RemovingAppointment cancels.</summary>
        Public Sub Remove(appointment As ScheduleAppointment)
            If appointment Is Nothing OrElse Not List.Contains(appointment) Then Return
            If Not mSchedule.RaiseRemoving(appointment) Then Return
            List.Remove(appointment)
            Dim row As DataRow = appointment.DataRow
            If row IsNot Nothing AndAlso row.RowState <> DataRowState.Detached AndAlso row.RowState <> DataRowState.Deleted Then
                row.Table.Rows.Remove(row)
            End If
            mSchedule.Invalidate()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ScheduleAppointment) Implements IEnumerable(Of ScheduleAppointment).GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>A day/week diary over a bound table of appointments.</summary>
    Public Class Schedule
        Inherits Control
        Implements ISupportInitialize

        Private Const SlotHeight As Integer = 20
        Private Const TimeColumnWidth As Integer = 50
        Private Const HeaderHeight As Integer = 22

        Private ReadOnly mAppointments As ScheduleAppointmentCollection
        Private ReadOnly mScroll As New VScrollBar
        Private WithEvents mReminderTimer As New Timer With {.Interval = 30000}
        Private mDataSource As Object
        Private mDate As Date = Date.Today
        Private mDayColumns As Integer = 1
        Private mMinuteInterval As Integer = 15
        Private mSelectedDate As Date = Date.Today
        Private mSelectedTime As TimeSpan = TimeSpan.FromHours(8)
        Private mSelected As ScheduleAppointment
        Private mDragging As ScheduleAppointment
        Private mDragResize As Boolean
        Private mDragOrigin As Point
        Private mDragMoved As Boolean

        Public Event AddingAppointment As AddAppointmentEventHandler
        Public Event AppointmentChanged As AppointmentChangeEventHandler
        Public Event AppointmentDoubleClick As AppointmentEventHandler
        Public Event AppointmentDropped As AppointmentEventHandler
        Public Event Reminder As AppointmentEventHandler
        Public Event EditingAppointment As AppointmentCancelEventHandler
        Public Event RemovingAppointment As AppointmentCancelEventHandler

        Public Sub New()
            mAppointments = New ScheduleAppointmentCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.Selectable, True)
            mScroll.Dock = DockStyle.Right
            AddHandler mScroll.ValueChanged, Sub(s, e) Invalidate()
            Controls.Add(mScroll)
            UpdateScroll()
        End Sub

#Region " Settings "

        Public ReadOnly Property Appointments As ScheduleAppointmentCollection
            Get
                Return mAppointments
            End Get
        End Property

        Public ReadOnly Property Owners As New ScheduleAppointmentOwnerCollection
        Public Property CurrentOwner As ScheduleAppointmentOwner
        Public Property MultiOwner As Boolean
        Public Property TextMember As String = ""
        Public Property StartTimeMember As String = ""
        Public Property EndTimeMember As String = ""
        Public Property DescriptionMember As String = ""
        Public Property OwnerMember As String = ""
        Public Property AppointmentsPrefix As String = ""
        Public Property Interval As Integer
        Public Property WorkStartTime As TimeSpan = TimeSpan.FromHours(8)
        Public Property WorkEndTime As TimeSpan = TimeSpan.FromHours(17)
        Public Property MinDate As Date = Date.MinValue
        Public Property MaxDate As Date = Date.MaxValue
        Public Property ClockStyle As ClockStyle = ClockStyle.Default
        Public Property TimeFormat As TimeFormat = TimeFormat.TwelveHours
        Public Property DayFont As Font
        Public Property DesignTimeLayout As ScheduleLayout
        Public Property ImageList As ImageList
        Public Property ShowAllDayAreaScrollBar As TriState = TriState.Default
        Public Property ShowFindAppointmentButtons As Boolean = True
        Public Property VisualStyle As VisualStyle = VisualStyle.Standard

        ''' <summary>The first day shown.</summary>
        Public Property [Date] As Date
            Get
                Return mDate
            End Get
            Set(value As Date)
                mDate = value.Date
                mSelectedDate = mDate
                Invalidate()
            End Set
        End Property

        ''' <summary>How many days are shown side by side (1 a day view, 7 a week).</summary>
        Public Property DayColumns As Integer
            Get
                Return mDayColumns
            End Get
            Set(value As Integer)
                mDayColumns = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        ''' <summary>The length in minutes of a time slot.</summary>
        Public Property MinuteInterval As Integer
            Get
                Return mMinuteInterval
            End Get
            Set(value As Integer)
                mMinuteInterval = Math.Max(1, value)
                UpdateScroll()
                Invalidate()
            End Set
        End Property

        ''' <summary>The first slot shown at the top.</summary>
        Public Property VerticalScrollPosition As Integer
            Get
                Return mScroll.Value
            End Get
            Set(value As Integer)
                mScroll.Value = Math.Max(mScroll.Minimum, Math.Min(mScroll.Maximum, value))
            End Set
        End Property

        ''' <summary>The bound DataTable (or DataView); its rows become the appointments.</summary>
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                Refetch()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#End Region

#Region " Data "

        Private Function BoundTable() As DataTable
            If TypeOf mDataSource Is DataTable Then Return DirectCast(mDataSource, DataTable)
            If TypeOf mDataSource Is DataView Then Return DirectCast(mDataSource, DataView).Table
            Return Nothing
        End Function

        ''' <summary>Reads the appointments again from the bound rows; an appointment keeps its reminder state.</summary>
        Public Sub Refetch()
            Dim table As DataTable = BoundTable()
            Dim old As Dictionary(Of DataRow, ScheduleAppointment) =
                mAppointments.List.Where(Function(a) a.DataRow IsNot Nothing).ToDictionary(Function(a) a.DataRow)
            mAppointments.List.Clear()
            If table IsNot Nothing AndAlso table.Columns.Contains(StartTimeMember) Then
                Dim rows As IEnumerable(Of DataRow)
                If TypeOf mDataSource Is DataView Then
                    rows = DirectCast(mDataSource, DataView).Cast(Of DataRowView).Select(Function(v) v.Row)
                Else
                    rows = table.Rows.Cast(Of DataRow)
                End If
                For Each row As DataRow In rows
                    If row.RowState = DataRowState.Deleted OrElse row.RowState = DataRowState.Detached Then Continue For
                    If IsDBNull(row(StartTimeMember)) Then Continue For
                    Dim app As ScheduleAppointment = Nothing
                    If Not old.TryGetValue(row, app) Then app = New ScheduleAppointment(Me, row)
                    mAppointments.List.Add(app)
                Next
            End If
            If mSelected IsNot Nothing AndAlso Not mAppointments.List.Contains(mSelected) Then mSelected = Nothing
            Invalidate()
        End Sub

        Public Overrides Sub Refresh()
            ' Rows added to or removed from the bound table since the last read show after a refresh.
            Dim table As DataTable = BoundTable()
            If table IsNot Nothing AndAlso (mAppointments.List.Any(Function(a) Not a.IsLive) OrElse
                                            table.Rows.Count <> mAppointments.Count) Then Refetch()
            MyBase.Refresh()
        End Sub

        ''' <summary>The appointment of a bound row, or Nothing.</summary>
        Public Function GetAppointment(row As DataRow) As ScheduleAppointment
            Return mAppointments.List.FirstOrDefault(Function(a) a.DataRow Is row)
        End Function

        ''' <summary>The date of the selected (last clicked) slot.</summary>
        Public Function GetDateAt() As Date
            Return mSelectedDate
        End Function

        ''' <summary>The time of day of the selected (last clicked) slot.</summary>
        Public Function GetTimeAt() As TimeSpan
            Return mSelectedTime
        End Function

        Friend Function RaiseRemoving(app As ScheduleAppointment) As Boolean
            Dim e As New AppointmentCancelEventArgs(app)
            RaiseEvent RemovingAppointment(Me, e)
            Return Not e.Cancel
        End Function

#End Region

#Region " Drawing and hit testing "

        Private ReadOnly Property SlotsPerDay As Integer
            Get
                Return CInt(Math.Ceiling(1440 / mMinuteInterval))
            End Get
        End Property

        Private Sub UpdateScroll()
            mScroll.Minimum = 0
            mScroll.Maximum = SlotsPerDay - 1
            mScroll.LargeChange = Math.Max(1, (ClientSize.Height - HeaderHeight) \ SlotHeight)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScroll()
        End Sub

        Private ReadOnly Property DayWidth As Integer
            Get
                Return Math.Max(20, (ClientSize.Width - mScroll.Width - TimeColumnWidth) \ mDayColumns)
            End Get
        End Property

        Private Function SlotTop(time As TimeSpan) As Integer
            Return HeaderHeight + CInt((time.TotalMinutes / mMinuteInterval - mScroll.Value) * SlotHeight)
        End Function

        Private Function AppointmentBounds(app As ScheduleAppointment) As Rectangle
            Dim day As Integer = (app.StartTime.Date - mDate).Days
            If day < 0 OrElse day >= mDayColumns Then Return Rectangle.Empty
            Dim top As Integer = SlotTop(app.StartTime.TimeOfDay)
            Dim endTime As Date = app.EndTime
            Dim endOfDay As TimeSpan = If(endTime.Date > app.StartTime.Date, TimeSpan.FromDays(1), endTime.TimeOfDay)
            Dim bottom As Integer = Math.Max(top + SlotHeight \ 2, SlotTop(endOfDay))
            Return New Rectangle(TimeColumnWidth + day * DayWidth + 4, top, DayWidth - 8, bottom - top)
        End Function

        Private Function HitAppointment(p As Point) As ScheduleAppointment
            For i As Integer = mAppointments.Count - 1 To 0 Step -1
                If AppointmentBounds(mAppointments(i)).Contains(p) Then Return mAppointments(i)
            Next
            Return Nothing
        End Function

        ''' <summary>The day column under a horizontal position (counted from the first day shown).</summary>
        Private Function DayColumnAt(x As Integer) As Integer
            Return CInt(Math.Floor((x - TimeColumnWidth) / DayWidth))
        End Function

        Private Function SlotAt(p As Point, ByRef day As Date, ByRef time As TimeSpan) As Boolean
            If p.X < TimeColumnWidth OrElse p.Y < HeaderHeight Then Return False
            Dim column As Integer = (p.X - TimeColumnWidth) \ DayWidth
            If column >= mDayColumns Then Return False
            Dim slot As Integer = (p.Y - HeaderHeight) \ SlotHeight + mScroll.Value
            If slot >= SlotsPerDay Then Return False
            day = mDate.AddDays(column)
            time = TimeSpan.FromMinutes(slot * mMinuteInterval)
            Return True
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.Window)
            Dim font As Font = If(DayFont, Me.Font)
            Dim clockFormat As String = If(Me.TimeFormat = TimeFormat.TwentyFour, "HH:mm", "h:mm tt")
            For slot As Integer = mScroll.Value To SlotsPerDay - 1
                Dim time As TimeSpan = TimeSpan.FromMinutes(slot * mMinuteInterval)
                Dim y As Integer = SlotTop(time)
                If y > ClientSize.Height Then Exit For
                Dim work As Boolean = time >= WorkStartTime AndAlso time < WorkEndTime
                For d As Integer = 0 To mDayColumns - 1
                    Dim cell As New Rectangle(TimeColumnWidth + d * DayWidth, y, DayWidth, SlotHeight)
                    Dim selected As Boolean = mDate.AddDays(d) = mSelectedDate AndAlso time = mSelectedTime
                    g.FillRectangle(If(selected, SystemBrushes.Highlight, If(work, Brushes.LightYellow, Brushes.Beige)), cell)
                    g.DrawRectangle(Pens.Gainsboro, cell)
                Next
                If time.Minutes = 0 OrElse mMinuteInterval >= 60 Then
                    g.DrawString(Date.Today.Add(time).ToString(clockFormat), font, SystemBrushes.ControlText, 2, y + 2)
                End If
            Next
            For d As Integer = 0 To mDayColumns - 1
                Dim header As New Rectangle(TimeColumnWidth + d * DayWidth, 0, DayWidth, HeaderHeight)
                g.FillRectangle(SystemBrushes.Control, header)
                g.DrawRectangle(SystemPens.ControlDark, header)
                g.DrawString(mDate.AddDays(d).ToString("dddd d MMMM"), font, SystemBrushes.ControlText, header.X + 4, 4)
            Next
            For Each app As ScheduleAppointment In mAppointments
                Dim r As Rectangle = AppointmentBounds(app)
                If r.IsEmpty Then Continue For
                g.FillRectangle(If(app Is mSelected, Brushes.LightSteelBlue, Brushes.White), r)
                g.DrawRectangle(Pens.SteelBlue, r)
                g.DrawString(app.Text, font, SystemBrushes.ControlText, New RectangleF(r.X + 2, r.Y + 2, r.Width - 4, r.Height - 4))
            Next
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim app As ScheduleAppointment = HitAppointment(e.Location)
            mSelected = app
            If app IsNot Nothing Then
                mSelectedDate = app.StartTime.Date
                mSelectedTime = app.StartTime.TimeOfDay
                If e.Button = MouseButtons.Left Then
                    mDragging = app
                    mDragResize = e.Y >= AppointmentBounds(app).Bottom - 5
                    mDragOrigin = e.Location
                    mDragMoved = False
                End If
            Else
                Dim day As Date, time As TimeSpan
                If SlotAt(e.Location, day, time) Then
                    mSelectedDate = day
                    mSelectedTime = time
                End If
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If mDragging IsNot Nothing AndAlso (Math.Abs(e.Y - mDragOrigin.Y) >= SlotHeight \ 2 OrElse DayColumnAt(e.X) <> DayColumnAt(mDragOrigin.X)) Then mDragMoved = True
            If mDragging Is Nothing Then
                Dim app As ScheduleAppointment = HitAppointment(e.Location)
                Cursor = If(app IsNot Nothing AndAlso e.Y >= AppointmentBounds(app).Bottom - 5, Cursors.SizeNS, Cursors.Default)
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim app As ScheduleAppointment = mDragging
            mDragging = Nothing
            If app Is Nothing OrElse Not mDragMoved Then Return
            Dim slots As Integer = CInt(Math.Round((e.Y - mDragOrigin.Y) / SlotHeight))
            Dim days As Integer = If(mDragResize, 0, DayColumnAt(e.X) - DayColumnAt(mDragOrigin.X))
            If slots = 0 AndAlso days = 0 Then Return
            Dim shift As TimeSpan = TimeSpan.FromMinutes(slots * mMinuteInterval).Add(TimeSpan.FromDays(days))
            If mDragResize Then
                Dim newEnd As Date = app.EndTime.Add(shift)
                If newEnd <= app.StartTime Then newEnd = app.StartTime.AddMinutes(mMinuteInterval)
                app.Move(app.StartTime, newEnd)
                RaiseEvent AppointmentChanged(Me, New AppointmentChangeEventArgs(app, AppointmentChange.Resize))
            Else
                app.Move(app.StartTime.Add(shift), app.EndTime.Add(shift))
                RaiseEvent AppointmentChanged(Me, New AppointmentChangeEventArgs(app, AppointmentChange.Move))
            End If
            Invalidate()
        End Sub

        ''' <summary>On an appointment raises AppointmentDoubleClick; on an empty slot, DoubleClick.</summary>
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            Dim app As ScheduleAppointment = HitAppointment(PointToClient(MousePosition))
            If app IsNot Nothing Then
                RaiseEvent AppointmentDoubleClick(Me, New AppointmentEventArgs(app))
            Else
                MyBase.OnDoubleClick(e)
            End If
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            If keyData = Keys.Delete OrElse keyData = Keys.Enter Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.Delete
                    If mSelected IsNot Nothing Then mAppointments.Remove(mSelected)
                Case Keys.Enter
                    If mSelected IsNot Nothing Then
                        RaiseEvent EditingAppointment(Me, New AppointmentCancelEventArgs(mSelected))
                    Else
                        RaiseEvent AddingAppointment(Me, New AddAppointmentEventArgs(AddAction.CalendarClick, Nothing))
                    End If
            End Select
        End Sub

        Private Sub mReminderTimer_Tick(sender As Object, e As EventArgs) Handles mReminderTimer.Tick
            CheckReminders()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            mReminderTimer.Start()
        End Sub

        ''' <summary>Raises Reminder once for each appointment whose enabled reminder time has come.</summary>
        Friend Sub CheckReminders()
            For Each app As ScheduleAppointment In mAppointments
                If app.IsLive AndAlso app.Reminder.Enabled AndAlso Not app.Reminder.Fired AndAlso app.Reminder.GetReminderDateTime() <= Now Then
                    app.Reminder.Fired = True
                    RaiseEvent Reminder(Me, New AppointmentEventArgs(app))
                End If
            Next
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mReminderTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

#End Region

    End Class

End Namespace
