Imports DAC_DAL.Dac

''' <summary>
''' Encapsulates a timesheet entry
''' </summary>
''' <remarks></remarks>
Public Class Timesheet
    Private fRefno As Long
    Private fType As Char
    Private fClientID As String
    Private fClientName As String
    Private fClientNo As Long
    Private fJobCode As String
    Private fStaffCode As String
    Private fDate As Date
    Private fStartTime As String
    Private fEndTime As String
    Private fTotalTime As String
    Private fAmount As Double
    Private fPassed As Boolean
    Private fDescription As String
    Private fUnits As Integer
    Private fFixed As Boolean
    Private fBilled As Boolean
    Private fJobRateGradeID As Long
    Private fRateID As Long


    Private fDirty As Boolean
    Private fLoad As Boolean
    Private fJob As clsServiceItem
    Private fUser As AssignedToItem

    'constant string value for empty time
    Private Const semptytimestring As String = "00:00"

    ''' <summary>
    ''' timesheet type, 'C'-chargable 'D'-data processing 'N'-non-chargable
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Type() As Char
        Get
            Return fType
        End Get
        Set(ByVal value As Char)
            ' Every setter here follows one pattern. While Load is True the value is stored
            ' without touching Dirty; otherwise Dirty is set only when the new value differs
            ' from the current one.
            If fLoad = False Then
                If value <> Me.fType Then
                    Me.fDirty = True
                End If
            End If
            If value = "N"c Then
                fAmount = 0.0
            End If

            fType = value
        End Set
    End Property

    ''' <summary>
    ''' id for the client
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ClientID() As String
        Get
            Return fClientID
        End Get
        Set(ByVal value As String)
            If fLoad = False Then
                ' For strings, VB's <> treats Nothing and "" as equal. Replacing "" with
                ' Nothing, or the reverse, never marks the entry dirty, and Nothing is then
                ' stored as "".
                If value <> Me.fClientID Then
                    Me.fDirty = True
                End If
            End If

            fClientID = IIf(IsNothing(value), "", value)
        End Set
    End Property

    ''' <summary>
    ''' name for the client
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ClientName() As String
        Get
            Return fClientName
        End Get
        Set(ByVal value As String)
            If fLoad = False Then
                If value <> Me.fClientName Then
                    Me.fDirty = True
                End If
            End If

            fClientName = IIf(IsNothing(value), "", value)
        End Set
    End Property

    ''' <summary>
    ''' job code
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property JobCode() As String
        Get
            Return fJobCode
        End Get
        Set(ByVal value As String)
            If fLoad = False Then
                If value <> Me.fJobCode Then
                    Me.fDirty = True
                End If
            End If

            fJobCode = IIf(IsNothing(value), "", value)
        End Set
    End Property

    ''' <summary>
    ''' timesheet description
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Description() As String
        Get
            Return fDescription
        End Get
        Set(ByVal value As String)
            If fLoad = False Then
                If value <> Me.fDescription Then
                    Me.fDirty = True
                End If
            End If

            fDescription = IIf(IsNothing(value), "", value)
        End Set
    End Property

    ''' <summary>
    ''' Staff id
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StaffCode() As String
        Get
            Return fStaffCode
        End Get
        Set(ByVal value As String)
            If fLoad = False Then
                If value <> Me.fStaffCode Then
                    Me.fDirty = True
                End If
            End If

            fStaffCode = IIf(IsNothing(value), "", value)
        End Set
    End Property

    ''' <summary>
    ''' date of the timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DateSheet() As Date
        Get
            Return fDate
        End Get
        Set(ByVal value As Date)
            If fLoad = False Then
                If value <> Me.fDate Then
                    Me.fDirty = True
                End If
            End If

            fDate = value

        End Set
    End Property

    ''' <summary>
    ''' starting time for the timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property StartTime() As String
        Get
            Return fStartTime
        End Get
        Set(ByVal value As String)
            If fLoad = False Then
                If value <> Me.fStartTime Then
                    Me.fDirty = True
                End If
            End If

            ' A Nothing time is stored as "00:00", which Modify saves as "00:00:00".
            fStartTime = IIf(IsNothing(value), semptytimestring, value)
        End Set
    End Property

    ''' <summary>
    ''' end time for the timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property EndTime() As String
        Get
            Return fEndTime
        End Get
        Set(ByVal value As String)
            If fLoad = False Then
                If value <> Me.fEndTime Then
                    Me.fDirty = True
                End If
            End If

            fEndTime = IIf(IsNothing(value), semptytimestring, value)
        End Set
    End Property

    ''' <summary>
    ''' total time for the timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TotalTime() As String
        Get
            Return fTotalTime
        End Get
        Set(ByVal value As String)
            If fLoad = False Then
                If value <> Me.fTotalTime Then
                    Me.fDirty = True
                End If
            End If

            fTotalTime = IIf(IsNothing(value), semptytimestring, value)
        End Set
    End Property

    ''' <summary>
    ''' unit for the timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Units() As Integer
        Get
            Return fUnits
        End Get
        Set(ByVal value As Integer)
            If fLoad = False Then
                If value <> Me.fUnits Then
                    Me.fDirty = True
                End If
            End If

            fUnits = IIf(IsNothing(value), 0, value)
            ' Values above 1440 are cut to 1440; negative values are stored unchanged.
            If fUnits > 1440 Then
                fUnits = 1440
            End If
        End Set
    End Property

    ''' <summary>
    ''' total amount for the timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TotalAmount() As Double
        Get
            Return fAmount
        End Get
        Set(ByVal value As Double)
            If fLoad = False Then
                If value <> Me.fAmount Then
                    Me.fDirty = True
                End If
            End If
            fAmount = IIf(IsNothing(value), 0, value)
        End Set
    End Property

    ''' <summary>
    ''' is the timesheet fixed
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property FixedCost() As Boolean
        Get
            Return fFixed
        End Get
        Set(ByVal value As Boolean)
            If fLoad = False Then
                If value <> Me.fFixed Then
                    Me.fDirty = True
                End If
            End If

            fFixed = IIf(IsNothing(value), 0, value)
        End Set
    End Property

    ''' <summary>
    ''' is the timesheet confirmed
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Passed() As Boolean
        Get
            Return fPassed
        End Get
        Set(ByVal value As Boolean)
            If fLoad = False Then
                If value <> Me.fPassed Then
                    Me.fDirty = True
                End If
            End If

            fPassed = IIf(IsNothing(value), False, value)
        End Set
    End Property

    ''' <summary>
    ''' is Billed
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Billed() As Boolean
        Get
            Return fBilled
        End Get
        Set(ByVal value As Boolean)
            If fLoad = False Then
                If value <> Me.fBilled Then
                    Me.fDirty = True
                End If
            End If

            fBilled = IIf(IsDBNull(value), False, value)
        End Set
    End Property

    ''' <summary>
    ''' indicate that is f under load mode
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Dirty will not change in this mode</remarks>
    Public Property Load() As Boolean
        Get
            Return fLoad
        End Get
        Set(ByVal value As Boolean)
            ' Set this True while filling the entry from stored data so the setters record
            ' values without flagging changes. It must be set back to False afterwards, or
            ' later edits are not tracked.
            fLoad = value
        End Set

    End Property
    ''' <summary>
    ''' unique id for the timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Refno() As Long
        Get
            Return fRefno
        End Get
        Set(ByVal value As Long)
            ' Setting Refno never marks the entry dirty.
            fRefno = value
        End Set
    End Property


    ''' <summary>
    ''' unique id for the client
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ClientNo() As Long
        Get
            Return fClientNo
        End Get
        Set(ByVal value As Long)
            If fLoad = False Then
                If value <> Me.fClientNo Then
                    Me.fDirty = True
                End If
            End If
            fClientNo = value
        End Set
    End Property

    ''' <summary>
    ''' Has the timesheet been assigned a job
    ''' that is the jobcode and job are set
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property HasJob() As Boolean
        Get

            ' Type "C" is also required, so "D" and "N" entries never report a job.
            HasJob = False
            If Not String.IsNullOrEmpty(Me.fJobCode) Then
                If fJob IsNot Nothing Then
                    If Me.fType = "C"c Then
                        HasJob = True
                    End If
                End If
            End If

        End Get
    End Property

    ''' <summary>
    ''' Has the timesheet been assigned a staff
    ''' that is the staff id and user are set
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property HasStaff() As Boolean
        Get

            ' This is True only when both a staff code and a User object are present; setting
            ' StaffCode alone is not enough.
            HasStaff = False
            If Not String.IsNullOrEmpty(Me.fStaffCode) Then
                If fUser IsNot Nothing Then
                    Return True
                End If
            End If

        End Get
    End Property

    ''' <summary>
    ''' is the date set for this timesheet
    ''' </summary>
    ''' <value>HasDate</value>
    ''' <returns>boolean</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property HasDate() As Boolean
        Get
            HasDate = False
            ' A Date always passes IsDate, so the real test is that fDate differs from the
            ' default Date value.
            If IsDate(fDate) Then
                If Not fDate = Nothing Then
                    HasDate = True
                End If
            End If
        End Get
    End Property


    ''' <summary>
    ''' indicate that is the time sheet is dirty
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Dirty() As Boolean
        Get
            Return fDirty
        End Get

        Set(ByVal value As Boolean)
            fDirty = value
        End Set

    End Property

    ''' <summary>
    ''' call this empty constructor when Load is needed
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()


    End Sub

    Public Sub New(ByVal dtDate As Date)

        ' This uses the DateSheet property, so an entry built this way is dirty unless dtDate
        ' is the default Date.
        Me.DateSheet = dtDate

    End Sub

    ''' <summary>
    ''' class constructor for a new instance
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal charType As Char, ByVal dtDate As Date)

        Me.fRefno = 0
        Me.fPassed = False
        Me.fUnits = 0
        Me.fDate = dtDate
        Me.fTotalTime = semptytimestring
        Me.fStartTime = semptytimestring
        Me.fEndTime = semptytimestring
        Me.fAmount = 0.0

        Me.fType = charType
        Select Case charType
            Case "C"c
                ' This goes through the Description property, so with Load False a "C" entry
                ' starts dirty. String.Empty for "D" and "N" compares equal to the unset field
                ' and leaves Dirty False. Any other type character leaves Description as
                ' Nothing.
                Me.Description = "Description"
            Case "D"c, "N"c
                Me.Description = String.Empty
        End Select

    End Sub

    ''' <summary>
    ''' user/staff object who created this timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property User() As AssignedToItem
        Get
            Return fUser
        End Get
        Set(ByVal value As AssignedToItem)
            ' This keeps StaffCode in step with the user and never touches Dirty. Setting
            ' Nothing clears the staff code.
            If Not value Is Nothing Then
                fStaffCode = value.Code
                fUser = value
            Else
                fStaffCode = String.Empty
                fUser = Nothing
            End If
        End Set

    End Property

    ''' <summary>
    ''' job object/Service for this timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Job() As clsServiceItem
        Get
            Return fJob
        End Get
        Set(ByVal value As clsServiceItem)
            If Not value Is Nothing Then
                fJob = value
                ' JobCode follows the service name, and this setter never changes Dirty.
                fJobCode = value.ServiceName
                ' HasJob is true only for type "C" with both a job code and a job object, and
                ' HasStaff needs a User. So JobRateGradeID is taken from the job only when
                ' User and Type were set before Job. In every other case, including value
                ' Nothing, the earlier JobRateGradeID stays.
                If HasStaff AndAlso HasJob Then
                    fJobRateGradeID = fJob.RefNo
                End If
            Else
                fJob = Nothing
                fJobCode = String.Empty
            End If

        End Set

    End Property

    ''' <summary>
    ''' Rate of the timesheet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RateID() As Long
        Get
            Return fRateID
        End Get
        Set(ByVal value As Long)
            ' Dirty is set only on an actual change, and only outside Load.
            If fRateID <> value Then
                fRateID = value
                If Load = False Then
                    fDirty = True
                End If
            End If

        End Set
    End Property

    Public Property JobRateGradeID() As Long
        Get
            Return fJobRateGradeID
        End Get

        Set(ByVal value As Long)
            If fJobRateGradeID <> value Then
                fJobRateGradeID = value
                If Load = False Then
                    fDirty = True
                End If
            End If
        End Set

    End Property


    Public Sub setTimesheetAmount()
        Dim rate As Double
        'the getrateamount() will determine the multiplier
        'base on job type, job rate grade or user rate grade
        rate = fUser.getRateAmount(fJob, fDate)
        ' User must be set. The result goes through TotalAmount, so it marks the entry dirty
        ' unless Load is True.
        Me.TotalAmount = rate * Me.Units
    End Sub


    Public Sub setTimesheetUnits(ByVal totalmins As Long)
        ' The field is written directly, so neither the 1440 cap nor the dirty flag applies.
        ' Units stay 0 when UnitTime or totalmins is zero or negative. User must be set.
        fUnits = 0
        If Me.fUser.UnitTime > 0 And totalmins > 0 Then
            Dim dVal As Decimal
            'based of the assigned user's units set
            'total units = time spent / unitvalue
            If fUser.Units.ToLower = "hours" Then
                ' The / operator divides as floating point, so the fraction survives until
                ' Math.Ceiling rounds any part unit up. UnitTime 6 in minutes with 20 minutes
                ' gives 3.33, so 4 units. UnitTime 1 in hours with 90 minutes gives 1.5, so 2
                ' units.
                dVal = totalmins / (fUser.UnitTime * 60)
            Else
                dVal = totalmins / (fUser.UnitTime)
            End If

            fUnits = Math.Ceiling(dVal)
        End If
    End Sub

    ''' <summary>
    ''' sets the total time for the timesheet based on the total units
    ''' </summary>
    ''' <param name="totalunits">timesheet units</param>
    ''' <remarks></remarks>
    Public Sub setTimesheetTotalTime(ByVal totalunits As Long)
        'reset
        Me.fTotalTime = semptytimestring
        Dim sTotalTime As String
        Dim ltotalMin As Long
        Dim lTotalHr As Long

        ' This reverses setTimesheetUnits and also needs User. With zero or negative UnitTime
        ' or units, the total stays "00:00".
        If Me.fUser.UnitTime > 0 And totalunits > 0 Then

            If fUser.Units.ToLower = "hours" Then
                'total units= total time /(60 * unitvalue)
                ltotalMin = 60 * fUser.UnitTime * totalunits
            Else
                'total units = total time /unitvalue
                ltotalMin = fUser.UnitTime * totalunits
            End If

            'total time in minutes
            Dim ltotalsec As Long
            ltotalsec = ltotalMin Mod 60
            lTotalHr = ltotalMin \ 60
            ' This gives whole hours and remainder minutes. UnitTime 6 in minutes with 4 units
            ' gives 24 minutes, "00:24"; UnitTime 1 in hours with 3 units gives "03:00".
            ' Format "00" is only a minimum width, so 100 hours or more prints three digits.
            ' The field is set directly and Dirty does not change.
            sTotalTime = Format(lTotalHr, "00") & ":" & Format(ltotalsec, "00")
            Me.fTotalTime = sTotalTime

        End If


    End Sub

    ''' <summary>
    ''' call this method to insert a new record or to edit an existing timesheet
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Modify() As Integer

        ' VB array bounds are inclusive, so params(17) has 18 slots (0 to 17) and
        ' logparams(15) has 16. Slot 17 of params is filled below with @refno or
        ' @jobrategradeid depending on the type.
        Dim params(17) As System.Data.Common.DbParameter
        Dim logparams(15) As System.Data.Common.DbParameter

        Dim iresult As Integer

        Try
            params(0) = Parameter("@clientno", Me.ClientNo)
            params(1) = Parameter("@clientid", Me.ClientID)
            params(2) = Parameter("@chargeabletype", Me.Type)
            'We charge normal, data processing and chargeable time but not for non-chargeable time
            If Me.Type = "N" Then
                params(3) = Parameter("@charge", False)
            Else
                params(3) = Parameter("@charge", True)
            End If
            params(4) = Parameter("@fixed", Me.FixedCost)
            params(5) = Parameter("@description", Me.Description)
            params(6) = Parameter("@staff", Me.StaffCode)
            params(7) = Parameter("@jobcode", Me.JobCode)
            ' @datesheet is sent as fixed dd/MM/yyyy text whatever the current culture, while
            ' @newdatesheet carries the Date value itself.
            params(8) = Parameter("@datesheet", Me.DateSheet.ToString("dd/MM/yyyy"))
            ' This records the time of day of the save, not any time taken from the entry.
            params(9) = Parameter("@timesheet", Now.ToLongTimeString)
            ' Times are held as "HH:mm" and get ":00" seconds appended here.
            params(10) = Parameter("@starttime", Me.StartTime & ":00")
            params(11) = Parameter("@endtime", Me.EndTime & ":00")
            params(12) = Parameter("@totaltime", Me.TotalTime & ":00")
            params(13) = Parameter("@units", Me.Units)
            params(14) = Parameter("@totalamount", Me.TotalAmount)
            params(15) = Parameter("@confirm", Me.Passed)
            params(16) = Parameter("@newdatesheet", Me.DateSheet)

            logparams(0) = Parameter("@clientno", Me.ClientNo)
            logparams(1) = Parameter("@clientid", Me.ClientID)
            logparams(2) = Parameter("@chargeabletype", Me.Type)
            'We charge normal, data processing and chargeable time but not for non-chargeable time
            If Me.Type = "N" Then
                logparams(3) = Parameter("@charge", False)
            Else
                logparams(3) = Parameter("@charge", True)
            End If
            logparams(4) = Parameter("@fixed", Me.FixedCost)
            logparams(5) = Parameter("@description", Me.Description)
            logparams(6) = Parameter("@staff", Me.StaffCode)
            logparams(7) = Parameter("@jobcode", Me.JobCode)
            logparams(8) = Parameter("@datesheet", Me.DateSheet.ToString("dd/MM/yyyy"))
            logparams(9) = Parameter("@timesheet", Now.ToLongTimeString)
            logparams(10) = Parameter("@starttime", Me.StartTime & ":00")
            logparams(11) = Parameter("@endtime", Me.EndTime & ":00")
            logparams(12) = Parameter("@totaltime", Me.TotalTime & ":00")
            logparams(13) = Parameter("@units", Me.Units)
            logparams(14) = Parameter("@totalamount", Me.TotalAmount)
            logparams(15) = Parameter("@confirm", Me.Passed)

            ' Only type "C" writes job_rate_grade_id and rate_id. For other types those
            ' columns keep their stored values and the log row leaves them out. ReDim Preserve
            ' keeps the slots already filled.
            If Me.Type = "C" Then

                'update and insert rate changes in time spent
                'with their respective columns.
                ReDim Preserve params(19)
                ReDim Preserve logparams(19)

                params(17) = Parameter("@jobrategradeid", Me.JobRateGradeID)
                params(18) = Parameter("@rateid", Me.RateID)
                params(19) = Parameter("@refno", Me.Refno)


                logparams(16) = Parameter("@jobrategradeid", Me.JobRateGradeID)
                logparams(17) = Parameter("@rateid", Me.RateID)
                logparams(18) = Parameter("@timesheetid", Me.Refno)
                ' Now.ToString uses the current culture's date and time format.
                logparams(19) = Parameter("@dateamended", Now.ToString)

                ' Both branches run an UPDATE keyed on refno, so Refno must already identify a
                ' stored row. The log INSERT is a separate call made afterwards.
                ExecNonQueryParam("UPDATE timesheetbuildup SET clientno = @clientno, clientid = @clientid, chargeabletype = @chargeabletype, charge = @charge, fixed = @fixed, description = @description, staff= @staff,  jobcode = @jobcode , datesheet = @datesheet, timesheet = @timesheet, starttime = @starttime, endtime = @endtime, totaltime = @totaltime, units = @units, totalamount = @totalamount , confirm = @confirm, new_datesheet = @newdatesheet, job_rate_grade_id = @jobrategradeid, rate_id = @rateid WHERE refno = @refno", params)
                ExecNonQueryParam("INSERT INTO timesheetbuilduplog(client_no, client_id, chargeable_type, charge, fixed, description, staff, job_code, datesheet, timesheet, start_time, end_time, total_time, unit, total_amount, confirm, job_rate_grade_id, rate_id, timesheet_id, date_amended) VALUES(@clientno, @clientid, @chargeabletype, @charge, @fixed, @description, @staff, @jobcode, @datesheet, @timesheet, @starttime, @endtime, @totaltime, @units, @totalamount, @confirm, @jobrategradeid, @rateid, @timesheetid, @dateamended )", logparams)

            Else
                params(17) = Parameter("@refno", Me.Refno)

                ReDim Preserve logparams(17)
                logparams(16) = Parameter("@timesheetid", Me.Refno)
                logparams(17) = Parameter("@dateamended", Now.ToString)

                ExecNonQueryParam("UPDATE timesheetbuildup SET clientno = @clientno, clientid = @clientid, chargeabletype = @chargeabletype, charge = @charge, fixed = @fixed, description = @description, staff= @staff,  jobcode = @jobcode , datesheet = @datesheet, timesheet = @timesheet, starttime = @starttime, endtime = @endtime, totaltime = @totaltime, units = @units, totalamount = @totalamount , confirm = @confirm, new_datesheet = @newdatesheet WHERE refno = @refno", params)
                ExecNonQueryParam("INSERT INTO timesheetbuilduplog(client_no, client_id, chargeable_type, charge, fixed, description, staff, job_code, datesheet, timesheet, start_time, end_time, total_time, unit, total_amount, confirm, timesheet_id, date_amended) VALUES(@clientno, @clientid, @chargeabletype, @charge, @fixed, @description, @staff, @jobcode, @datesheet, @timesheet, @starttime, @endtime, @totaltime, @units, @totalamount, @confirm, @timesheetid, @dateamended )", logparams)

            End If

            ' This is reached only when both statements return without an exception. The
            ' result is therefore 1 on success and 0 after an error, which is shown in a
            ' message box rather than thrown.
            iresult += 1
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

        Return iresult

    End Function


    Public Function Delete() As Integer

        Dim iresult As Integer = 0

        Try
            ' Log rows for this entry are removed before the entry itself. The returned value
            ' comes from the second statement only.
            iresult = ExecNonQuery("DELETE FROM timesheetbuilduplog WHERE timesheet_id = " & Me.Refno)
            iresult = ExecNonQuery("DELETE FROM timesheetbuildup WHERE refno = " & Me.Refno)
        Catch ex As Exception
            ' Errors are shown, not rethrown. If either statement fails, the result is 0.
            MsgBox(ex.Message)
            iresult = 0
        End Try
        Return iresult

    End Function

    ''' <summary>
    ''' establish equality based on refno
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>

    Public Overrides Function Equals(ByVal obj As Object) As Boolean

        Dim bEqual As Boolean = False

        'if object m.Refno<> nothing then they are equal
        'if both of them has same refno
        'not equal otherwise
        If Not IsDBNull(obj.refno) Then
            If Me.fRefno = obj.refno Then
                bEqual = True
            End If
        End If
        Return bEqual

    End Function


    Public Overrides Function ToString() As String
        ' This returns the full type name, not any entry data.
        Return Me.GetType().ToString()
    End Function
End Class
