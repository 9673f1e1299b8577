' Keeps the signed-in user's session in shared fields, so one login serves the whole process and a
' later login replaces it. CheckPassword or SetAutoLogin reads a SYS_USER row. A matching password
' or an allowed auto-login then goes through SetDetails, which loads the default link, builds the
' clsSystemUser, and recomputes the report flag and the allowed-user IN clauses. Most shared
' members, including the timesheet settings, the assigned-user list and the suspended-bill
' methods, dereference that user, so they need a successful login first. bo_ClientAddress is a
' plain holder for a client's business, billing, registered and proposed addresses.
Imports DAC_DAL.Dac
Imports System.Text
Public Class ClsUser
    ''' <summary>
    ''' Assigned only by the two SetDetails overloads and Nothing until one of them runs; the
    ''' accessors without a null guard throw before login.
    ''' </summary>
    Shared _systemUser As clsSystemUser
    ''' <summary>
    ''' Filled by setAssignedUsers from clsOptionsManager and used there to filter the simple users
    ''' list.
    ''' </summary>
    Shared _lstAllowedUsers As List(Of clsAllowedUser)
    ''' <summary>
    ''' Those entries of the simple users list whose Code appears in _lstAllowedUsers; Nothing until
    ''' setAssignedUsers runs.
    ''' </summary>
    Shared _lstCustomUsers As List(Of AssignedToItem)
    ''' <summary>
    ''' Nothing until setTimesheetSettings runs, and UpdateTimesheetSetting writes into this cached
    ''' object.
    ''' </summary>
    Shared _TimesheetSetting As TimesheetSetting
    Shared m_bDebugFlag As Boolean
    ''' <summary>
    ''' Shared, although PasswordSkip and the constructors are instance members, so every ClsUser
    ''' instance reads and writes the same flag.
    ''' </summary>
    Shared m_bPWDSkip As Boolean
    ''' <summary>
    ''' Created once for the type; SetDetails calls GetDefaultLink on it at each login.
    ''' </summary>
    Private Shared _system As New clsSYSTEM
    ''' <summary>
    ''' Both clause strings stay empty until SetfilerClauses rebuilds them from the current user.
    ''' </summary>
    Private Shared m_InClauseCode As String = String.Empty
    Private Shared m_DiaryInClauseName As String = String.Empty
    ''' <summary>
    ''' Recomputed by SetUseReports on every SetDetails call.
    ''' </summary>
    Private Shared m_UseReports As Boolean = False


    ''' <summary>
    ''' Needs a prior login, because it has no Nothing check.
    ''' </summary>
    Public Shared ReadOnly Property sUserName() As String
        Get
            Return _systemUser.Name
        End Get
    End Property
    ''' <summary>
    ''' The only user accessor that tolerates no login; it returns an empty string instead of
    ''' throwing.
    ''' </summary>
    Public Shared ReadOnly Property sUserCode() As String
        Get
            If Not _systemUser Is Nothing Then
                Return _systemUser.Code
            Else
                Return ""
            End If
        End Get
    End Property
    Public Shared ReadOnly Property Signature() As String
        Get
            Return _systemUser.Signature
        End Get
    End Property
    Public Shared ReadOnly Property JobTitle() As String
        Get
            Return _systemUser.JobTitle
        End Get
    End Property
    Public Shared ReadOnly Property SystemUser() As clsSystemUser
        Get
            Return _systemUser
        End Get
    End Property
    Public Shared ReadOnly Property System() As clsSYSTEM
        Get
            Return _system
        End Get
    End Property
    Public Shared ReadOnly Property AllowedUsersInClauseCode() As String
        Get
            Return m_InClauseCode
        End Get
    End Property

    ''' <summary>
    ''' True when the user's group has at least one of the six client or communications report
    ''' permissions checked in SetUseReports.
    ''' </summary>
    Public Shared ReadOnly Property CanUseAtLeastOneReport() As Boolean
        Get
            Return m_UseReports
        End Get
    End Property

    Public Shared ReadOnly Property DiariesInClauseName() As String
        Get
            Return m_DiaryInClauseName
        End Get
    End Property
    ''' <summary>
    ''' Returns the filtered list built by setAssignedUsers, not _lstAllowedUsers.
    ''' </summary>
    Public Shared ReadOnly Property ListofAllowedUsers() As List(Of AssignedToItem)
        Get
            Return _lstCustomUsers
        End Get
    End Property
    Public Shared ReadOnly Property UserTimesheetSettings() As TimesheetSetting
        Get
            Return _TimesheetSetting
        End Get
    End Property

    Public Shared Property DebugFlag() As Boolean
        Get
            Return m_bDebugFlag
        End Get
        Set(ByVal value As Boolean)
            m_bDebugFlag = value
        End Set
    End Property

    ''' <summary>
    ''' Instance property over the shared m_bPWDSkip, so setting it on one instance changes it for
    ''' all.
    ''' </summary>
    Public Property PasswordSkip() As Boolean
        Get
            Return m_bPWDSkip
        End Get
        Set(ByVal value As Boolean)
            m_bPWDSkip = value
        End Set
    End Property


    ''' <summary>
    ''' Each constructor overwrites the shared skip flag, so creating an instance resets whatever an
    ''' earlier instance or login left there.
    ''' </summary>
    Public Sub New()
        m_bPWDSkip = False
    End Sub
    ''' <summary>
    ''' Also sets the shared debug flag, which DebugFlag exposes without an instance.
    ''' </summary>
    Public Sub New(ByVal bFlag As Boolean)
        m_bDebugFlag = bFlag
        m_bPWDSkip = False

    End Sub
    ''' <summary>
    ''' The only constructor that can preset the skip flag to True.
    ''' </summary>
    Public Sub New(ByVal bFlag As Boolean, ByVal bPWD As Boolean)
        m_bDebugFlag = bFlag
        m_bPWDSkip = bPWD
    End Sub

    ''CHECK PASSWORD
    ''Checks whether the password is same 
    ''Sets the loged user details
    Public Function CheckPassword(ByVal sUserCode As String, ByVal sPassword As String) As Integer
        ' CheckPassword returns 0 for an unknown code or a wrong password, 1 for a correct
        ' password, and 2 when the password is correct and the row's password_notset is true. For
        ' example, an empty stored password, an empty entry and password_notset = 1 give 2.
        Dim sSQL As String
        Dim dTable As DataTable
        Dim dRow As DataRow
        Dim i As Integer
        Dim params(0) As Data.Common.DbParameter
        sSQL = "Select * from SYS_USER where Code = @Code"
        ' The user code is passed as a parameter rather than concatenated into the SQL.
        params(0) = Parameter("@Code", sUserCode)
        Try

            dTable = ExecuteDataTable(sSQL, params)
            ' Only the first matching row is used.
            If dTable.Rows.Count > 0 Then

                dRow = dTable.Rows(0)

                ' CheckForPWD already calls SetDetails on success, so the session user is replaced
                ' before the skip flag is worked out.
                i = CheckForPWD(dRow, sPassword)

                ''set m_bPWDSkip when user has no password set
                If i = 1 Then

                    ''get the value for password field 
                    If IsDBNull(dRow("password_notset")) OrElse dRow("password_notset") = False Then
                        ' A null or false password_notset clears the flag, so a True left by an
                        ' earlier call or constructor doesn't turn this 1 into 2.
                        m_bPWDSkip = False
                    Else
                        m_bPWDSkip = True
                    End If
                End If
                ''if PWD is skipped
                If m_bPWDSkip And i = 1 Then

                    ''Return password skipped value
                    i = 2
                End If
            Else
                ' An unknown code leaves the previous session user and the skip flag unchanged.
                i = 0
            End If
            ''if record set is nothing == user code is incorrect or User is inactive
            Return i
        Catch ex As Exception
            ' Database errors reach the caller rather than being mapped to 0.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Sets the details of active user and returns validity of password
    ''' </summary>
    ''' <param name="dRow"></param>
    ''' <param name="sPassword"></param>
    ''' <returns>
    ''' 0 = Incorrect password
    ''' 1 = Correct Password
    ''' </returns>
    ''' <remarks></remarks>
    Private Function CheckForPWD(ByVal dRow As DataRow, ByVal sPassword As String) As Integer
        ' CheckForPWD returns 1 only after SetDetails has loaded the user, and returns 0 otherwise
        ' without touching session state.
        Dim bPWDSet As Boolean

        '' if Password field in System User table has some value set then the password is set
        If Not IsDBNull(dRow.Item("Password")) AndAlso Not dRow.Item("Password") = "" Then
            ' A null or empty Password column counts as no password.
            bPWDSet = True
        Else
            bPWDSet = False
        End If

        ''If password is encrypted
        ''Then first hash the entered password and then match
        If bPWDSet Then
            ' For encrypted rows, the entered text is hashed with CreateHash256 using the row's
            ' refno, and the result is compared with the stored value.
            If dRow("password_encrypted") = True Then

                Dim PWD As String = clsEncryptor.CreateHash256(sPassword, dRow.Item("refno").ToString)

                ' Both sides are trimmed, so surrounding spaces in the stored column don't cause a
                ' mismatch.
                If PWD.Trim = dRow.Item("Password").ToString.Trim Then
                    SetDetails(dRow)
                    Return 1
                Else
                    Return 0
                End If
            Else

                ' For rows that are not encrypted, the stored text is compared directly with what
                ' was entered.
                If dRow.Item("Password") = sPassword Then
                    SetDetails(dRow)
                    Return 1
                Else
                    Return 0
                End If
            End If
        Else
            '' Password is not set but then user has entered some password
            ''Incorrect password
            If sPassword = "" Then
                ' With no stored password, only an empty entry is accepted; for example, stored
                ' Nothing and entered "abc" returns 0.
                SetDetails(dRow)
                Return 1
            Else
                Return 0
            End If
        End If

    End Function

    'MUST NOT BE public and using dRow as parameter may cause user login problems
    Private Function CheckForPWDSkip(ByVal drow As DataRow, ByVal sPassword As String) As Integer
        ' Three outcomes: 1 after SetDetails when skipping is on and the entry is empty, 0 when
        ' skipping is on and something was typed, and 2 when skipping is off.
        If m_bPWDSkip Then
            ''If user does not have password set then simply press enter to proceed
            If sPassword = "" Then
                SetDetails(drow)
                Return 1
            Else
                ''Incorrect password
                Return 0
            End If
        Else
            Return 2 ' Continue to get the password 
        End If
    End Function


    ''' <summary>
    ''' SetAutoLogin takes whichever SYS_USER row the database returns first, with no code filter,
    ''' password or restriction check. If there are no rows, it falls through and returns the
    ''' Boolean default, False.
    ''' </summary>
    Public Function SetAutoLogin() As Boolean
        Dim sSQL As String
        Dim dTable As DataTable
        Dim dRow As DataRow
        sSQL = "Select top 1 * from SYS_USER"
        Try
            dTable = ExecDataReader(sSQL, False)
            If dTable.Rows.Count > 0 Then
                dRow = dTable.Rows(0)
                SetDetails(dRow)
                Return True
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Logs in by code without a password, but refuses users whose group isLoginRestricted rejects.
    ''' It returns False for an unknown code or a restricted user, and True after SetDetails.
    ''' </summary>
    Public Function SetAutoLogin(ByVal sUserCode As String) As Boolean
        Dim sSQL As String
        Dim dTable As DataTable
        Dim dRow As DataRow
        Dim params(0) As Data.Common.DbParameter
        sSQL = "Select top 1 * from SYS_USER where code = @Code"
        params(0) = Parameter("@Code", sUserCode)
        Try
            dTable = ExecuteDataTable(sSQL, params)
            If dTable.Rows.Count > 0 Then
                ' The restriction is checked before SetDetails, so a refused user never replaces
                ' the current session user.
                If Not isLoginRestricted(dTable.Rows(0)("Refno")) Then
                    dRow = dTable.Rows(0)
                    SetDetails(dRow)
                    Return True
                Else
                    Return False
                End If

            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' isLoginRestricted returns True only when a permission row exists for the user's group and
    ''' its cosec_access is false. A missing row counts as unrestricted.
    ''' </summary>
    Private Function isLoginRestricted(ByVal Lrefno As Int64) As Boolean
        Dim sSQL As String
        Dim dTable As DataTable
        ' The group number comes from GetGroupRefnoforuser and is concatenated as a number, so a
        ' user with no group queries group 0.
        sSQL = "Select [cosec_access] from [Sys_ModulePermissions] where [group_ref_no] = " & GetGroupRefnoforuser(Lrefno)

        Try
            dTable = ExecDataReader(sSQL, False)
            If dTable.Rows.Count > 0 Then
                If dTable.Rows(0).Item("cosec_access") = True Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' GetGroupRefnoforuser returns the GroupRefno of the first matching Sys_UserGroups row, or 0
    ''' when the user has none. With several groups, only the first returned is used.
    ''' </summary>
    Private Function GetGroupRefnoforuser(ByVal Lrefno As Int64) As Int64
        Dim sSQL As String
        Dim dTable As DataTable
        sSQL = "Select GroupRefno from [Sys_UserGroups] where UserRefNo =" & Lrefno

        Try
            dTable = ExecDataReader(sSQL, False)
            If dTable.Rows.Count > 0 Then

                Return dTable.Rows(0).Item("GroupRefno")
            Else
                Return 0
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Sets up the session from a user code instead of a row. The order matters: _systemUser must
    ''' be assigned before SetUseReports and SetfilerClauses, because both read it.
    ''' </summary>
    Public Shared Sub SetDetails(ByVal sCode As String)
        _system.GetDefaultLink()
        _systemUser = New clsSystemUser(sCode)
        SetUseReports()
        SetfilerClauses(False)
    End Sub
    ''' <summary>
    ''' Same sequence as the shared overload, used by the login paths once a row has passed its
    ''' checks.
    ''' </summary>
    Private Sub SetDetails(ByVal drow As DataRow)
        _system.GetDefaultLink()
        _systemUser = New clsSystemUser(drow)
        SetUseReports()
        SetfilerClauses(False)
    End Sub

    ''' <summary>
    ''' For example, a group with only CommsSortedByClient set gives True, and a group with all six
    ''' flags false gives False.
    ''' </summary>
    Private Shared Sub SetUseReports()
        Dim repPerm As clsReportPermissions = _systemUser.Group.ReportPermissions
        If repPerm.ClientListingDetailed OrElse repPerm.ClientListingSummary _
        OrElse repPerm.ClientPerStaff OrElse repPerm.CommsClientDetailed _
        OrElse repPerm.CommsSortedByClient OrElse repPerm.CommsSortedByStaffClient Then
            m_UseReports = True
        Else
            m_UseReports = False
        End If
        repPerm = Nothing
    End Sub

    ''' <summary>
    ''' Set the in clauses for "AllowedDiaryUsersInClauseName" 
    ''' and "clsOptionsManager.AllowedUsersInClauseCode(_systemUser)"
    ''' </summary>
    ''' <param name="bRefresh">
    ''' boolean true as parameter value will refresh lists of allowed users which in case of
    ''' changes to lists is required to reflect updates</param>
    ''' <remarks>setting m_InClauseCode and m_DiaryInClauseName</remarks>
    Public Shared Sub SetfilerClauses(ByVal bRefresh As Object)
        ' bRefresh is an Object compared with True, so only a value equal to True triggers
        ' RefreshLists. The login path passes False and uses the lists as they stand.
        If bRefresh = True Then _systemUser.RefreshLists()
        ' Both clauses are derived from the same user, and the second call runs after any refresh
        ' above.
        m_InClauseCode = clsOptionsManager.AllowedUsersInClauseCode(_systemUser)
        m_DiaryInClauseName = clsOptionsManager.AllowedDiaryUsersInClauseName(_systemUser)
    End Sub

    ''' <summary>
    ''' Custom values and users list.  Used to
    ''' display accessible users in the filter of users for many managers
    ''' </summary>
    ''' <remarks>List of all allowed Users at the time of login and at first request</remarks>
    Public Shared Sub setAssignedUsers()
        ' Intersects the simple users list with the allowed users by Code. For example, allowed A
        ' and C with simple A, B and C gives A and C. Results follow the allowed-list order, and a
        ' code repeated in the simple list is added once for each repeat.
        Dim lstUsers As List(Of AssignedToItem) = clsOptionsManager.GetSimpleUsersList()
        ' Reads SystemUser, so this needs a prior login.
        _lstAllowedUsers = clsOptionsManager.GetAllowedUsersList(SystemUser())
        ' A new list is built on each call, so repeated calls don't accumulate entries.
        _lstCustomUsers = New List(Of AssignedToItem)
        For Each AuserCode As clsAllowedUser In _lstAllowedUsers
            For Each aItem As AssignedToItem In lstUsers
                If AuserCode.Code = aItem.Code Then
                    _lstCustomUsers.Add(aItem)
                End If
            Next

        Next




    End Sub

    ''' <summary>
    ''' Cached timesheet setting for the user specified
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub setTimesheetSettings()
        ' Caches the first timesheet filter row for the current user code, or a default
        ' TimesheetSetting when there is none.
        Dim sSQL As String
        Dim dtSettings As DataTable
        Dim params(0) As Data.Common.DbParameter
        sSQL = "SELECT settingstimesheetuserfilterid,periodoption,startdate,enddate,staff FROM settingstimesheetuserfilters where UserCode = @Code"
        ' sUserCode yields an empty string before login, so the query still runs.
        params(0) = Parameter("@Code", sUserCode.ToString())
        Try

            dtSettings = ExecuteDataTable(sSQL, params)
            If dtSettings.Rows.Count > 0 Then
                ' All five columns must be non-null, because CType of DBNull to Int64, Int32, Date
                ' or String throws InvalidCastException.
                _TimesheetSetting = New TimesheetSetting(CType(dtSettings(0)("settingstimesheetuserfilterid"), Int64), CType(dtSettings(0)("periodoption"), Int32), CType(dtSettings(0)("startdate"), Date), CType(dtSettings(0)("enddate"), Date), CType(dtSettings(0)("staff"), String))
            Else
                _TimesheetSetting = New TimesheetSetting()
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' PERIODOPTION = -1 CUSTOM
    ''' PERIODOPTION = 0 CUSTOM
    ''' </summary>
    ''' <param name="sCode"></param>
    ''' <param name="dt1"></param>
    ''' <param name="dt2"></param>
    ''' <remarks></remarks>
    Public Shared Sub UpdateTimesheetSetting(ByVal sCode As String, ByVal dt1 As Date, ByVal dt2 As Date)
        ' Changes only the cached object, and no SQL runs here. It needs setTimesheetSettings
        ' first, because _TimesheetSetting is otherwise Nothing.
        _TimesheetSetting.StaffCode = sCode
        _TimesheetSetting.StartDate = dt1
        _TimesheetSetting.EndDate = dt2
        ' Period 0 is the custom option according to the summary above.
        _TimesheetSetting.Period = 0
    End Sub

    ''' <summary>
    ''' Suspended bills shortlist display
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getSuspendedBills() As List(Of Invoice)
        ' Builds one list from two queries. Suspended interim bills from Invoices come first with
        ' Final = False, then final bills from InvoiceHeader with Final = True.
        Dim slist As New List(Of Invoice)
        Dim sSQL As New StringBuilder
        sSQL.Append("Select Invoices.*, Clientstore.Name, Clientstore.ClientID from Clientstore,Invoices ")
        sSQL.Append("inner join InvoiceSuspend on Invoices.InvoiceID = InvoiceSuspend.InvoiceID where InvoiceSuspend.UserCode ='" & _
            _systemUser.Code.Replace("'", "''") & "' ")
        sSQL.Append("and Clientstore.Refno = Invoices.ClientRefno")
        Dim sSQLstring As String = sSQL.ToString
        Dim drd As IDataReader = Nothing
        Dim oInvoice As Invoice
        Try
            drd = DAC_DAL.Dac.ExecReader(sSQLstring)
            While drd.Read
                oInvoice = New Invoice
                With oInvoice
                    .ClientRef = drd("ClientRefno")
                    ' A client with no name or ID gets an empty string instead of DBNull.
                    .ClientName = IIf(IsDBNull(drd("name")), "", drd("name"))
                    .ClientCode = IIf(IsDBNull(drd("clientid")), "", drd("clientid"))
                    .InvoiceNumber = drd("InvoiceRef")
                    .Staff = drd("Staff")
                    .InterimBill = drd("InterimBill")
                    .TimesheetTotal = drd("TimesheetTotal")
                    .FinalBill = drd("FinalBill")
                    ' Profit is interim plus final minus timesheet; for example, 500 + 1000 - 1200
                    ' gives 300.
                    .Profit = (.InterimBill + .FinalBill - .TimesheetTotal)
                    .Final = False
                    .InvoiceDate = drd("DateCreated")
                    ' InvoiceRef holds the Invoices key here, and SuspendBills writes it to
                    ' invoiceid because Final is False.
                    .InvoiceRef = drd("InvoiceID")
                    .Narrative = drd("Narrative")
                End With
                slist.Add(oInvoice)
            End While
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed before drd is reused for the second query.
            If drd IsNot Nothing Then drd.Close()
        End Try

        ' Same shape as the first query, but joined on InvoiceHeaderID against InvoiceHeader.
        sSQLstring = "Select InvoiceHeader.*, Clientstore.Name, Clientstore.ClientID from Clientstore,InvoiceHeader inner join InvoiceSuspend on InvoiceHeader.InvoiceHeaderID " & _
            "=InvoiceSuspend.InvoiceHeaderID where InvoiceSuspend.UserCode ='" & _
            _systemUser.Code.Replace("'", "''") & "' and Clientstore.Refno = InvoiceHeader.ClientRefno"
        Try
            drd = DAC_DAL.Dac.ExecReader(sSQLstring)

            While drd.Read
                oInvoice = New Invoice
                With oInvoice
                    .ClientRef = drd("ClientRefno")
                    .ClientName = IIf(IsDBNull(drd("name")), "", drd("name"))
                    .ClientCode = IIf(IsDBNull(drd("clientid")), "", drd("clientid"))
                    .InvoiceNumber = drd("InvoiceRef")
                    .Staff = drd("Staff")
                    ' InvoiceHeader names these columns InterimTotal and TotalTimesheet, unlike
                    ' Invoices.
                    .InterimBill = drd("InterimTotal")
                    .TimesheetTotal = drd("TotalTimesheet")
                    .FinalBill = drd("FinalBill")
                    .Profit = (.InterimBill + .FinalBill - .TimesheetTotal)
                    ' True marks header rows, so SuspendBills stores their key in invoiceheaderid.
                    .Final = True
                    .InvoiceDate = drd("DateCreated")
                    .InvoiceRef = drd("InvoiceHeaderID")
                    .Narrative = drd("Narrative")
                End With
                slist.Add(oInvoice)
            End While
        Catch ex As Exception
            Throw ex
        Finally
            If drd IsNot Nothing Then drd.Close()
        End Try

        Return slist
    End Function

    ''' <summary>
    ''' SuspendBills replaces the user's whole suspended set: it deletes all existing rows, then
    ''' inserts one per invoice. An empty list therefore just clears the set.
    ''' </summary>
    Public Shared Sub SuspendBills(ByVal lstInvs As List(Of Invoice))
        Dim params(2) As Data.Common.DbParameter
        Try
            DeleteSuspendedBills() ''delete previous suspended bills
            ''suspend list of invoices
            For Each inv As Invoice In lstInvs
                ' Each row fills exactly one key column from InvoiceRef and puts 0 in the other,
                ' matching how getSuspendedBills splits the two tables.
                If inv.Final Then
                    params(0) = Parameter("@INVHEADID", inv.InvoiceRef)
                    params(1) = Parameter("@INVINVID", 0)
                Else
                    params(0) = Parameter("@INVHEADID", 0)
                    params(1) = Parameter("@INVINVID", inv.InvoiceRef)
                End If
                ' The same three-slot array is refilled on each pass, and each insert runs with
                ' that iteration's values.
                params(2) = Parameter("@INVUCODE", _systemUser.Code.ToString())
                ExecNonQueryParam("INSERT INTO InvoiceSuspend (invoiceheaderid, invoiceid, usercode) VALUES(@INVHEADID, @INVINVID, @INVUCODE)", params)
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Removes every suspended row for the current user code, and needs a prior login.
    ''' </summary>
    Public Shared Sub DeleteSuspendedBills()
        Dim sSQL As String
        Dim param(0) As Data.Common.DbParameter
        sSQL = "Delete from InvoiceSuspend where UserCode =@Code"
        param(0) = Parameter("@Code", _systemUser.Code.ToString())
        Try

            ' Runs the delete through ExecScalar, and its result is not used.
            ExecScalar(sSQL, param)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Delegates to the session user, so it throws before login.
    ''' </summary>
    Public Shared Function IsPasswordSet() As Boolean
        Return SystemUser.IsPasswordSet
    End Function
End Class
''' <summary>
''' Every field starts as 0 or an empty string, so an unset address part reads as "" rather than
''' Nothing.
''' </summary>
Public Class bo_ClientAddress
    Private _Client_Id As Integer = 0
    Private _BUS_Premise As String = ""
    Private _BUS_Street As String = ""
    Private _BUS_PostTown As String = ""
    Private _BUS_County As String = ""
    Private _BUS_Country As String = ""
    Private _BUS_Postcode As String = ""
    Private _BIL_Premise As String = ""
    Private _BIL_Street As String = ""
    Private _BIL_PostTown As String = ""
    Private _BIL_County As String = ""
    Private _BIL_Country As String = ""
    Private _BIL_Postcode As String = ""
    Private _REG_Premise As String = ""
    Private _REG_Street As String = ""
    Private _REG_PostTown As String = ""
    Private _REG_County As String = ""
    Private _REG_Country As String = ""
    Private _REG_Postcode As String = ""
    Private _PRS_Premise As String = ""
    Private _PRS_Street As String = ""
    Private _PRS_PostTown As String = ""
    Private _PRS_County As String = ""
    Private _PRS_Country As String = ""
    Private _PRS_Postcode As String = ""
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Stays 0 until a caller assigns a client.
    ''' </summary>
    Public Property Client_Id() As Integer
        Get
            Return _Client_Id
        End Get
        Set(ByVal value As Integer)
            _Client_Id = value
        End Set
    End Property

#Region " Business Address  "

    ''' <summary>
    ''' The business address set, one property for each part, with no validation or trimming on
    ''' assignment.
    ''' </summary>
    Public Property BUS_Premise() As String
        Get
            Return _BUS_Premise
        End Get
        Set(ByVal value As String)
            _BUS_Premise = value
        End Set
    End Property
    Public Property BUS_Street() As String
        Get
            Return _BUS_Street
        End Get
        Set(ByVal value As String)
            _BUS_Street = value
        End Set
    End Property
    Public Property BUS_PostTown() As String
        Get
            Return _BUS_PostTown
        End Get
        Set(ByVal value As String)
            _BUS_PostTown = value
        End Set
    End Property
    Public Property BUS_County() As String
        Get
            Return _BUS_County
        End Get
        Set(ByVal value As String)
            _BUS_County = value
        End Set
    End Property
    Public Property BUS_Country() As String
        Get
            Return _BUS_Country
        End Get
        Set(ByVal value As String)
            _BUS_Country = value
        End Set
    End Property
    Public Property BUS_Postcode() As String
        Get
            Return _BUS_Postcode
        End Get
        Set(ByVal value As String)
            _BUS_Postcode = value
        End Set
    End Property

#End Region

#Region " Billing Address  "

    ''' <summary>
    ''' The billing address set, laid out the same way as the business set.
    ''' </summary>
    Public Property BIL_Premise() As String
        Get
            Return _BIL_Premise
        End Get
        Set(ByVal value As String)
            _BIL_Premise = value
        End Set
    End Property
    Public Property BIL_Street() As String
        Get
            Return _BIL_Street
        End Get
        Set(ByVal value As String)
            _BIL_Street = value
        End Set
    End Property
    Public Property BIL_PostTown() As String
        Get
            Return _BIL_PostTown
        End Get
        Set(ByVal value As String)
            _BIL_PostTown = value
        End Set
    End Property
    Public Property BIL_County() As String
        Get
            Return _BIL_County
        End Get
        Set(ByVal value As String)
            _BIL_County = value
        End Set
    End Property
    Public Property BIL_Country() As String
        Get
            Return _BIL_Country
        End Get
        Set(ByVal value As String)
            _BIL_Country = value
        End Set
    End Property
    Public Property BIL_Postcode() As String
        Get
            Return _BIL_Postcode
        End Get
        Set(ByVal value As String)
            _BIL_Postcode = value
        End Set
    End Property

#End Region

#Region " Registered Address  "

    ''' <summary>
    ''' The registered address set, with the same parts.
    ''' </summary>
    Public Property REG_Premise() As String
        Get
            Return _REG_Premise
        End Get
        Set(ByVal value As String)
            _REG_Premise = value
        End Set
    End Property
    Public Property REG_Street() As String
        Get
            Return _REG_Street
        End Get
        Set(ByVal value As String)
            _REG_Street = value
        End Set
    End Property
    Public Property REG_PostTown() As String
        Get
            Return _REG_PostTown
        End Get
        Set(ByVal value As String)
            _REG_PostTown = value
        End Set
    End Property
    Public Property REG_County() As String
        Get
            Return _REG_County
        End Get
        Set(ByVal value As String)
            _REG_County = value
        End Set
    End Property
    Public Property REG_Country() As String
        Get
            Return _REG_Country
        End Get
        Set(ByVal value As String)
            _REG_Country = value
        End Set
    End Property
    Public Property REG_Postcode() As String
        Get
            Return _REG_Postcode
        End Get
        Set(ByVal value As String)
            _REG_Postcode = value
        End Set
    End Property

#End Region

#Region " Proposed Address  "

    ''' <summary>
    ''' The proposed address set, with the same parts; each setter stores the value as given.
    ''' </summary>
    Public Property PRS_Premise() As String
        Get
            Return _PRS_Premise
        End Get
        Set(ByVal value As String)
            _PRS_Premise = value
        End Set
    End Property
    Public Property PRS_Street() As String
        Get
            Return _PRS_Street
        End Get
        Set(ByVal value As String)
            _PRS_Street = value
        End Set
    End Property
    Public Property PRS_PostTown() As String
        Get
            Return _PRS_PostTown
        End Get
        Set(ByVal value As String)
            _PRS_PostTown = value
        End Set
    End Property
    Public Property PRS_County() As String
        Get
            Return _PRS_County
        End Get
        Set(ByVal value As String)
            _PRS_County = value
        End Set
    End Property
    Public Property PRS_Country() As String
        Get
            Return _PRS_Country
        End Get
        Set(ByVal value As String)
            _PRS_Country = value
        End Set
    End Property
    Public Property PRS_Postcode() As String
        Get
            Return _PRS_Postcode
        End Get
        Set(ByVal value As String)
            _PRS_Postcode = value
        End Set
    End Property

#End Region
End Class
