' Holds one pay grade (ID, name, start date) and looks up its charge-out rates in the
' ChargeOutRate and JobRateGrade tables through the DAC_DAL.Dac helpers. Every rate query filters
' on GradeID, so the ID must be set through the constructor before any of them runs. setRates
' caches the latest rate dated up to today in a private list. GetRate and getRateAmount resolve a
' rate as of a given date; getRateAmount first maps a job to a rate name through JobRateGrade.
Imports System.Text

Public Class Grade

    Private fGradeID As Long
    Private fGradeName As String
    Private fGradeDate As String
    ''' <summary>
    ''' Filled only by setRates, which replaces the list on each call, so it holds at most one rate.
    ''' </summary>
    Private fLstRates As List(Of ChargeOutRate)

    Public Property GradeID() As Long
        Get
            Return fGradeID
        End Get
        Set(ByVal value As Long)
            fGradeID = value
        End Set
    End Property

    Public Property GradeName() As String
        Get
            Return fGradeName
        End Get
        Set(ByVal value As String)
            fGradeName = value
        End Set
    End Property


    Public Property GradeDate() As Date
        Get
            Return fGradeDate
        End Get
        Set(ByVal value As Date)
            fGradeDate = value
        End Set
    End Property

    ''' <summary>
    ''' igrade becomes GradeID, the key every query below filters on, widened from Integer to Long.
    ''' </summary>
    Public Sub New(ByVal lref As Long, ByVal igrade As Integer, ByVal sName As String, ByVal dtStart As Date)
        fGradeID = igrade
        fGradeName = sName
        fGradeDate = dtStart
    End Sub

    Public Sub setRates()
        Dim sSql As New Text.StringBuilder
        fLstRates = New List(Of ChargeOutRate)

        sSql.Append("SELECT * FROM ChargeOutRate WHERE grade_id = " & GradeID & " ")
        ' Today's date is written as a month-first # literal, the form the query engine always reads.
        sSql.Append("AND rate_date <= #" & Now.ToString("MM\/dd\/yyyy") & "# ")
        sSql.Append("ORDER BY ref_no ")

        ' dtStart starts at the Date default (midnight, 1 January of year 1), so the first row
        ' with a real rate_date is taken, and a later row replaces it only with a strictly later
        ' date.
        Dim dtStart As Date
        Dim da As Data.DataTable
        Dim oRate As ChargeOutRate
        Dim dr As DataRow = Nothing
        Dim s As String = sSql.ToString
        Try
            da = DAC_DAL.Dac.ExecDataReader(s, False)
            For Each r As DataRow In da.Rows
                'we need to find the most rate applicable
                If r.Item("rate_date") > dtStart Then   'find the most recent rate
                    dtStart = r.Item("rate_date")
                    dr = r
                End If
            Next
            ' When no row is dated up to today, dr stays Nothing and the list stays empty.
            If Not dr Is Nothing Then
                oRate = New ChargeOutRate
                oRate.Refno = dr("ref_no")
                oRate.RateName = dr("rate_name")
                oRate.RateDate = dr("rate_date")
                oRate.RateAmount = dr("amount")
                fLstRates.Add(oRate)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns 0 when the job has no JobRateGrade row for this grade, when no rate of that name is
    ''' dated on or before dtStart, or when a query fails; a failure is shown in a message box
    ''' instead of being thrown.
    ''' </summary>
    Public Function getRateAmount(ByVal oJb As clsServiceItem, ByVal dtStart As Date) As Double
        'jobRateGrade
        'chargeoutrate: grade_id, rate_name

        Dim dRate As Double
        Dim s As String = "SELECT [rate_name] FROM jobRateGrade WHERE grade_id = " & GradeID.ToString & " AND job_id = " & oJb.RefNo.ToString
        Dim dr As DataRow
        ' Upper bound 2 gives three slots, one per named parameter below.
        Dim prmtrs(2) As Data.Common.DbParameter
        Try
            dr = DAC_DAL.Dac.ExecuteFirstDataRow(s)
            If Not dr Is Nothing Then
                prmtrs(0) = DAC_DAL.Dac.Parameter("@Grade_ID", GradeID.ToString)
                prmtrs(1) = DAC_DAL.Dac.Parameter("@rateDate", dtStart.ToString)
                prmtrs(2) = DAC_DAL.Dac.Parameter("@ratename", GlobalFunctions.NzString(dr("rate_name"), ""))
                ' Descending date order puts the newest rate not later than dtStart first.
                s = "SELECT [amount] FROM chargeoutrate WHERE grade_id = @Grade_ID AND rate_date <= @rateDate AND rate_name = @ratename order by rate_date desc"
                dr = DAC_DAL.Dac.ExecuteFirstDataRow(s, prmtrs)
                If Not dr Is Nothing Then
                    dRate = dr("amount")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return dRate
    End Function

    ''' <summary>
    ''' When no row matches, the result is a new, unfilled ChargeOutRate rather than Nothing.
    ''' </summary>
    Public Function GetRate(ByVal sRateName As String, ByVal dtStart As Date) As ChargeOutRate

        Dim sSql As String
        Dim oRate As New ChargeOutRate
        ' The date goes into a # literal written as MM/dd/yyyy.
        sSql = "SELECT * FROM ChargeOutRate WHERE grade_id = " & GradeID.ToString & " AND rate_name = '" & Replace(sRateName, "'", "''") & "' " & _
            " AND rate_date <=  #" & dtStart.ToString("MM\/dd\/yyyy") & "# ORDER BY rate_date, ref_no "
        '- more than one rate could be detected here - for different dates!!
        'therefore get rate with highest rate date??
        Dim da As Data.DataTable
        Try
            da = DAC_DAL.Dac.ExecDataReader(sSql, False)
            ' Each row overwrites the same object, so the last row wins: with ascending rate_date
            ' then ref_no order, that is the latest date and the highest ref_no among ties. A null
            ' rate_name becomes an empty string and a null amount becomes 0.0.
            For Each dr As DataRow In da.Rows
                oRate.Refno = dr.Item("ref_no")
                oRate.RateName = IIf(IsDBNull(dr.Item("rate_name")) = True, "", dr.Item("rate_name"))
                oRate.RateDate = dr.Item("rate_date")
                oRate.RateAmount = IIf(IsDBNull(dr.Item("amount")) = True, 0.0, dr.Item("amount"))
            Next
        Catch ex As Exception
            Throw ex
        End Try
        Return oRate
    End Function

    ''' <summary>
    ''' Keeps the last row read, or 0 when no row matches or the query fails; the reader is closed
    ''' in Finally on every path.
    ''' </summary>
    Public Function getJobRateGradeID(ByVal oJb As clsServiceItem) As Long
        Dim lID As Long
        Dim s As String = "SELECT [job_rate_grade_id] FROM jobRateGrade WHERE grade_id = " & GradeID.ToString & " AND job_id = " & oJb.RefNo.ToString
        Dim rdr As Data.IDataReader = Nothing
        Try
            rdr = DAC_DAL.Dac.ExecReader(s)
            While rdr.Read
                lID = rdr("job_rate_grade_id")
            End While
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If rdr IsNot Nothing Then
                rdr.Close()
                rdr.Dispose()
            End If
        End Try
        Return lID
    End Function

    ''' <summary>
    ''' Maps each job_rate_grade_id to its rate_name for this job and grade; a repeated ID makes
    ''' Dictionary.Add throw, and that error is rethrown.
    ''' </summary>
    Public Function GetJobGradeDetails(ByVal ojob As clsServiceItem) As Dictionary(Of Long, String)
        Dim sSql As String = "SELECT * FROM JobRateGrade WHERE job_id = " & ojob.RefNo.ToString & " AND " & _
            "grade_id = " & GradeID.ToString
        Dim da As Data.DataTable
        Dim dc As New Dictionary(Of Long, String)
        Dim lRefNo As Long
        Dim sRateName As String
        Try
            da = DAC_DAL.Dac.ExecDataReader(sSql, False)
            For Each dr As DataRow In da.Rows
                lRefNo = dr("job_rate_grade_id")
                sRateName = dr("rate_name")
                dc.Add(lRefNo, sRateName)
            Next

        Catch ex As Exception
            Throw ex
        End Try

        Return dc
    End Function

    Public Overrides Function toString() As String
        Return GradeName & " " & GradeID.ToString & " " & GradeDate.ToString
    End Function

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Equality rests on GradeID alone. Anything that is not a Grade is never equal.
        Dim other As Grade = TryCast(obj, Grade)
        ' A failed test falls through to End Function, which returns the Boolean default, False.
        If other IsNot Nothing AndAlso GradeID = other.GradeID Then
            Return True
        End If
    End Function
End Class
