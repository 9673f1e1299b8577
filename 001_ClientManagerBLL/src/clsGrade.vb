' Represents one row of the Grade table together with the charge-out rates that apply to it on a
' chosen rate date, and writes both back to the database. A grade is filled either from a DataRow
' passed to the constructor or by one of the Load overloads. Either way it reads the row, picks
' the rate date, fetches the rate list and the grade's rate dates through clsOptionsManager, then
' snapshots the rates and flags which are in use. Property setters mark the object dirty only
' while m_Loading is False, and Dirty also reports any changed rate. Save inserts or updates the
' grade row, then saves each changed rate, stamping new rates with the grade ID and the current
' rate date.
Option Explicit On

Imports System.Text
Imports System.ComponentModel.DataAnnotations
Imports ClientManager_DAL
Imports DAC_DAL
Imports System.Data.Common

Public Class clsGrade
    'private variables
    Private m_Refno As Long = 0

    Private m_GradeID As Long = 0
    Private m_Name As String = String.Empty
    Private m_AppliedDate As Date
    Private m_ConvertedGrade As Boolean = False

    'control variables

    Private m_Dirty As Boolean = False
    ''' <summary>
    ''' Set to True while a Load overload runs, so that setters used during loading do not mark the
    ''' object dirty.
    ''' </summary>
    Private m_Loading As Boolean = False


    ''' <summary>
    ''' Working list of rates that is edited and saved; it stays Nothing after New(DataRow) with a
    ''' Nothing row, and only the parameterless constructor creates it empty.
    ''' </summary>
    Private m_LstChargeOuts As List(Of clsChargeOutRate)
    ''' <summary>
    ''' Snapshot clones of the rates as loaded, kept apart from the working list so
    ''' CopyCurrentRateTable can rebuild from unedited values.
    ''' </summary>
    Private m_LstCurrentChargeOuts As New List(Of clsChargeOutRate)

    ''' <summary>
    ''' Rate dates on which this grade has rates; Save reloads it afterwards.
    ''' </summary>
    Private m_LstRateDates As New List(Of Date)
    ''' <summary>
    ''' Rate date the working list belongs to; it is stamped on new rates when they are saved.
    ''' </summary>
    Private m_RateDate As Date? = Nothing
    Private m_RatesInUseTable As DataTable
    Public ReadOnly Property RefNo() As Long
        Get
            Return m_Refno
        End Get
    End Property


    Public Property Grade_ID() As Long
        Get
            Return m_GradeID
        End Get
        Set(ByVal value As Long)
            ' Each setter marks the object dirty only when the value actually changes and no load
            ' is in progress.
            If m_GradeID <> value Then
                m_GradeID = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    <Required(ErrorMessage:="Name is required")> _
    <StringLength(50, ErrorMessage:="Name length cannot exceed 50 characters")> _
   Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            If Not m_Name = value Then
                m_Name = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Applied_Date() As Date
        Get
            Return m_AppliedDate
        End Get
        Set(ByVal value As Date)
            If m_AppliedDate <> value Then
                m_AppliedDate = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property Converted_Grade() As Boolean
        Get
            Return m_ConvertedGrade
        End Get
        Set(ByVal value As Boolean)
            If m_ConvertedGrade <> value Then
                m_ConvertedGrade = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property


    Public Property Rate_Date() As Date?
        Get
            Return m_RateDate
        End Get
        Set(ByVal value As Date?)
            ' When no rate date is set yet, any assignment marks the object dirty, even assigning
            ' Nothing; once a date is set, only a different value does.
            If m_RateDate IsNot Nothing Then
                If Not Nullable.Equals(m_RateDate, value) Then
                    m_RateDate = value
                    If Not m_Loading Then m_Dirty = True
                End If
            Else
                m_RateDate = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property


    Public ReadOnly Property ChargeOutRates() As List(Of clsChargeOutRate)
        Get
            Return m_LstChargeOuts
        End Get
    End Property


    Public ReadOnly Property Dirty() As Boolean
        Get
            ' Dirty is True when a grade field changed or when any rate reports Dirty; the loop
            ' stops at the first dirty rate.
            Dim dirt As Boolean = m_Dirty
            If Not dirt Then
                For Each C As clsChargeOutRate In m_LstChargeOuts
                    If C.Dirty Then
                        dirt = True
                        Exit For
                    End If
                Next
            End If
            Return dirt
        End Get
    End Property

    Public ReadOnly Property UsedRateDates() As List(Of Date)
        Get
            Return Me.m_LstRateDates
        End Get
    End Property


    Public Sub New()
        ' This section is used to make the add new grade stuff work - an empty list needs to be created first
        ' Note the alternative New which loads the data for a given grade - need to keep the 2 aligned

        m_LstChargeOuts = New List(Of clsChargeOutRate)
    End Sub

    ''' <summary>
    ''' The rate date becomes the latest one on or before today, found by GetCurrentRateDate, and
    ''' dirty is cleared because loading is not an edit.
    ''' </summary>
    Public Sub New(ByVal pDatarow As DataRow)
        If pDatarow IsNot Nothing Then

            If RowToClass(pDatarow) Then

                m_RateDate = GetCurrentRateDate()

                m_LstChargeOuts = clsOptionsManager.GetChargeOutRateList(Me)
                m_LstRateDates = clsOptionsManager.GetListOfRateDatesForGrade(Me)

                Me.CreateCurrentRateTable()

                m_Dirty = False
            End If
        End If
    End Sub

    Public Function Load(ByVal pRefNo As Long, ByVal pRateDate As Date?) As Boolean
        Dim bOk As Boolean = False
        Dim strSQL As String = String.Empty

        m_Loading = True

        ' Loads by Ref_No; returns False when no row matches, and a missing rate date becomes
        ' 01/01/2000.
        strSQL = String.Format("SELECT [Ref_No],[Grade_ID] ,[Grade_Name], [Applied_Date], [Converted_Grade] FROM Grade WHERE [Ref_No] = {0}", pRefNo)

        If getData(strSQL) Then
            If pRateDate Is Nothing Then
                m_RateDate = CDate("01/01/2000")
            Else
                m_RateDate = pRateDate
            End If

            m_LstChargeOuts = clsOptionsManager.GetChargeOutRateList(Me)
            If m_RateDate Is Nothing Then
                If m_LstChargeOuts.Count = 0 Then
                    'can happen if a new grade is created with an exising grade_id 
                    'for instance if the grade name is changed and saved - ignore for now
                Else
                    m_RateDate = m_LstChargeOuts(0).RateDate
                End If
            End If
            m_LstRateDates = clsOptionsManager.GetListOfRateDatesForGrade(Me)

            ' The snapshot has to be built after the rate list is loaded so that the clones and
            ' in-use flags match the chosen rate date.
            Me.CreateCurrentRateTable()

            m_Dirty = False
            bOk = True
        End If
        m_Loading = False
        Return bOk
    End Function
    Public Function Load(ByVal pName As String, ByVal pRateDate As Date?) As Boolean
        Dim bOk As Boolean = False
        Dim strSQL As String = String.Empty

        m_Loading = True

        ' Single quotes in the name are doubled so a name containing an apostrophe still matches
        ' as a literal.
        strSQL = String.Format("SELECT [Ref_No],[Grade_ID] ,[Grade_Name], [Applied_Date], [Converted_Grade] FROM Grade WHERE [Grade_Name] = '{0}'", If(pName, String.Empty).Replace("'", "''"))

        If getData(strSQL) Then
            ' A missing rate date keeps whatever m_RateDate already held instead of using a
            ' default.
            If Not pRateDate Is Nothing Then
                m_RateDate = pRateDate
            End If
            m_LstChargeOuts = clsOptionsManager.GetChargeOutRateList(Me)
            ' Falls back to the first loaded rate's date; with no rates the date stays Nothing,
            ' and GetIsUsed then skips the in-use lookup.
            If m_RateDate Is Nothing Then
                If m_LstChargeOuts.Count = 0 Then
                    'can happen if a new grade is created with an exising grade_id 
                    'for instance if the grade name is changed and saved - ignore for now
                Else
                    m_RateDate = m_LstChargeOuts(0).RateDate
                End If
            End If
            m_LstRateDates = clsOptionsManager.GetListOfRateDatesForGrade(Me)

            Me.CreateCurrentRateTable()

            m_Dirty = False
            bOk = True
        End If
        m_Loading = False
        Return bOk
    End Function

    ''' <summary>
    ''' Uses only the first returned row and returns False when there are none; errors from
    ''' RowToClass propagate to the caller.
    ''' </summary>
    Private Function getData(ByVal pSQL As String) As Boolean
        Dim bOk As Boolean = False
        Dim dt As DataTable = Dac.ExecDataTable(pSQL)
        'Load the row
        If dt.Rows.Count > 0 Then
            Dim R As DataRow = dt.Rows.Item(0)
            If RowToClass(R) Then
                bOk = True
            End If
        End If
        Return bOk
    End Function


    ''' <summary>
    ''' Writes the fields directly, bypassing the setters, so nothing is marked dirty. DBNull
    ''' becomes 0, an empty string or False, and a NULL Applied_Date leaves the current value
    ''' unchanged.
    ''' </summary>
    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim bOk As Boolean = False
        Try
            m_Refno = CLng(IIf(DR.Item("Ref_No").Equals(DBNull.Value), 0, DR.Item("Ref_no")))
            m_GradeID = CLng(IIf(DR.Item("Grade_ID").Equals(DBNull.Value), 0, DR.Item("Grade_ID")))
            m_Name = CStr(IIf(DR.Item("Grade_Name").Equals(DBNull.Value), String.Empty, DR.Item("Grade_Name")))
            If DR.Item("Applied_Date").Equals(DBNull.Value) Then
            Else
                m_AppliedDate = CDate(DR.Item("Applied_Date"))
            End If
            m_ConvertedGrade = CBool(IIf(DR.Item("Converted_Grade").Equals(DBNull.Value), False, DR.Item("Converted_Grade")))
            bOk = True
        Catch ex As Exception
            bOk = False
            Throw
        End Try
        Return bOk
    End Function

    Public Function Save() As Boolean
        Dim bOK As Boolean = False

        ' An unsaved grade is inserted. A stored grade with a nonzero Grade_ID is updated without
        ' touching its Grade_ID column. One whose Grade_ID is 0 is updated including that column.
        If Me.m_Refno = 0 Then
            bOK = Me.InsertData()
        Else
            If m_GradeID <> 0 Then
                bOK = UpdateDataNoGradeID()
            Else
                bOK = Me.UpdateData()
            End If
        End If

        ' Saved rates may add a new rate date, so the date list is reloaded whatever path was
        ' taken.
        m_LstRateDates = clsOptionsManager.GetListOfRateDatesForGrade(Me)
        'new dates may have been available so reload list of dates

        Return bOK
    End Function
    Public Function InsertData() As Boolean
        Dim bOk As Boolean = False
        'Create the insert statement
        Dim StrFields As New StringBuilder
        Dim StrValues As New StringBuilder
        Dim params(3) As DbParameter ' There are 4 fields in the insert statement
        Dim RefNo As Long = 0

        ' When nothing changed, no statement runs and True is returned.
        If m_Dirty Then
            StrFields.Append("INSERT INTO Grade (")
            StrValues.Append(" VALUES(")

            StrFields.Append("[Grade_ID], ")
            StrValues.Append("@GID, ")

            params(0) = Dac.Parameter("@GID", Me.m_GradeID)

            StrFields.Append("[Grade_Name], ")
            StrValues.Append("@GNAME, ")
            If String.IsNullOrEmpty(m_Name) Then
                params(1) = Dac.Parameter("@GNAME", DBNull.Value)
            Else
                params(1) = Dac.Parameter("@GNAME", m_Name)
            End If

            StrFields.Append("[Applied_Date], ")
            StrValues.Append("@APPDATE, ")
            ' Dates on or before 30 Dec 1899, including the default value of an Applied_Date that
            ' was never set, are stored as NULL.
            If Me.m_AppliedDate <= New Date(1899, 12, 30) Then
                params(2) = Dac.Parameter("@APPDATE", DBNull.Value)
            Else
                params(2) = Dac.Parameter("@APPDATE", m_AppliedDate)
            End If

            StrFields.Append("[Converted_Grade])")
            StrValues.Append("@CG)")
            params(3) = Dac.Parameter("@CG", m_ConvertedGrade)

            StrFields.Append(StrValues.ToString())

            ' The value returned by ExecNonQueryParam is taken as the new Ref_No; 0 means the
            ' insert did not save, and False is returned.
            RefNo = Dac.ExecNonQueryParam(StrFields.ToString, params)
            If RefNo = 0 Then
                'Record didn't save
            Else
                m_Refno = RefNo
                ' Grade_ID takes the new key, for example 57 for both fields. UpdateData then runs
                ' while the object is still dirty, so it writes Grade_ID 57 into the new row and
                ' saves the changed rates, and its result becomes the return value.
                m_GradeID = RefNo
                bOk = Me.UpdateData
                For Each co As clsChargeOutRate In m_LstChargeOuts
                    If co.Dirty Then
                        If co.GradeID = 0 Then
                            co.GradeID = m_GradeID
                        End If
                        If co.RefNo = 0 Then
                            co.RateDate = CDate(m_RateDate)
                        End If
                        co.Save()
                    End If
                Next
                m_Dirty = False
            End If
        Else
            'Nothing to save
            bOk = True
        End If
        Return bOk
    End Function
    ''' <summary>
    ''' Writes all four grade columns, Grade_ID included, to the row with this Ref_No. It returns
    ''' True whether or not the row needed writing, and saves the changed rates in both cases.
    ''' </summary>
    Public Function UpdateData() As Boolean
        Dim bOk As Boolean = False
        'Create the update statement

        Dim StrUpdate As New StringBuilder
        Dim Params(4) As DbParameter ' There are 4 possible fields in the update statement

        If m_Dirty Then
            StrUpdate.Append("UPDATE Grade SET ")

            StrUpdate.Append("[Grade_ID] = @GID, ")
            Params(0) = Dac.Parameter("@GID", Me.m_GradeID)

            StrUpdate.Append("[Grade_Name] = @GNAME, ")
            If String.IsNullOrEmpty(m_Name) Then
                Params(1) = Dac.Parameter("@GNAME", DBNull.Value)
            Else
                Params(1) = Dac.Parameter("@GNAME", m_Name)
            End If

            StrUpdate.Append("[Applied_Date] = @APPDATE, ")
            If Me.m_AppliedDate <= New Date(1899, 12, 30) Then
                Params(2) = Dac.Parameter("@APPDATE", DBNull.Value)
            Else
                Params(2) = Dac.Parameter("@APPDATE", m_AppliedDate)
            End If

            StrUpdate.Append("[Converted_Grade]  = @CG ")
            Params(3) = Dac.Parameter("@CG", m_ConvertedGrade)

            StrUpdate.Append("WHERE [Ref_No] = @Refno")
            Params(4) = Dac.Parameter("@RefNo", Me.m_Refno)
            Dac.ExecNonQueryParam(StrUpdate.ToString, Params)
            m_Dirty = False
            bOk = True
        Else
            'Already updated
            bOk = True
        End If
        'UPDATE CHARGEOUT RATES HERE
        For Each co As clsChargeOutRate In m_LstChargeOuts
            If co.Dirty Then
                If co.GradeID = 0 Then
                    co.GradeID = m_GradeID
                End If
                ' A new rate (RefNo 0) takes this grade's ID if it has none, and the current rate
                ' date. A table made by CopyCurrentRateTable is therefore saved under today's
                ' date.
                If co.RefNo = 0 Then
                    co.RateDate = CDate(m_RateDate)
                End If

                co.Save()
            End If
        Next

        Return bOk
    End Function

    ''' <summary>
    ''' Same steps as UpdateData, except that the Grade_ID column is left as stored.
    ''' </summary>
    Public Function UpdateDataNoGradeID() As Boolean
        Dim bOk As Boolean = False
        'Create the update statement

        Dim StrUpdate As New StringBuilder
        Dim Params(3) As DbParameter ' There are 3 possible fields in the update statement

        If m_Dirty Then
            StrUpdate.Append("UPDATE Grade SET ")

            StrUpdate.Append("[Grade_Name] = @GNAME, ")
            If String.IsNullOrEmpty(m_Name) Then
                Params(0) = Dac.Parameter("@GNAME", DBNull.Value)
            Else
                Params(0) = Dac.Parameter("@GNAME", m_Name)
            End If

            StrUpdate.Append("[Applied_Date] = @APPDATE, ")
            If Me.m_AppliedDate <= New Date(1899, 12, 30) Then
                Params(1) = Dac.Parameter("@APPDATE", DBNull.Value)
            Else
                Params(1) = Dac.Parameter("@APPDATE", m_AppliedDate)
            End If

            StrUpdate.Append("[Converted_Grade]  = @CG ")
            Params(2) = Dac.Parameter("@CG", m_ConvertedGrade)

            StrUpdate.Append("WHERE [Ref_No] = @Refno")
            Params(3) = Dac.Parameter("@RefNo", Me.m_Refno)

            Dac.ExecNonQueryParam(StrUpdate.ToString, Params)
            m_Dirty = False
            bOk = True
        Else
            'Already updated
            bOk = True
        End If
        'UPDATE CHARGEOUT RATES HERE

        For Each co As clsChargeOutRate In m_LstChargeOuts
            If co.Dirty Then
                If co.GradeID = 0 Then
                    co.GradeID = m_GradeID
                End If
                If co.RefNo = 0 Then
                    co.RateDate = CDate(m_RateDate)
                End If

                co.Save()
            End If
        Next

        Return bOk
    End Function

    ''' <summary>
    ''' Finds the latest Rate_Date for this Grade_ID that is not later than the database's Date(). A
    ''' grade with one rate set dated last year and another dated next month gets last year's date.
    ''' No rows or a NULL maximum gives 01/01/2000.
    ''' </summary>
    Private Function GetCurrentRateDate() As DateTime
        Dim CurrentRateDate As Date? = CDate("01/01/2000")
        Dim strSQL As String = String.Empty
        strSQL = String.Format("SELECT DISTINCT Max([Rate_Date]) AS MRD FROM ChargeOutRate WHERE [Rate_Date]<=Date() AND [Grade_ID] = {0}", Me.m_GradeID)

        Dim dt As DataTable = Dac.ExecDataTable(strSQL)
        If dt.Rows.Count > 0 Then
            Dim DR As DataRow = dt.Rows.Item(0)
            CurrentRateDate = CDate(IIf(DR.Item("MRD").Equals(DBNull.Value), CDate("01/01/2000"), DR.Item("MRD")))
        End If
        Return CurrentRateDate.Value
    End Function

    ''' <summary>
    ''' Replaces the working list with ten blank rates named Rate 1 to Rate 10, each with amount 0
    ''' and RateDate of Date.MinValue, and clears the rate date. The snapshot is not touched.
    ''' </summary>
    Public Function AddNewRateTable() As Boolean
        m_LstChargeOuts.Clear()
        m_LstChargeOuts.Capacity = 10

        For i As Long = 1 To 10
            Dim co As New clsChargeOutRate
            co.Name = "Rate " & i.ToString
            co.Amount = 0.0
            co.RateDate = Date.MinValue
            m_RateDate = Nothing
            m_LstChargeOuts.Add(co)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Replaces the working list with copies of the snapshot and sets the rate date to today, so
    ''' edits and a save produce a new dated rate set based on the loaded values. The snapshot
    ''' itself is unchanged, so repeated calls start from the same values.
    ''' </summary>
    Public Function CopyCurrentRateTable() As Boolean
        m_LstChargeOuts.Clear()
        m_LstChargeOuts.Capacity = m_LstCurrentChargeOuts.Capacity
        For Each co As clsChargeOutRate In m_LstCurrentChargeOuts
            Dim newco As New clsChargeOutRate
            newco.CopyFrom(co, True, False)
            m_LstChargeOuts.Add(newco)
        Next
        m_RateDate = Now.Date
        Return True
    End Function
    ''' <summary>
    ''' Rebuilds the snapshot from clones of the working list, then flags which rates are in use.
    ''' </summary>
    Private Function CreateCurrentRateTable() As Boolean
        m_LstCurrentChargeOuts.Clear()

        m_LstChargeOuts.Capacity = m_LstChargeOuts.Capacity

        For Each co As clsChargeOutRate In m_LstChargeOuts
            Dim newco As New clsChargeOutRate
            newco.Clone(co, False)
            m_LstCurrentChargeOuts.Add(newco)
        Next
        GetIsUsed()
        Return True
    End Function
    Public Function IsValid() As List(Of ValidationResult)
        ' Delegates to clsValidator with this object; Name carries the Required and 50-character
        ' StringLength annotations.
        Return clsValidator.IsValid(Me)
    End Function

    Private Sub GetIsUsed()
        Dim Dtcols(0) As DataColumn

        ' No lookup is made when the rate date is Nothing, so no rate is flagged.
        m_RatesInUseTable = If(m_RateDate Is Nothing, Nothing, clsOptionsManager.RatesInUseTable(m_GradeID, CDate(m_RateDate)))

        If m_RatesInUseTable IsNot Nothing Then
            Dtcols(0) = m_RatesInUseTable.Columns("rate_name")
            ' Making rate_name the primary key lets Rows.Find look up each rate by its Name.
            ' Matches only ever set Used to True and never clear it.
            m_RatesInUseTable.PrimaryKey = Dtcols

            For Each co As clsChargeOutRate In m_LstChargeOuts
                Dim drfound As DataRow
                drfound = m_RatesInUseTable.Rows.Find(co.Name)
                If drfound IsNot Nothing Then
                    'Item is in use
                    co.Used = True
                End If
            Next
        End If
    End Sub

End Class
