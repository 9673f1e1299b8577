' Keeps one client's 64-8 authorisation for one tax type in memory and writes it to the
' ClientsR64_8 table, with matching task rows in Deadlines. CheckSubmissionStatus fills the
' properties from the stored row and calls SetDeadlines to cache the client's tasks.
' SaveSubmission, SaveActivation and SaveDeActivation then write those properties back, so Type,
' Refno and the relevant date must be set before they run. Submitting records a completed
' "submitted" task and opens an "activate code" task that SaveActivation later closes by matching
' its text among the cached tasks. LogR64_8Submission stores submit and poll XML, and clsDateKey
' turns enum values into ID and description pairs.
Imports DAC_DAL
Imports System.ComponentModel
Imports System.ComponentModel.DataAnnotations
Imports System.Runtime.CompilerServices
Imports System.Reflection

''' <summary>
''' CheckSubmissionStatus sets the Has... flags only to True and nothing resets them, so reusing one
''' instance for another client or type keeps flags and dates from earlier loads.
''' </summary>
Public Class R64_8Submission

#Region "Properties"
    Public Property Refno() As Long
        Get
            Return _Refno
        End Get
        Set(ByVal value As Long)
            _Refno = value
        End Set
    End Property
    Private _Refno As Long

    Public Property SubmittedDate() As System.Nullable(Of Date)
        Get
            Return _SubmittedDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _SubmittedDate = value
        End Set
    End Property
    Private _SubmittedDate As System.Nullable(Of Date)

    Public Property ActivatedDate() As System.Nullable(Of Date)
        Get
            Return _ActivatedDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _ActivatedDate = value
        End Set
    End Property
    Private _ActivatedDate As System.Nullable(Of Date)

    Public Property DeActivatedDate() As System.Nullable(Of Date)
        Get
            Return _DeActivatedDate
        End Get
        Set(ByVal value As System.Nullable(Of Date))
            _DeActivatedDate = value
        End Set
    End Property
    Private _DeActivatedDate As System.Nullable(Of Date)

    Public Property AuthorisationID() As String
        Get
            Return _AuthorisationID
        End Get
        Set(ByVal value As String)
            _AuthorisationID = value
        End Set
    End Property
    Private _AuthorisationID As String

    ''' <summary>
    ''' Written only by SaveActivation, where Nothing is saved as an empty string;
    ''' CheckSubmissionStatus does not read it back from the row.
    ''' </summary>
    Public Property AuthorisationCode() As String
        Get
            Return _AuthorisationCode
        End Get
        Set(ByVal value As String)
            _AuthorisationCode = value
        End Set
    End Property
    Private _AuthorisationCode As String

    Public Property HasSubmitted() As Boolean
        Get
            Return _HasSubmitted
        End Get
        Set(ByVal value As Boolean)
            _HasSubmitted = value
        End Set
    End Property
    Private _HasSubmitted As Boolean

    Public Property HasActivated() As Boolean
        Get
            Return _HasActivated
        End Get
        Set(ByVal value As Boolean)
            _HasActivated = value
        End Set
    End Property
    Private _HasActivated As Boolean

    Public Property HasReAuthorised() As Boolean
        Get
            Return _HasReAuthorised
        End Get
        Set(ByVal value As Boolean)
            _HasReAuthorised = value
        End Set
    End Property
    Private _HasReAuthorised As Boolean

    Public Property HasDeActivated() As Boolean
        Get
            Return _HasDeActivated
        End Get
        Set(ByVal value As Boolean)
            _HasDeActivated = value
        End Set
    End Property
    Private _HasDeActivated As Boolean

    ''' <summary>
    ''' Stored as its Int16 number in SubmissionType, and used by SaveActivation as an index into
    ''' its name array, so the enum's order matters.
    ''' </summary>
    Public Property Type() As Utility.R64_8Types
        Get
            Return _Type
        End Get
        Set(ByVal value As Utility.R64_8Types)
            _Type = value
        End Set
    End Property
    Private _Type As Utility.R64_8Types

    ''' <summary>
    ''' Chooses in SaveSubmission between inserting a new row (value 0) and overwriting row Refno
    ''' (ReAuthorise).
    ''' </summary>
    Public Property SubType() As Utility.SubmissionType
        Get
            Return _SubType
        End Get
        Set(ByVal value As Utility.SubmissionType)
            _SubType = value
        End Set
    End Property
    Private _SubType As Utility.SubmissionType

    Public Property CorrelationID() As String
        Get
            Return _CorrelationID
        End Get
        Set(ByVal value As String)
            _CorrelationID = value
        End Set
    End Property
    Private _CorrelationID As String

    ''' <summary>
    ''' Nothing until SetDeadlines runs; SaveActivation loops over it, so calling SaveActivation
    ''' first raises a NullReferenceException.
    ''' </summary>
    Private fLstDeadlines As List(Of clsTaskEvent)

    ''' <summary>
    ''' Replaces the cache on each call with one clsTaskEvent per row returned for the client.
    ''' </summary>
    Public Sub SetDeadlines(lclientno As Long)
        fLstDeadlines = New List(Of clsTaskEvent)
        Dim DT As DataTable = clsTaskManager.GetTasksByClientAndType(lclientno)

        For Each dr As DataRow In DT.Rows
            Dim dln As New clsTaskEvent(dr)
            fLstDeadlines.Add(dln)
        Next
    End Sub

#End Region

#Region "Methods"

    Public Sub CheckSubmissionStatus(ByVal lClientRef As Long, ByVal eType As Utility.R64_8Types)
        ' Selects this client's rows for the requested tax type only; GetAllSubmissions is the
        ' call that returns every type.
        Dim dt As DataTable = Dac.ExecDataReader("SELECT * FROM ClientsR64_8 WHERE clientrefno = " & lClientRef.ToString & _
                                           " AND submissiontype = " & eType, False)


        ' With no matching row the properties keep whatever values they held before.
        If dt.Rows.Count > 0 Then

            ' If several rows match, each overwrites the properties, so the last row read wins and
            ' SetDeadlines reloads the task list once per row.
            For Each row As DataRow In dt.Rows
                ' Maps the stored number back to the enum: 0 is CT, 1 PAYE, 2 CIS, 3 SA; any other
                ' number leaves Type unchanged.
                Select Case row.Item("submissiontype")
                    Case 0
                        Type = Utility.R64_8Types.CT
                    Case 1
                        Type = Utility.R64_8Types.PAYE
                    Case 2
                        Type = Utility.R64_8Types.CIS
                    Case 3
                        Type = Utility.R64_8Types.SA
                End Select

                ' A null date leaves both the date property and its flag as they were.
                If Not IsDBNull(row.Item("datesubmitted")) Then
                    SubmittedDate = DirectCast(row.Item("datesubmitted"), Date)
                    HasSubmitted = True
                End If

                If Not IsDBNull(row.Item("dateactivated")) Then
                    ActivatedDate = DirectCast(row.Item("dateactivated"), Date)
                    HasActivated = True
                End If

                If Not IsDBNull(row.Item("datedeactivated")) Then
                    DeActivatedDate = DirectCast(row.Item("datedeactivated"), Date)
                    HasDeActivated = True
                End If

                ' A null authorisation id is loaded as an empty string.
                AuthorisationID = IIf(IsDBNull(row.Item("authorisationid")), "", row.Item("authorisationid"))

                ' Refno is the row key used later by the WHERE refno clauses in SaveActivation,
                ' SaveDeActivation and the re-authorise update.
                Refno = CType(row.Item("refno"), Long)
                SetDeadlines(lClientRef)

            Next

        End If
    End Sub

    ''' <summary>
    ''' Load all submissions of a client
    ''' </summary>
    ''' <param name="lRefno">Client No</param>
    Public Function GetAllSubmissions(ByVal lRefno As Long) As DataTable
        ' Returns the rows without changing any property of this object.
        Dim sSQL As String = "SELECT * FROM ClientsR64_8 WHERE clientrefno =  " & lRefno.ToString

        Try
            Return Dac.ExecDataReader(sSQL, False)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Saves the authorisation submission and its tasks
    ''' </summary>
    ''' <returns>True when saved</returns>
    Public Function SaveSubmission(ByVal lRef As Long)
        Dim bOK As Boolean
        Dim msg, sDeadMsg As String
        ' A Type outside these four cases leaves msg and sDeadMsg as Nothing.
        Select Case Type
            Case Utility.R64_8Types.CT
                msg = "CT 64-8 authorisation submitted"
                ' SaveActivation finds the open task by its type's text "CT 64-8 activate code",
                ' so every deadline message here must keep that form.
                sDeadMsg = "CT 64-8 activate code"

            Case Utility.R64_8Types.SA
                msg = "SA 64-8 authorisation submitted"
                sDeadMsg = "SA 64-8 activate code"

            Case Utility.R64_8Types.PAYE
                msg = "PAYE 64-8 authorisation submitted"
                sDeadMsg = "PAYE 64-8 activate code"

            Case Utility.R64_8Types.CIS
                msg = "CIS 64-8 authorisation submitted"
                sDeadMsg = "CIS 64-8 activate code"

        End Select

        Try
            Dim lActRef As Long
            Dim stDate, enDate As DateTime

            ' SubmittedDate must hold a value; .Value on an empty Nullable throws
            ' InvalidOperationException. The record task spans 09:00 to 17:00 on the submission
            ' day.
            With (SubmittedDate.Value)
                stDate = New DateTime(.Year, .Month, .Day, 9, 0, 0, 0)
                enDate = New DateTime(.Year, .Month, .Day, 17, 0, 0, 0)
            End With

            ' The first row is a completed record of the submission, with the submission date as
            ' its completion date. Apostrophes in the user name are doubled so the quoted literal
            ' stays intact.
            Dim lSubmitRef As Long = Dac.ExecNonQueryParam("INSERT INTO Deadlines(clientno, deadlinedate, deadline, staff, complete, [type], endtime, datecomplete) " & _
                                        "VALUES (" & lRef.ToString & ", #" & ConvertToMMddyyyy(stDate) & "#, " & _
                                        "'" & msg & "', '" & ClsUser.sUserName.Replace("'", "''") & "', true, 'Task', #" & ConvertToMMddyyyy(enDate) & "#, #" & _
                                        ConvertToMMddyyyy(SubmittedDate.Value) & "#" & ")", Nothing)

            ' The activate-code deadline counts 28 days from the moment of saving, not from
            ' SubmittedDate, and again runs from 09:00 to 17:00.
            Dim dtdead As Date = Microsoft.VisualBasic.DateAdd(Microsoft.VisualBasic.DateInterval.Day, 28, Now)
            With (dtdead)
                stDate = New DateTime(.Year, .Month, .Day, 9, 0, 0, 0)
                enDate = New DateTime(.Year, .Month, .Day, 17, 0, 0, 0)
            End With
            ' This open task is the one SaveActivation closes. The value returned for this insert
            ' is stored as DeadlineRef, linking the submission row to its task.
            lActRef = Dac.ExecNonQueryParam("INSERT INTO Deadlines(clientno, deadlinedate, deadline, staff, complete, [type], endtime) " & _
                                        "VALUES (" & lRef.ToString & ", #" & ConvertToMMddyyyy(stDate) & "#, " & _
                                        "'" & sDeadMsg & "', '" & ClsUser.sUserName.Replace("'", "''") & "', false, 'Task',  #" & _
                                        ConvertToMMddyyyy(enDate) & "#" & ") ", Nothing)
            stDate = SubmittedDate.Value

            ' The entries follow the placeholder order of Insert64_8's VALUES list, and with
            ' @REFNO appended, the order of Update64_8's "DateSubmitted" branch; keep both in step
            ' when adding a parameter.
            Dim dbParam(6) As System.Data.Common.DbParameter
            dbParam(0) = Dac.Parameter("@CLIENTNO", CType(lRef, Object))
            dbParam(1) = Dac.Parameter("@SUBTYPE", Convert.ToInt16(Type))
            dbParam(2) = [Dac].Parameter("@DTSUBMITTED", DateTime.Parse(SubmittedDate.Value))
            ' A new or re-authorised submission clears the activation and deactivation dates.
            dbParam(3) = [Dac].Parameter("@DTACTIVE", DBNull.Value)
            dbParam(4) = [Dac].Parameter("@DTDEACTIVE", DBNull.Value)
            dbParam(5) = Dac.Parameter("@AUTHID", CType(AuthorisationID, Object))
            dbParam(6) = Dac.Parameter("@DEADREF", CType(lActRef, Object))

            ' Any SubType other than 0 or ReAuthorise writes no ClientsR64_8 row, although both
            ' Deadlines rows above are already inserted.
            If SubType = 0 Then
                'ADDING SUBMISSION
                Insert64_8(dbParam)

            ElseIf SubType = Utility.SubmissionType.ReAuthorise Then
                'REAUTHORISATION
                ReDim Preserve dbParam(7)
                ' Refno must already identify the existing row, normally through
                ' CheckSubmissionStatus, or the update matches nothing.
                dbParam(7) = Dac.Parameter("@REFNO", CType(Refno, Object))

                Update64_8(dbParam, "DateSubmitted")
            End If

            bOK = True
        Catch ex As Exception
            Throw ex
        End Try

        Return bOK
    End Function


    ''' <summary>
    ''' Inserts a new authorisation submission
    ''' </summary>
    ''' <returns>True when saved</returns>
    Private Function Insert64_8(ByVal dParam As System.Data.Common.DbParameter()) As Boolean
        ' Builds the column list and the VALUES list side by side, so each pair of Append calls
        ' must stay aligned.
        Dim sSQL As New System.Text.StringBuilder
        Dim bOK As Boolean
        Dim sSQLStr As String
        Dim sValues As New System.Text.StringBuilder

        sSQL.Append("INSERT INTO [ClientsR64_8] (")
        sValues.Append(" VALUES(")

        sSQL.Append("[ClientRefNo], ")
        sValues.Append("@CLIENTNO, ")
        sSQL.Append("[SubmissionType], ")
        sValues.Append("@SUBTYPE, ")
        sSQL.Append("[DateSubmitted], ")
        sValues.Append("@DTSUBMITTED, ")
        sSQL.Append("[DateActivated], ")
        sValues.Append("@DTACTIVE, ")
        sSQL.Append("[DateDeActivated], ")
        sValues.Append("@DTDEACTIVE, ")
        sSQL.Append("[AuthorisationID], ")
        sValues.Append("@AUTHID, ")
        sSQL.Append("[DeadlineRef]) ")
        sValues.Append("@DEADREF) ")


        ' The result reads "INSERT INTO [ClientsR64_8] ([ClientRefNo], ..., [DeadlineRef])
        ' VALUES(@CLIENTNO, ..., @DEADREF) ".
        sSQL.Append(sValues)
        sSQLStr = sSQL.ToString

        Try
            Dac.ExecNonQueryParam(sSQLStr, dParam)
            bOK = True
        Catch ex As Exception
            Throw ex
        End Try

        Return bOK

    End Function
    Private Function Update64_8(ByVal dbParam As System.Data.Common.DbParameter(), ByVal sDateCol As String) As Boolean
        Dim sSQL As New System.Text.StringBuilder

        sSQL.Append("UPDATE [ClientsR64_8] SET ")

        sSQL.Append("[ClientRefNo] = @CLIENTNO, ")
        sSQL.Append("[SubmissionType] = @SUBTYPE, ")

        ' The submission path resets all three date columns together, so a re-authorisation clears
        ' earlier activation and deactivation dates.
        If sDateCol = "DateSubmitted" Then
            sSQL.Append("[DateSubmitted] = @DTSUBMITTED, ")
            sSQL.Append("[DateActivated] = @DTACTIVE, ")
            sSQL.Append("[DateDeActivated] = @DTDEACTIVE, ")
        End If

        ' AuthorisationCode is set only on this deactivation path; activation writes it with its
        ' own SQL in SaveActivation.
        If sDateCol = "DateDeActivated" Then
            sSQL.Append("[DateDeActivated] = @DTDEACTIVE, ")
            sSQL.Append("[AuthorisationCode] = @AUTHCODE, ")
        End If

        sSQL.Append("[AuthorisationID] = @AUTHID, ")
        sSQL.Append("[DeadlineRef] = @DEADREF ")

        sSQL.Append("WHERE refno = @REFNO ")
        Dim sSQLStr As String = sSQL.ToString

        Try
            Dac.ExecNonQueryParam(sSQLStr, dbParam)
        Catch ex As Exception
            Throw ex
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Saves the activation of the authorisation
    ''' </summary>
    ''' <returns>True when saved</returns>
    Public Function SaveActivation(ByVal lClientNo As Long) As Boolean
        ' Needs fLstDeadlines loaded, ActivatedDate set and Refno pointing at the row. Each
        ' matching task is re-saved as a completed "Task" for lClientNo.
        Dim bOK As Boolean
        Dim sSQL As String


        'Complete Activate Deadline   
        For Each actDead As clsTaskEvent In fLstDeadlines
            ' The match is case-sensitive and only open tasks whose text carries this tax type's
            ' "64-8 activate code" phrase are marked complete. The names follow SaveSubmission's
            ' texts in the enum's order; Type.ToString would give an alias such as CorporationTax.
            If actDead.Deadline.Contains({"CT", "PAYE", "CIS", "SA"}(Type) & " 64-8 activate code") AndAlso Not actDead.Complete Then
                Dim lref As Integer = actDead.RefNo
                actDead.ClientNo = lClientNo
                actDead.Complete = True
                actDead.DateComplete = Now
                actDead.Type = "Task"
                actDead.Timestamp = Now
                actDead.Save(False)
            End If
        Next

        ' Only the code and activation date change; DeadlineRef still points at the activate task
        ' that SaveSubmission created.
        sSQL = "UPDATE ClientsR64_8 SET authorisationcode = @AUTHCODE, " & _
               "dateactivated = #" & ConvertToMMddyyyy(ActivatedDate.Value) & "#  " & _
               " WHERE refno = " & Refno.ToString

        Dim dbParam(0) As System.Data.Common.DbParameter
        ' If() swaps a Nothing code for an empty string before it becomes a parameter.
        dbParam(0) = Dac.Parameter("@AUTHCODE", CType(If(AuthorisationCode, ""), Object))

        Try
            Dac.ExecNonQueryParam(sSQL, dbParam)
            bOK = True
        Catch ex As Exception
            Throw ex
        End Try

        Return bOK
    End Function
    ''' <summary>
    ''' Saves the deactivation of the authorisation
    ''' </summary>
    ''' <returns>True when saved</returns>
    Public Function SaveDeActivation(ByVal lRef As Long) As Boolean
        Dim bOK As Boolean
        Dim msg As String
        ' Uses the same type-to-text mapping as SaveSubmission; an unmatched Type leaves msg as
        ' Nothing.
        Select Case Type
            Case Utility.R64_8Types.CT
                msg = "CT 64-8 authorisation deactivated"

            Case Utility.R64_8Types.SA
                msg = "SA 64-8 authorisation deactivated"

            Case Utility.R64_8Types.PAYE
                msg = "PAYE 64-8 authorisation deactivated"

            Case Utility.R64_8Types.CIS
                msg = "CIS 64-8 authorisation deactivated"

        End Select



        Dim dbParam(6) As System.Data.Common.DbParameter
        Dim stDate, enDate As DateTime
        ' DeActivatedDate must hold a value. The completed record task spans 09:00 to 17:00 on
        ' that day.
        With (DeActivatedDate.Value)
            stDate = New DateTime(.Year, .Month, .Day, 9, 0, 0, 0)
            enDate = New DateTime(.Year, .Month, .Day, 17, 0, 0, 0)
        End With

        Dim sSQL As String = "INSERT INTO Deadlines(clientno, deadlinedate, deadline, staff, complete, [type], endtime, datecomplete) " & _
                                        "VALUES (" & lRef.ToString & ", #" & ConvertToMMddyyyy(stDate) & "#, " & _
                                        "'" & msg & "', '" & ClsUser.sUserName.Replace("'", "''") & "', true, 'Task', #" & ConvertToMMddyyyy(enDate) & "#, #" & _
                                        ConvertToMMddyyyy(DeActivatedDate.Value) & "#" & ") "
        Try
            ' The value returned for this insert becomes the row's new DeadlineRef, replacing the
            ' link to the activate task.
            Dim lSubRef As Long = Dac.ExecNonQueryParam(sSQL, Nothing)

            dbParam(0) = Dac.Parameter("@CLIENTNO", CType(lRef, Object))
            dbParam(1) = Dac.Parameter("@SUBTYPE", Convert.ToInt16(Type))
            dbParam(2) = [Dac].Parameter("@DTDEACTIVE", DateTime.Parse(DeActivatedDate.Value))

            ' Deactivation blanks both the authorisation id and code on the row.
            dbParam(3) = Dac.Parameter("@AUTHID", CType("", Object))
            dbParam(4) = Dac.Parameter("@AUTHCODE", CType("", Object))

            dbParam(5) = Dac.Parameter("@DEADREF", CType(lSubRef, Object))
            dbParam(6) = Dac.Parameter("@REFNO", CType(Refno, Object))

            ' The "DateDeActivated" branch writes @AUTHCODE before @AUTHID, the reverse of this
            ' array; both values are empty strings here.
            Update64_8(dbParam, "DateDeActivated")
            bOK = True

        Catch ex As Exception
            Throw ex
        End Try

        Return bOK
    End Function

    ''' <summary>
    ''' Formats a date in month/day/year order for date literals in SQL
    ''' </summary>
    ''' <param name="dt1">Valid date</param>
    ''' <returns>DateTime in string format MM/dd/yyyy HH:mm:ss</returns>
    Private Function ConvertToMMddyyyy(ByVal dt1 As DateTime) As String
        ' In a custom format string, "/" and ":" are the current culture's date and time
        ' separators, so the text follows the thread culture. Example: 5 past 2 pm on the 7th of
        ' March gives "03/07/yyyy 14:05:00" under an invariant-style culture.
        Return dt1.ToString("MM/dd/yyyy HH:mm:ss")
    End Function
#End Region

#Region "RTI Methods"
    ''' <summary>
    ''' Writes a log row only when eStage is Submit or Poll and bWriteToDB is True; otherwise it
    ''' returns False without touching the database. The stage is stored as the enum member's name.
    ''' </summary>
    Public Function LogR64_8Submission(ByVal sXML As String, ByVal irefno As Integer, ByVal eStage As Utility.SubmissionStage, _
                                       ByVal bWriteToDB As Boolean) As Boolean
        Dim params() As System.Data.Common.DbParameter
        Dim sSQL As String

        ReDim params(2)
        If (eStage = Utility.SubmissionStage.Submit Or eStage = Utility.SubmissionStage.Poll) And bWriteToDB = True Then
            params(0) = Dac.Parameter("@XMLFile", CType(sXML, Object))
            params(1) = Dac.Parameter("@ClientNo", CType(irefno, Object))
            params(2) = Dac.Parameter("@Stage", CType(eStage.ToString(), Object))

            sSQL = "INSERT INTO R64_8SubmissionLog(XMLFile,ClientNo,Submission_Stage) VALUES(@XMLFile, @ClientNo, @Stage)"

            Try
                Dac.ExecNonQueryParam(sSQL, params)
                Return True
            Catch ex As Exception
                Throw ex
            End Try

        End If
        Return False

    End Function
#End Region

#Region "Methods"
    Public Sub New()
    End Sub

#End Region

End Class


''' <summary>
''' Shared enum helpers that turn values into display text, using a DescriptionAttribute when one is
''' present.
''' </summary>
Public Class clsDateKey

    ''' <summary>
    ''' Looks up the public field named by Value.ToString() and returns the first
    ''' DescriptionAttribute's text, or the member name when there is none. A combined or undefined
    ''' value has no such field, so GetField returns Nothing and the call throws.
    ''' </summary>
    Public Shared Function GetEnumDescription(ByRef Value As [Enum]) As String
        Dim sRet = String.Empty
        Dim ArrayAttributes() As DescriptionAttribute = DirectCast(Value.GetType().GetField(Value.ToString()).GetCustomAttributes(GetType(DescriptionAttribute), False), DescriptionAttribute())

        If Not ArrayAttributes Is Nothing AndAlso ArrayAttributes.Length > 0 Then
            sRet = ArrayAttributes(0).Description
        Else
            sRet = Value.ToString()
        End If
        Return sRet
    End Function


    ''' <summary>
    ''' Returns an enumerable IEnumerable list of IDAndStringValue
    ''' for all the elements of the enum type T.
    ''' </summary>
    Public Shared Function EnumToList(Of T)() As IEnumerable(Of IDAndStringValue)
        Dim enumType As Type = GetType(T)
        ' Every enum type has System.Enum as its base type, so any other T is rejected here.
        If enumType.BaseType IsNot GetType([Enum]) Then
            Throw New ArgumentException("T must be of type System.Enum")
        End If

        Dim enumValArray As Array = [Enum].GetValues(enumType)
        Dim enumValList As New List(Of IDAndStringValue)

        ' Each value is converted to Integer and then parsed back from its number text. An enum
        ' whose values do not fit in Integer fails at this conversion.
        For Each val As Integer In enumValArray
            Dim eVal As IDAndStringValue = New IDAndStringValue()
            ' ID holds the boxed enum value, not its number.
            eVal.ID = [Enum].Parse(enumType, val.ToString())
            eVal.StringValue = GetEnumDescription(DirectCast([Enum].Parse(enumType, val.ToString()), [Enum]))

            enumValList.Add(eVal)
        Next

        Return enumValList
    End Function
End Class
