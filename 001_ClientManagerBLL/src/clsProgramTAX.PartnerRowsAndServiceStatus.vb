' Extends the TAX program class with lookup helpers and defines clsServiceStatus, which reports
' status and period rows for a client's services. The partner and officer helpers build DataTable
' filter strings from a row's name fields or numeric keys and pass them to ExistsInSource to read
' one column of a matching row. Other helpers read PERSONS and self-employment tables, rewrite
' reference numbers in an in-memory result table, and change a RepID in the tax or trusts
' database. clsServiceStatus.GetServiceStatus maps a service name to a private per-service routine
' that returns a DataTable with STATUS and Period columns, either queried or built in memory. Most
' helpers reset their result and rethrow on error, but GetPayDBTable and GetPayrollLink swallow
' exceptions and return False or an empty string.
Imports System.Text

Partial Public Class clsProgramTAX
    Inherits ClientManager_BLL.absProgram
    Implements ClientManager_BLL.iImportable

#Region "Privates"
    ''' <summary>
    ''' Looks for a partner in dtSource by exact Title, Forename and Surname and returns that row's
    ''' RefNo from ExistsInSource. It returns 0 without a lookup when either argument is Nothing or
    ''' the source table has no rows.
    ''' </summary>
    Private Function PartnerRowOccursInDatatable(ByRef dtRow As DataRow, ByRef dtSource As DataTable) As Long
        Dim i As Long = 0
        Try
            If Not dtRow Is Nothing AndAlso Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then
                If i = 0 Then
                    ' The incoming row holds the names in FIRST and LAST, while the source table
                    ' uses Forename and Surname. Single quotes are escaped so that a name
                    ' containing an apostrophe cannot end the quoted filter literal early.
                    Dim FILTER As String = "Title = '" & EscapeSingleQuotes(NzString(dtRow.Item("Title"), "")) & "'"
                    FILTER += " AND Forename = '" & EscapeSingleQuotes(NzString(dtRow.Item("FIRST"), "")) & "' "
                    FILTER += " AND Surname = '" & EscapeSingleQuotes(NzString(dtRow.Item("LAST"), "")) & "' "
                    i = ExistsInSource(dtSource, FILTER, "RefNo")
                End If
            End If
        Catch ex As Exception
            i = 0
            Throw
        End Try
        Return i
    End Function

    ''' <summary>
    ''' Uses the same name filter as PartnerRowOccursInDatatable but reads Surname instead of RefNo.
    ''' A non-empty Surname counts as a match, so the result is True only when some row matches all
    ''' three name fields.
    ''' </summary>
    Private Function PartnerRowOccursInResultsDatatable(ByRef dtRow As DataRow, ByRef dtSource As DataTable) As Boolean
        Dim b As Boolean = False
        Try
            If Not dtRow Is Nothing AndAlso Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then
                If b = False Then
                    Dim FILTER As String = "Title = '" & EscapeSingleQuotes(NzString(dtRow.Item("Title"), "")) & "'"
                    FILTER += " AND Forename = '" & EscapeSingleQuotes(NzString(dtRow.Item("FIRST"), "")) & "' "
                    FILTER += " AND Surname = '" & EscapeSingleQuotes(NzString(dtRow.Item("LAST"), "")) & "' "
                    ' ExistsInSource is called once to test for Nothing and again to read the
                    ' length, so the lookup runs twice on a match.
                    If Not CStr(ExistsInSource(dtSource, FILTER, "Surname")) Is Nothing Then
                        b = CStr(ExistsInSource(dtSource, FILTER, "Surname")).Length > 0
                    Else : b = False
                    End If
                End If
            End If
        Catch ex As Exception
            b = False
            Throw
        End Try
        Return b
    End Function

    ''' <summary>
    ''' Returns the CVOfficerID of the dtSource row whose CompanyID and OfficerRefNo equal the keys
    ''' and whose OfficerTypeID is 6. The keys are written into the filter as numbers, so company 12
    ''' and person 34 give "CompanyID = 12 AND OfficerRefNo = 34 AND OfficerTypeID = 6". A zero key
    ''' or an empty table returns 0 without searching.
    ''' </summary>
    Private Function OfficerKeysOccurInDatatable(ByVal iCompanyKey As Long, ByVal iPersonKey As Long, ByRef dtSource As DataTable) As Long
        Dim i As Long = 0
        Try
            If iCompanyKey <> 0 AndAlso iPersonKey <> 0 AndAlso Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0 Then
                If i = 0 Then
                    Dim FILTER As String = String.Format("CompanyID = {0} AND OfficerRefNo = {1} AND OfficerTypeID = 6 ", iCompanyKey, iPersonKey)
                    i = ExistsInSource(dtSource, FILTER, "CVOfficerID")
                End If
            End If
        Catch ex As Exception
            i = 0
            Throw
        End Try
        Return i
    End Function

    ''' <summary>
    ''' Returns the first PERSONS row in the TAX database for the RepID and tax year, or Nothing
    ''' when there is none. RepID is bound as a parameter, while the numeric year is formatted
    ''' straight into the SQL.
    ''' </summary>
    Private Function GetPersonExtraDetail(ByVal sRepID As String, ByVal iTaxYear As Long) As DataRow
        Dim rtn As DataTable = Nothing
        Dim row As DataRow = Nothing
        Dim sSQL As String = String.Empty
        Dim myDatabase As LanviriaDatabase = LanviriaDatabase.TAX
        Dim rowParams(0) As System.Data.Common.DbParameter

        Try
            sSQL = String.Format("SELECT * FROM [PERSONS] WHERE [RepID] = @RepID AND [TAXYEAR] = {0}", iTaxYear)
            rowParams(0) = ClientManager_BLL.clsClientM.Parameter("@RepID", sRepID)
            rtn = ClientManager_BLL.clsClientM.ExecuteTable2(ClientManager_BLL.clsClientM.TAXConnectionString, sSQL, myDatabase, rowParams)
            If Not rtn Is Nothing AndAlso rtn.Rows.Count > 0 Then
                row = rtn(0)
            End If
        Catch ex As Exception
            row = Nothing
            Throw
        End Try

        Return row
    End Function

    ''' <summary>
    ''' Stamps a new reference number into both RefNo and ClientNo of every result row whose GUID
    ''' matches. Trust assessments (sa900, compared case-insensitively) are matched on GUIDTRUSTS
    ''' and all others on GUIDTAX. It returns True after the loop even if no row matched.
    ''' </summary>
    Private Function UpdateResultset(ByVal iNewRefNo As Long, ByVal sThisGUID As String, ByVal sAssessment As String, ByRef dtResults As DataTable) As Boolean
        UpdateResultset = False
        Dim sGUIDField As String = String.Empty
        Try
            If sAssessment.ToLower = "sa900" Then
                sGUIDField = "GUIDTRUSTS"
            Else : sGUIDField = "GUIDTAX"
            End If

            For Each r As DataRow In dtResults.Rows
                If NzString(r(sGUIDField), "") = sThisGUID Then
                    r.Item("RefNo") = iNewRefNo
                    r.Item("ClientNo") = iNewRefNo
                End If
            Next
            UpdateResultset = True
        Catch ex As Exception
            UpdateResultset = False
            Throw
        End Try
    End Function

    Private Function GetSoleTraderNameFromSelfEmploymentPages(ByVal iPersonNo As Long, ByVal iPeriod As Long) As String
        ' A period later than the installed TAX version is lowered to that version, so the table
        ' name always refers to an existing version's table.
        If iPeriod > clsClientM.TAXVersion Then iPeriod = clsClientM.TAXVersion
        Dim sSoleTraderName As String = String.Empty
        ' The table name carries the period as four digits: period 2023 gives _SES1_2023, and
        ' period 23 would give _SES1_0023.
        Dim sSQL As String = String.Format("SELECT [BOX1] FROM [_SES1_{0}] WHERE [PERSONNO] = {1}", CStr(Format(iPeriod, "0000")), iPersonNo)
        Dim rowSE As DataRow

        Try
            rowSE = clsClientM.ExecuteFirstDataRow(clsClientM.TAXConnectionString, sSQL, Nothing)
            If Not rowSE Is Nothing Then sSoleTraderName = NzString(rowSE("BOX1"), "")
            ' When the _SES1_ table yields no name, either because no row exists or BOX1 is blank,
            ' the matching _SEF1_ table for the same period is tried next.
            If String.IsNullOrEmpty(sSoleTraderName) Then
                sSQL = String.Format("SELECT [BOX1] FROM [_SEF1_{0}] WHERE [PERSONNO] = {1}", CStr(Format(iPeriod, "0000")), iPersonNo)
                rowSE = clsClientM.ExecuteFirstDataRow(clsClientM.TAXConnectionString, sSQL, Nothing)
                If Not rowSE Is Nothing Then sSoleTraderName = NzString(rowSE("BOX1"), "")
            End If
        Catch ex As Exception
            sSoleTraderName = String.Empty
            Throw
        End Try
        Return sSoleTraderName
    End Function

#End Region

#Region "iImportable Implementations"

    ''' <summary>
    ''' Writes iRefNo into OfficerRefNo, RefNo and ClientNo of every officer row whose Title,
    ''' Forename and Surname exactly equal the arguments. Unlike the partner helpers, it compares
    ''' the Forename and Surname columns directly. It returns True even when the table is empty or
    ''' nothing matched.
    ''' </summary>
    Public Function UpdateOfficerResults(ByRef dtOfficers As DataTable, ByVal iRefNo As Long, ByVal sTitle As String, ByVal sForename As String, ByVal sSurname As String) As Boolean
        Dim rtn As Boolean = False
        Try
            If (Not dtOfficers Is Nothing) AndAlso (dtOfficers.Rows.Count > 0) Then
                For Each oRow As DataRow In dtOfficers.Rows
                    If (sTitle = NzString(oRow("Title"), "")) AndAlso (sForename = NzString(oRow("Forename"), "")) AndAlso (sSurname = NzString(oRow("Surname"), "")) Then
                        oRow("OfficerRefNo") = iRefNo
                        oRow("RefNo") = iRefNo
                        oRow("ClientNo") = iRefNo
                        ' Any non-zero CreateForOfficer flag on a matched row is set to the
                        ' Officer value, while zero is left as it is.
                        If oRow("CreateForOfficer") <> 0 Then oRow("CreateForOfficer") = iImportable.CreateForOfficer.Officer
                    End If
                Next
            End If
            rtn = True
        Catch ex As Exception
            rtn = False
            Throw
        End Try
        Return rtn
    End Function

#End Region

#Region "RepID Functions"

    ''' <summary>
    ''' Changes RepID in PERSONS from sCurrentRepID to sNewRepID, in the trusts database for sa900
    ''' and in the tax database otherwise. If either RepID is empty, it returns False without
    ''' running anything.
    ''' </summary>
    Private Function ReflectNewToCurrent_RepID(ByVal sAssessment As String, ByVal iRefNo As Long, ByVal sCurrentRepID As String, ByVal sNewRepID As String) As Boolean
        ' PERSONS(iRefNo) : CurrentRepID -> NewRepID
        Dim sSQL As String = "UPDATE [PERSONS] SET [RepID] = @NewRepID WHERE [{0}] = @Key"
        Dim sConnection As String = String.Empty
        Dim rtn As Boolean = False
        Dim rowParams(1) As System.Data.Common.DbParameter

        Try
            If (Not String.IsNullOrEmpty(sCurrentRepID)) AndAlso (Not String.IsNullOrEmpty(sNewRepID)) Then
                If sAssessment.ToLower = "sa900" Then
                    sConnection = clsClientM.TRUSTSConnectionString
                Else : sConnection = clsClientM.TAXConnectionString
                End If
                rowParams(0) = ClientManager_BLL.clsClientM.Parameter("@NewRepID", sNewRepID)
                If String.IsNullOrEmpty(sCurrentRepID) Then
                    sSQL = String.Format(sSQL, "RefNo")
                    rowParams(1) = ClientManager_BLL.clsClientM.Parameter("@Key", iRefNo)
                Else
                    ' Filling the placeholder gives "UPDATE [PERSONS] SET [RepID] = @NewRepID
                    ' WHERE [RepID] = @Key", so every PERSONS row carrying the current RepID is
                    ' changed, not only the row for iRefNo.
                    sSQL = String.Format(sSQL, "RepID")
                    rowParams(1) = ClientManager_BLL.clsClientM.Parameter("@Key", sCurrentRepID)
                End If
                ' The value returned by the call is discarded. Success is reported as soon as the
                ' statement runs without throwing.
                ClientManager_BLL.clsClientM.ExecuteNonQueryWithReturnIdentity(sConnection, sSQL, rowParams)
                rtn = True
            End If
        Catch ex As Exception
            rtn = False
            Throw
        End Try

        Return rtn
    End Function

#End Region

End Class

Public Class clsServiceStatus
    ''' <summary>
    ''' Shared by all callers and held for the process lifetime. It must be set before a CT v3
    ''' status query, because it is written into that query's external database reference.
    ''' </summary>
    Private Shared m_CTPassword As String

    Public Shared Property CTPassword() As String
        Get
            Return m_CTPassword
        End Get
        Set(ByVal value As String)
            m_CTPassword = value
        End Set
    End Property

    ''' <summary>
    ''' Lower-cases the service name and routes it with the matching GUID to a per-service routine.
    ''' For example, "SA800" becomes "sa800" and calls GetTaxServiceStatus(pGUIDs.TAX, "800"). A
    ''' GUID of "N/A" or an unrecognised name returns Nothing, and a Nothing service name throws on
    ''' ToLower.
    ''' </summary>
    Public Shared Function GetServiceStatus(ByVal pServiceName As String, ByVal pGUIDs As clsOTHERGUIDs) As DataTable

        Select Case pServiceName.ToLower
            Case "ap", "accounts production"
                If pGUIDs.AP <> "N/A" Then Return GetAPServiceStatus(pGUIDs.AP)
            Case "payroll"
                If pGUIDs.Pay <> "N/A" Then Return GetPayrollServiceStatus(pGUIDs.Pay)
            Case "100", "sa100"
                If pGUIDs.TAX <> "N/A" Then Return GetTaxServiceStatus(pGUIDs.TAX, "100")
            Case "800", "sa800"
                If pGUIDs.TAX <> "N/A" Then Return GetTaxServiceStatus(pGUIDs.TAX, "800")
            Case "900", "sa900", "trusts"
                If pGUIDs.Trusts <> "N/A" Then Return GetTaxServiceStatus(pGUIDs.Trusts, "900")
            Case "p11d"
                If pGUIDs.P11D <> "N/A" Then Return GetP11DServiceStatus(pGUIDs.P11D)
            Case "ct600", "ct", "600", "corporation tax"
                If pGUIDs.CT <> "N/A" Then Return GetCTServiceStatus(pGUIDs.CT)
            Case "accounts plus", "accountplus"
                If pGUIDs.AccountsPlus <> "N/A" Then Return GetCompacServiceStatus(pGUIDs.AccountsPlus)
            Case Else
                Return Nothing
        End Select

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns one row per AP company linked through SYS_COMPANYEXTRA.REPID, with Period built as
    ''' start date, "-", finish date using the database's &amp; concatenation. It returns Nothing
    ''' when no AP connection string is configured.
    ''' </summary>
    Private Shared Function GetAPServiceStatus(ByVal pRepID As String) As DataTable
        Dim APDT As DataTable = Nothing
        Dim myDatabase As LanviriaDatabase = LanviriaDatabase.AP
        Dim sSQL As StringBuilder = New StringBuilder

        Dim rowParams(0) As System.Data.Common.DbParameter

        Try
            If Not String.IsNullOrEmpty(ClientManager_BLL.clsClientM.APConnectionString) Then
                sSQL.Append("SELECT SYS_COMPANY.STATUS, (SYS_Company.[Start_Date] & '-' & SYS_Company.[Finish_Date]) AS [Period] FROM SYS_COMPANY INNER JOIN SYS_COMPANYEXTRA ON SYS_COMPANY.Refno = SYS_COMPANYEXTRA.COMP_ID ")
                sSQL.Append("WHERE SYS_COMPANYEXTRA.REPID = @RepID")
                rowParams(0) = ClientManager_BLL.clsClientM.Parameter("@RepID", pRepID)
                APDT = ClientManager_BLL.clsClientM.ExecuteTable2(ClientManager_BLL.clsClientM.APConnectionString, sSQL.ToString, myDatabase, rowParams)
            End If
        Catch ex As Exception
            Throw
        End Try

        Return APDT
    End Function

    ''' <summary>
    ''' Builds the result in memory without any database access: one row with STATUS 1 and the
    ''' current year as Period. Because GetServiceStatus already filters out "N/A", calls arriving
    ''' from it always get the row.
    ''' </summary>
    Private Shared Function GetCompacServiceStatus(ByVal pRepID As String) As DataTable
        Dim CompacDT As DataTable = New DataTable
        Dim RepIDDC As DataColumn = New DataColumn

        RepIDDC.ColumnName = "STATUS"
        RepIDDC.DataType = GetType(Long)
        CompacDT.Columns.Add(RepIDDC)

        RepIDDC = New DataColumn
        RepIDDC.ColumnName = "Period"
        RepIDDC.DataType = GetType(String)
        CompacDT.Columns.Add(RepIDDC)

        If Not pRepID.Equals("N/A") Then
            CompacDT.Rows.Add({1, Date.Today.Year.ToString})
        End If

        Return CompacDT
    End Function

    ''' <summary>
    ''' Selects the CT schema by configuration. When no CTv3 connection string is set, it queries
    ''' the older COMPANY table; otherwise it runs a v3 union query. It returns Nothing when the CT
    ''' connection string itself is empty.
    ''' </summary>
    Private Shared Function GetCTServiceStatus(ByVal pRepID As String) As DataTable
        Dim sSQL As String = String.Empty
        Dim rowParams() As System.Data.Common.DbParameter
        Dim DT As DataTable = Nothing
        ' Reads the CT data folder through the VB registry settings API, defaulting to an empty
        ' string. The folder is used only to locate pscorporation.mdb for the v3 query.
        Dim sXPpath As String = GetSetting("CT", "Paths", "taxData", String.Empty)

        Try
            If Not String.IsNullOrEmpty(clsClientM.CTConnectionString) Then
                Dim myDatabase As LanviriaDatabase
                If String.IsNullOrEmpty(clsClientM.CTv3ConnectionString) Then
                    'CT v1 or 2
                    myDatabase = LanviriaDatabase.CT
                    ReDim rowParams(0)
                    rowParams(0) = ClientManager_BLL.clsClientM.Parameter("@RepID", pRepID)
                    sSQL = "SELECT STATUS, ([Period_From] & '-' & [Period_To]) AS [Period] FROM COMPANY WHERE RepID = @RepID"
                    DT = ClientManager_BLL.clsClientM.ExecuteTable2(ClientManager_BLL.clsClientM.CTConnectionString, sSQL, myDatabase, rowParams)
                Else
                    'CT v3
                    myDatabase = LanviriaDatabase.CTV3
                    ' The v3 query contains two placeholders, so the same RepID is supplied twice,
                    ' once for each occurrence.
                    ReDim rowParams(1)
                    rowParams(0) = ClientManager_BLL.clsClientM.Parameter("@RepID", pRepID)
                    rowParams(1) = ClientManager_BLL.clsClientM.Parameter("@RepID2", pRepID)
                    ' Combines rows from the company table of pscorporation.mdb, opened through a
                    ' bracketed external database reference with CTPassword, with HEAD_SERVICE
                    ' rows whose Service_RepID matches. UNION ALL keeps duplicate rows.
                    sSQL = "SELECT STATUS, ([Period_From] & '-' & [Period_To]) AS [Period] FROM "
                    sSQL += "[Ms Access;DATABASE=" & IO.Path.Combine(sXPpath, "pscorporation.mdb")
                    sSQL += ";PWD=" & CTPassword & "].[company]"
                    sSQL += "WHERE [RepID] = @RepID"
                    sSQL += " UNION ALL "
                    sSQL += "SELECT [status], (HEAD_SERVICE.[AP_FROM] & '-' & HEAD_SERVICE.[AP_TO]) AS [Period] FROM "
                    sSQL += "HEAD_SERVICE RIGHT JOIN HEAD_CM ON HEAD_SERVICE.CM_ID = HEAD_CM.RefNo "
                    sSQL += "WHERE [Service_RepID] = @RepID2"
                    DT = ClientManager_BLL.clsClientM.ExecuteTable2(ClientManager_BLL.clsClientM.CTv3ConnectionString, sSQL, myDatabase, rowParams)
                End If
            End If
        Catch ex As Exception
            Throw
        End Try

        Return DT
    End Function

    ''' <summary>
    ''' Reads STATUS from CLIENTS and then appends a Period column whose default is the P11D version
    ''' string, so every returned row reports that version as its period.
    ''' </summary>
    Private Shared Function GetP11DServiceStatus(ByVal pRepID As String) As DataTable
        Dim sSql As String
        Dim RepIDDC As DataColumn = New DataColumn
        Dim P11DDT As DataTable = Nothing
        Dim row(0) As System.Data.Common.DbParameter
        Dim myDatabase As LanviriaDatabase = LanviriaDatabase.P11D

        Try
            If Not String.IsNullOrEmpty(ClientManager_BLL.clsClientM.P11DConnectionString) Then
                ' Try CLIENTS first.
                row(0) = ClientManager_BLL.clsClientM.Parameter("@RepID", pRepID)
                sSql = "SELECT STATUS FROM CLIENTS WHERE REPID = @RepID"
                P11DDT = ClientManager_BLL.clsClientM.ExecuteTable2(ClientManager_BLL.clsClientM.P11DConnectionString, sSql, myDatabase, row)

                ' No Parent So Try PERSONS for part Clients.
                If P11DDT Is Nothing Then
                    Dim row2(0) As System.Data.Common.DbParameter
                    row2(0) = ClientManager_BLL.clsClientM.Parameter("@RepID", pRepID)
                    sSql = "SELECT STATUS FROM PERSONS WHERE REPID = @RepID "
                    P11DDT = ClientManager_BLL.clsClientM.ExecuteTable2(ClientManager_BLL.clsClientM.P11DConnectionString, sSql, myDatabase, row2)
                End If

                If Not P11DDT Is Nothing Then
                    RepIDDC.ColumnName = "Period"
                    RepIDDC.DataType = GetType(String)
                    RepIDDC.DefaultValue = ClientManager_BLL.clsClientM.P11DVersion.ToString
                    P11DDT.Columns.Add(RepIDDC)
                End If
            End If

        Catch ex As Exception
            Throw
        End Try

        Return P11DDT
    End Function

    ''' <summary>
    ''' Builds an empty STATUS/Period table, then lets GetPayDBTable add one row for each yearly
    ''' payroll file it finds. A failed lookup leaves the table empty rather than returning Nothing.
    ''' </summary>
    Private Shared Function GetPayrollServiceStatus(ByVal pRepID As String) As DataTable
        Dim PayrollDT As DataTable = New DataTable
        Dim RepIDDC As DataColumn = New DataColumn

        RepIDDC.ColumnName = "STATUS"
        RepIDDC.DataType = GetType(Long)
        PayrollDT.Columns.Add(RepIDDC)

        RepIDDC = New DataColumn
        RepIDDC.ColumnName = "Period"
        RepIDDC.DataType = GetType(String)
        PayrollDT.Columns.Add(RepIDDC)

        If Not pRepID.Equals("N/A") Then
            GetPayDBTable(pRepID, PayrollDT)
        End If

        Return PayrollDT
    End Function

    ''' <summary>
    ''' The payroll link may name a .mdb file or a folder, and a file is cut back to its folder. For
    ''' example, D:\Data\pay.mdb gives D:\Data\, and a year of 2024 checks D:\Data\pastpay24.mdb,
    ''' adding the row (1, "2024") if that file exists. Years run from 2008 to next year. It returns
    ''' False for an empty link or on any exception.
    ''' </summary>
    Private Shared Function GetPayDBTable(ByVal pGUID As String, ByRef DT As DataTable) As Boolean
        Dim sPayrollLink As String
        Dim sPayrollPath As String

        Try
            sPayrollLink = GetPayrollLink(pGUID)

            If Not String.IsNullOrEmpty(sPayrollLink) Then
                If sPayrollLink.ToLower.EndsWith(".mdb") Then
                    sPayrollPath = Left(sPayrollLink, InStrRev(sPayrollLink, "\"))
                Else
                    sPayrollPath = sPayrollLink
                End If
                If Not sPayrollPath.EndsWith("\") Then sPayrollPath = sPayrollPath & "\"

                For t As Long = 2008 To (Date.Today.Year + 1)
                    If IO.File.Exists(sPayrollPath & "pastpay" & CStr(t).Substring(2) & ".mdb") Then
                        DT.Rows.Add({1, t.ToString})
                    End If
                Next
                Return True
            Else : Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads PayrollPath from the PayrollLink table through DAC_DAL, keyed on GUIDPAY. It returns
    ''' an empty string when there is no row, the value is null, or the query fails.
    ''' </summary>
    Private Shared Function GetPayrollLink(ByVal pGUID As String) As String
        Dim rowP As DataRow
        Dim rowP_Params(0) As System.Data.Common.DbParameter
        Dim PSPPath As String = String.Empty

        Try
            rowP_Params(0) = DAC_DAL.Dac.Parameter("@GUID", pGUID)
            rowP = DAC_DAL.Dac.ExecuteFirstDataRow("SELECT PayrollPath FROM PayrollLink WHERE GUIDPAY = @GUID", rowP_Params)
            If Not rowP Is Nothing Then PSPPath = NzString(rowP("PayrollPath"), "")
        Catch ex As Exception
            PSPPath = String.Empty
        Finally
            rowP = Nothing
            rowP_Params = Nothing
        End Try
        Return PSPPath
    End Function

    ''' <summary>
    ''' Returns STATUS with TaxYear as Period for each PERSONS row with the RepID, so a person with
    ''' three tax years produces three rows. "900" and "sa900" read the trusts database and
    ''' everything else reads the tax database. It returns Nothing when the chosen connection string
    ''' is empty.
    ''' </summary>
    Private Shared Function GetTaxServiceStatus(ByVal pRepID As String, ByVal pAssessment As String) As DataTable
        Dim sSQL As String
        Dim TaxDT As DataTable = Nothing
        Dim rowParams As System.Data.Common.DbParameter

        Try
            Dim myDatabase As LanviriaDatabase
            Dim myConnection As String

            Select Case pAssessment.ToLower
                Case "900", "sa900"
                    myDatabase = LanviriaDatabase.TRUSTS
                    myConnection = ClientManager_BLL.clsClientM.TRUSTSConnectionString
                Case Else
                    myDatabase = LanviriaDatabase.TAX
                    myConnection = ClientManager_BLL.clsClientM.TAXConnectionString
            End Select

            If Not String.IsNullOrEmpty(myConnection) Then
                rowParams = ClientManager_BLL.clsClientM.Parameter("@RepID", pRepID)
                sSQL = "SELECT STATUS, TaxYear As [Period] FROM PERSONS WHERE RepID = @RepID"
                TaxDT = ClientManager_BLL.clsClientM.ExecuteTable2(myConnection, sSQL, myDatabase, {rowParams})
            End If
        Catch ex As Exception
            Throw
        End Try

        Return TaxDT
    End Function

End Class
