''' <summary>
''' Shows a single-day calendar for picking one date and hands the result back through properties.
''' The caller sets DateTitle and DateString before showing the form. On load, DateString is parsed
''' to preselect that day, and today is used otherwise. Select writes the chosen day back into
''' DateString as short-date text. Cancel leaves DateString as it was.
''' </summary>
Public Class frm_DatePicker

    Private _DateTitle As String = ""
    Private _DateString As String = ""
    ''' <summary>
    ''' Set only during load, when DateString parses. Picking a date does not update it, so the
    ''' chosen result is read from DateString.
    ''' </summary>
    Private _DateDate As Date = Nothing

    Public Property DateTitle() As String
        Get
            Return _DateTitle
        End Get
        Set(ByVal Value As String)
            _DateTitle = Value
        End Set
    End Property

    Public Property DateString() As String
        Get
            Return _DateString
        End Get
        Set(ByVal Value As String)
            _DateString = Value
        End Set
    End Property

    Public Property DateDate() As Date
        Get
            Return _DateDate
        End Get
        Set(ByVal Value As Date)
            _DateDate = Value
        End Set
    End Property

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClearStatus()

        ' Limiting the selection to one day makes SelectionRange.Start the single chosen date that
        ' load and Select read.
        MonthCalendar1.MaxSelectionCount = 1

        If Not String.IsNullOrEmpty(DateTitle) Then
            lb_DateName.Text = DateTitle
        End If

        Try
            ' Empty or unparseable text falls back to today. The Catch also covers SetDate
            ' throwing for a date outside the calendar's MinDate/MaxDate range.
            If IsDate(DateString) Then
                DateDate = CDate(DateString)
                MonthCalendar1.SetDate(DateDate)
            Else
                MonthCalendar1.SetDate(Today)
            End If
        Catch ex As Exception
            MonthCalendar1.SetDate(Today)
        End Try

        UpdateStatus(MonthCalendar1.SelectionRange.Start.ToShortDateString)
    End Sub

    Private Sub bt_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Cancel.Click

        Me.Close()

    End Sub

    Private Sub bt_SelectDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_SelectDate.Click
        ' Stored in the current culture's short-date format, so callers parse it back with that
        ' culture.
        DateString = MonthCalendar1.SelectionRange.Start.ToShortDateString
        Me.Close()
    End Sub

    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        UpdateStatus(e.Start.ToShortDateString)
    End Sub
End Class
