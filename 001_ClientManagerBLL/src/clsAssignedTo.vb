' Describes a user who can be assigned work, and keeps a shared, cached list of all such users.
' Rate and grade lookups are passed on to the user's Grade object and fall back to defaults when
' no grade is attached. Working time over a date span is totalled from the per-weekday hours
' stored for the user's code. The list is read from SYS_USER on first access and re-read only
' after two minutes, and then only if the users timestamp shows a change.
Imports ClientManager_DAL
Imports DAC_DAL
Public Class AssignedToItem
    Private _Refno As Integer = 0
    Private _Code As String = String.Empty
    Private _Name As String = String.Empty
    Private _Dept As String = String.Empty
    Private _gradeID As Long = 0
    Private _unit As String = String.Empty
    Private _unitTime As Integer = 0
    ''' <summary>
    ''' Refresh fills only GradeID, so this stays Nothing until a Grade is assigned elsewhere; until
    ''' then the rate methods return their defaults.
    ''' </summary>
    Private fGrade As Grade
    ''' <summary>
    ''' Seconds of working time, as totalled by getTime over the span passed to
    ''' SetWorkingWeekDetails.
    ''' </summary>
    Private _WorkingWeek As Long
    Public Property Refno() As Integer
        Get
            Return _Refno
        End Get
        Set(ByVal Value As Integer)
            _Refno = Value
        End Set
    End Property
    Public Property Code() As String
        Get
            Return _Code
        End Get
        Set(ByVal Value As String)
            _Code = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    Public Property Dept() As String
        Get
            Return _Dept
        End Get
        Set(ByVal Value As String)
            _Dept = Value
        End Set
    End Property
    Public Property GradeID() As Long
        Get
            Return _gradeID
        End Get
        Set(ByVal Value As Long)
            _gradeID = Value
        End Set
    End Property
    Public Property Units() As String
        Get
            Return _unit
        End Get
        Set(ByVal Value As String)
            _unit = Value
        End Set
    End Property
    Public Property UnitTime() As Integer
        Get
            Return _unitTime
        End Get
        Set(ByVal Value As Integer)
            _unitTime = Value
        End Set
    End Property
    Public Property WorkingWeek As Long
        Get
            Return _WorkingWeek
        End Get
        Set(ByVal Value As Long)
            _WorkingWeek = Value
        End Set
    End Property
    Public Sub SetWorkingWeekDetails(dt1 As Date, dt2 As Date)
        Me.WorkingWeek = getTime(dt1, dt2)
    End Sub

    Public Property Grade() As Grade
        Get
            Return fGrade
        End Get
        Set(ByVal Value As Grade)
            fGrade = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns 0 when no Grade is attached; otherwise the Grade works out the amount for this job
    ''' and start date.
    ''' </summary>
    Public Function getRateAmount(ByVal oJob As clsServiceItem, dtStart As Date) As Double
        Dim nReturn As Double = 0
        Dim o As Grade
        o = Me.Grade
        If o IsNot Nothing Then
            nReturn = o.getRateAmount(oJob, dtStart)
        End If
        Return nReturn
    End Function

    ''' <summary>
    ''' Without a Grade, or when the job has no grade details, an empty ChargeOutRate is returned
    ''' rather than Nothing.
    ''' </summary>
    Public Function GetRate(ByVal oJob As clsServiceItem, dtStart As Date) As ChargeOutRate
        Dim oReturn As New ChargeOutRate
        Dim sGrade As String
        Dim arGrades As Dictionary(Of Long, String)
        Dim o As Grade
        o = Me.Grade
        If o IsNot Nothing Then
            arGrades = o.GetJobGradeDetails(oJob)
            If arGrades.Count > 0 Then
                ' Only the first grade name returned for the job is used; any others are ignored.
                sGrade = arGrades.Values(0)
                oReturn = o.GetRate(sGrade, dtStart)
            End If
        End If
        Return oReturn
    End Function

    ''' <summary>
    ''' With no Grade this falls through and returns the Long default, 0.
    ''' </summary>
    Public Function getGradeRateID(ByVal oJob As clsServiceItem) As Long
        If Me.Grade IsNot Nothing Then
            Return Me.Grade.getJobRateGradeID(oJob)
        End If
    End Function

    ''' <summary>
    ''' Same lookup as GetRate but returns only the rate's Refno, or 0 when there is no Grade or no
    ''' grade detail for the job.
    ''' </summary>
    Public Function getRateID(ByVal oJob As clsServiceItem, dtSt As Date) As Long
        If Me.Grade IsNot Nothing Then
            Dim arGradeDetails As Dictionary(Of Long, String)
            Dim o As Grade = Me.Grade
            arGradeDetails = o.GetJobGradeDetails(oJob)
            If arGradeDetails.Count > 0 Then
                Dim sGrade As String
                sGrade = arGradeDetails.Values(0)
                Dim oCoRate As ChargeOutRate = o.GetRate(sGrade, dtSt)
                Return oCoRate.Refno
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns seconds, counting both end dates, so a Monday-to-Friday span covers five days. With
    ''' no userrates rows for this code the result is 0.
    ''' </summary>
    Public Function getTime(ByVal dtStartPt As Date, dtEndPt As Date) As Long
        Dim sSQL As String
        Dim hrsperday As Dictionary(Of Integer, String) = New Dictionary(Of Integer, String)
        Dim tm As String
        Dim tm1 As String
        Dim initialT As Long = 0
        sSQL = "SELECT weekday, hrsperday, enabled " _
         & " FROM userrates WHERE code = '" & Replace(Me.Code, "'", "''") & "' "
        Try
            Dim H As Integer
            Dim M As Integer
            Dim oData As DataTable = Dac.ExecDataReader(sSQL, False)
            If oData.Rows.Count > 0 Then
                Dim datached As Integer
                For i As Integer = 0 To oData.Rows.Count - 1
                    ' At most seven rows are read, one per weekday; a repeated weekday value would
                    ' make Add throw.
                    If i > 6 Then Exit For
                    If oData.Rows(i).Item("enabled") = True Then
                        ' "07:30" is stored as "0730"; disabled days count as zero hours.
                        hrsperday.Add(oData.Rows(i).Item("weekday"), Replace(oData.Rows(i).Item("hrsperday"), ":", ""))
                    Else
                        hrsperday.Add(oData.Rows(i).Item("weekday"), "0000")
                    End If
                Next
                For i As Integer = 0 To DateDiff("d", dtStartPt, dtEndPt)
                    ' Sunday-first numbering gives 1 to 7, so lookups use datached - 1; the
                    ' weekday column must therefore hold 0 for Sunday through 6 for Saturday. A
                    ' missing key throws and is rethrown below.
                    datached = Weekday(DateAdd("d", i, dtStartPt), FirstDayOfWeek.Sunday)
                    If datached <= 7 Then
                        tm = Mid(hrsperday.Item(datached - 1), 1, 2)
                        tm1 = Mid(hrsperday.Item(datached - 1), 3, 2)
                        H = Convert.ToInt32(IIf(tm = "", Convert.ToInt32("0"), tm))
                        M = Convert.ToInt32(IIf(tm1 = "", Convert.ToInt32("0"), tm1))
                        ' "0730" gives H=7 and M=30, adding 7*3600 + 30*60 = 27000 seconds for
                        ' that day.
                        initialT = initialT + H * 3600 + M * 60
                    End If
                Next
            End If
        Catch ex As Exception
            initialT = 0
            Throw ex
        End Try
        Return initialT
    End Function

    Public Function GetTimesheetUserDescriptions() As List(Of clsTimesheetUserDescription)
        Return clsOptionsManager.GetTimesheetUserDescriptionList(Me)
    End Function


    ''' <summary>
    ''' Predicate for List(Of clsAllowedDiaryUser).Find: True when the link allows this user.
    ''' </summary>
    Public Function Contains(ByVal pAllowed As clsAllowedDiaryUser) As Boolean
        Return pAllowed.AllowedCode = Code
    End Function
End Class

Public Class AssignedToItems

    Private Shared _PopulatedList As List(Of AssignedToItem)
    Private Shared _LastRead As DateTime = DateTime.MinValue

    ''' <summary>
    ''' Within two minutes of the last read, the cached list is returned without touching the
    ''' database.
    ''' </summary>
    Public Shared ReadOnly Property PopulatedList() As List(Of AssignedToItem)

        Get

            If _PopulatedList Is Nothing Then

                Refresh()

            ElseIf Now > _LastRead.AddMinutes(2) Then
                ' After two minutes, the list is reloaded only if the users timestamp is newer
                ' than the last read; otherwise the check repeats on each later access.
                If _LastRead < clsSystemManager.ReadTimeStamp(eTimeStampColumn.Users) Then
                    Refresh()
                End If
            End If
            Return _PopulatedList

        End Get

    End Property

    Public Shared Sub Refresh()

        ' A new list replaces the old one, so callers holding the previous reference keep the old
        ' contents.
        _PopulatedList = New List(Of AssignedToItem)
        Dim aData As DataTable

        Try
            aData = Dac.ExecDataTable("Select SU.Refno,SU.Code,SU.Name,SU.Dept, SU.grade_id,SU.unit,SU.time From  SYS_USER SU ")
            Dim aUserItem As AssignedToItem

            ' The read time is set after the query succeeds, so a failed query leaves the previous
            ' time in place.
            _LastRead = Now
            Dim nCount As Integer = aData.Rows.Count
            _PopulatedList.Capacity = nCount

            If nCount > 0 Then
                For Each oRow In aData.Rows
                    aUserItem = New AssignedToItem
                    With aUserItem
                        .Refno = NzLong(oRow("Refno"), 0)
                        .Code = NzString(oRow("Code"), "")
                        .Dept = NzString(oRow("Dept"), "")
                        .Name = NzString(oRow("Name"), "")
                        .GradeID = NzLong(oRow("grade_id"), 0)
                        .Units = NzString(oRow("unit"), "")
                        .UnitTime = NzLong(oRow("time"), 0)
                    End With
                    _PopulatedList.Add(aUserItem)
                Next
            End If

        Catch ex As Exception

            Throw ex
        Finally
            aData = Nothing
        End Try

    End Sub
End Class
