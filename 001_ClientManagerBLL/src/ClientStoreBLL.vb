' Reads and updates client records in the ClientStore table, mostly by building SQL text in a
' StringBuilder and passing it to Dac, which returns a DataTable. Most list queries follow one
' shape: an optional caller filter, optional status and exclusion clauses, then a closing clause.
' That closing clause limits rows by visibility, by the LockedTo column against the current user's
' code, and by the text ClsUser.AllowedUsersInClauseCode supplies after AssignedTo. A flag records
' whether a WHERE has already been written, so the closing clause either joins with AND or opens
' the WHERE itself. The person and officer queries UNION an individuals half with a companies half
' whose columns line up by position. The type setters and the CosecType lookup use parameters, and
' the upgrade check reads a number from SYSTEM_INFO.
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports ClientManager_DAL
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Text
Imports DAC_DAL

Partial Public Class ClientStoreBLL

    Private _ClientStoreTableAdapter As ClientStoreTableAdapter

    ''' <summary>
    ''' Returns client rows joined to their Contact row, with Name falling back to CS.Name when
    ''' Surname is Null or empty. sfilter is raw SQL placed straight after WHERE with no separating
    ''' space, so it must begin with one. Archived rows are dropped unless ShowArchived is True, and
    ''' RefNo iExclude is dropped when it is non-zero. bInvisibleClients True removes only the two
    ''' visibility tests and keeps the lock and assignment tests.
    ''' </summary>
    Public Function bo_GetAllClientStoreData(Optional sfilter As String = "", Optional ShowArchived As Boolean = False, Optional iExclude As Long = 0, Optional bInvisibleClients As Boolean = False) As DataTable
        Dim sfrom As New StringBuilder
        Dim bfilterUsed As Boolean

        ' Doubling single quotes keeps a user code such as AB'C inside the quoted literal below,
        ' where it becomes 'AB''C'.
        Dim CurrentUser As String = Replace(ClsUser.sUserCode, "'", "''")
        sfrom.Append("SELECT ")
        sfrom.Append("CS.Refno,  CS.TYPE As Type, CS.VisibleToClientManager, iif(CS.Surname IS Null or CS.Surname = '',CS.Name,CS.Surname) As Name, CS.Forename, CS.DateofBirth As DOB, CS.Title, CS.RegisteredNo As RegNo, CS.CLIENTID As Reference,")
        sfrom.Append("CO.[1Address1] AS  Address1, CO.[1Address2] AS  Address2, CO.[1Address3] AS  Address3, CO.[1Address4] AS  Address4, CO.[1Postcode] AS  Postcode, CS.RepID, CS.OpenspaceUsername, ")
        sfrom.Append("CO.[1Email] AS [Email1],CO.[1Salutation] AS [Salutation1], ")
        sfrom.Append("CO.[2Email] AS [Email2],CO.[2Salutation] AS [Salutation2], ")
        sfrom.Append("CO.[3Email] AS [Email3],CO.[3Salutation] AS [Salutation3], ")
        sfrom.Append("CS.[GUIDTAX] AS csTAX, CS.[GUIDAP] AS csAP, CS.[GUIDCT] AS csCT ")
        sfrom.Append(" FROM ")
        sfrom.Append("(CLIENTSTORE CS INNER JOIN Contact CO ON CS.Refno = CO.Clientno) ")
        ' Each branch sets bfilterUsed whenever it writes WHERE, so exactly one WHERE exists by
        ' the time the closing clause is appended.
        If Not String.IsNullOrEmpty(sfilter) Then
            sfrom.Append(" WHERE")
            bfilterUsed = True
            sfrom.Append(sfilter)
            If Not ShowArchived Then
                sfrom.Append(" AND CS.[Status] <> 'archived'")
            End If
            If iExclude <> 0 Then
                sfrom.AppendFormat(" AND CS.[RefNo] <> {0}", iExclude)
            End If
        Else
            ' Example with no filter, ShowArchived False and iExclude 5: this writes " WHERE
            ' CS.[Status] <> 'archived' AND CS.[RefNo] <> 5", then " AND " and the visibility
            ' clause follow.
            If Not ShowArchived Then
                bfilterUsed = True
                sfrom.Append(" WHERE CS.[Status] <> 'archived'")
                If iExclude <> 0 Then
                    sfrom.AppendFormat(" AND CS.[RefNo] <> {0}", iExclude)
                End If
            ElseIf iExclude <> 0 Then
                bfilterUsed = True
                sfrom.AppendFormat(" WHERE CS.[RefNo] <> {0}", iExclude)
            End If
        End If

        ' The closing clause is always appended, so even with every option at its default the
        ' query carries a WHERE.
        If bfilterUsed Then
            sfrom.Append(" AND ")
        Else
            sfrom.Append(" Where ")
        End If

        ' The lock test lets through rows locked to nobody or to the current user; the AssignedTo
        ' test is completed by whatever text AllowedUsersInClauseCode returns.
        If Not bInvisibleClients Then
            sfrom.Append("VisibleToClientManager = False AND invisible = False ")
            sfrom.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)
        Else
            sfrom.AppendFormat("(CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)
        End If


        Return Dac.ExecuteDataTable(sfrom.ToString)

    End Function

    ''' <summary>
    ''' Builds the export set: one row per client, joined to its Contact row and to the SYS_USER row
    ''' whose CODE matches AssignedTo, so clients with no matching user row are left out. Unlike
    ''' bo_GetAllClientStoreData, the status option here only narrows to 'active'; when ShowActive
    ''' is False nothing excludes archived rows. The visibility, lock and assignment tests are
    ''' always applied.
    ''' </summary>
    Public Function GetAllClientsForExport(Optional sfilter As String = "", Optional ShowActive As Boolean = False, Optional iExclude As Long = 0) As DataTable
        Dim sfrom As New StringBuilder
        Dim binFilterUsed As Boolean

        Dim CurrentUser As String = Replace(ClsUser.sUserCode, "'", "''")
        sfrom.Append("SELECT ")
        sfrom.Append("CS.Refno,  CS.TYPE As Type, CS.VisibleToClientManager, CS.Name, CS.Forename, CS.Surname, CS.DateofBirth As DOB, CS.Title, CS.RegisteredNo As RegNo, CS.CLIENTID As Reference,")
        ' For Sole Trader, TraderName is Forename, a space, Surname, then BName in brackets. For
        ' example, Forename 'Jo', Surname Null and BName 'Bakery' give 'Jo (Bakery)'. When both
        ' names are Null the bare BName follows the space, giving ' Bakery'. Other types take
        ' CS.Name.
        sfrom.Append("IIF(CS.TYPE = 'Sole Trader', IIF(CS.Forename IS NULL, '', CS.Forename) + ' ' + IIF(CS.Surname IS NULL, '', CS.Surname) + IIF(CS.Forename IS NULL AND CS.Surname IS NULL, IIF(CS.BName IS NULL, '',  CS.BName ), IIF(CS.BName IS NULL, '', '(' + CS.BName + ')')),CS.Name) As TraderName,")
        ' The registered address (contact slot 3) is blanked for the three listed types; every
        ' other type exports slot 3 as it stands.
        sfrom.Append("IIF(CS.TYPE = 'Charity Unincorporated' OR CS.TYPE = 'Trust' OR CS.TYPE = 'Sole Trader', '', CO.[3Address1]) As RegAddress1,")
        sfrom.Append("IIF(CS.TYPE = 'Charity Unincorporated' OR CS.TYPE = 'Trust' OR CS.TYPE = 'Sole Trader', '', CO.[3Address2]) As RegAddress2,")
        sfrom.Append("IIF(CS.TYPE = 'Charity Unincorporated' OR CS.TYPE = 'Trust' OR CS.TYPE = 'Sole Trader', '', CO.[3Address3]) As RegAddress3,")
        sfrom.Append("IIF(CS.TYPE = 'Charity Unincorporated' OR CS.TYPE = 'Trust' OR CS.TYPE = 'Sole Trader', '', CO.[3Address4]) As RegAddress4,")
        sfrom.Append("IIF(CS.TYPE = 'Charity Unincorporated' OR CS.TYPE = 'Trust' OR CS.TYPE = 'Sole Trader', '', CO.[3Postcode]) As RegPostcode,")
        sfrom.Append("IIF(CS.TYPE = 'Charity Unincorporated' OR CS.TYPE = 'Trust' OR CS.TYPE = 'Sole Trader', '', CO.[3Country]) As RegCountry, ")
        sfrom.Append(" CS.RepID, CS.OpenspaceUsername, ")
        ' A Sole Trader whose slot 1 first line is an empty string and whose slot 2 first line is
        ' non-empty exports slot 2 as the business address. A Null slot 1 makes the comparison
        ' Null, so IIF picks slot 1. All six Bus columns use the same test, so one row never mixes
        ' lines from both slots.
        sfrom.Append("IIF((CS.TYPE = 'Sole Trader') AND (CO.[1Address1] = '' AND CO.[2Address1] <> '') , CO.[2Address1], CO.[1Address1]) As BusAddress1,")
        sfrom.Append("IIF((CS.TYPE = 'Sole Trader') AND (CO.[1Address1] = '' AND CO.[2Address1] <> '') , CO.[2Address2], CO.[1Address2]) As BusAddress2,")
        sfrom.Append("IIF((CS.TYPE = 'Sole Trader') AND (CO.[1Address1] = '' AND CO.[2Address1] <> '') , CO.[2Address3], CO.[1Address3]) As BusAddress3,")
        sfrom.Append("IIF((CS.TYPE = 'Sole Trader') AND (CO.[1Address1] = '' AND CO.[2Address1] <> '') , CO.[2Address4], CO.[1Address4]) As BusAddress4,")
        sfrom.Append("IIF((CS.TYPE = 'Sole Trader') AND (CO.[1Address1] = '' AND CO.[2Address1] <> '') , CO.[2Postcode], CO.[1Postcode]) As BusPostcode,")
        sfrom.Append("IIF((CS.TYPE = 'Sole Trader') AND (CO.[1Address1] = '' AND CO.[2Address1] <> '') , CO.[2Country], CO.[1Country]) As BusCountry, ")
        sfrom.Append("CS.PHONE AS ContPhone, CS.FAX AS ContFax, CS.EMAIL AS ContEmail, ")
        sfrom.Append("CO.[1Email] AS [Email1],CO.[1Salutation] AS [Salutation1], ")
        sfrom.Append("CO.[2Email] AS [Email2],CO.[2Salutation] AS [Salutation2], ")
        sfrom.Append("CO.[3Email] AS [Email3],CO.[3Salutation] AS [Salutation3], ")
        sfrom.Append("CS.DESCRIPTION AS notes, SU.NAME AS staffname")
        sfrom.Append(" FROM ")
        ' In Jet SQL a query joining three tables needs the first join wrapped in parentheses.
        sfrom.Append("(CLIENTSTORE CS INNER JOIN SYS_USER SU ON CS.ASSIGNEDTO = SU.CODE) ")
        sfrom.Append("INNER JOIN Contact CO ON CS.Refno = CO.Clientno")
        ' As in bo_GetAllClientStoreData, sfilter is raw SQL, and binFilterUsed tells the closing
        ' clause whether to start with AND or Where.
        If Not String.IsNullOrEmpty(sfilter) Then
            sfrom.Append(" WHERE ")
            binFilterUsed = True
            sfrom.Append(sfilter)
            If ShowActive Then
                sfrom.Append(" AND CS.[Status] = 'active' ")
            End If
            If iExclude <> 0 Then
                sfrom.AppendFormat(" AND CS.[RefNo] <> {0}", iExclude)
            End If
        Else
            If ShowActive Then
                binFilterUsed = True
                sfrom.Append(" WHERE (CS.[Status] = 'active')")
                If iExclude <> 0 Then
                    sfrom.AppendFormat(" AND CS.[RefNo] <> {0}", iExclude)
                End If
            ElseIf iExclude <> 0 Then
                binFilterUsed = True
                sfrom.AppendFormat(" WHERE CS.[RefNo] <> {0}", iExclude)
            End If
        End If

        If binFilterUsed Then
            sfrom.Append(" AND ")
        Else
            sfrom.Append(" Where ")
        End If

        sfrom.Append("VisibleToClientManager = False AND invisible = False ")
        sfrom.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)

        Return Dac.ExecuteDataTable(sfrom.ToString)

    End Function

    ''' <summary>
    ''' Lists rows from MAINCLIENT rather than the joined tables, skipping the five contact-role
    ''' types that bo_GetAllClientStoreContactDisplay returns. WHERE is written first because the
    ''' visibility clause always follows, so a non-empty sfilter is joined to it with AND.
    ''' </summary>
    Public Function bo_GetAllClientStoreDataDisplay(Optional sfilter As String = "", Optional ShowArchived As Boolean = False) As DataTable
        Dim sfrom As New StringBuilder
        sfrom.Append("SELECT * FROM MAINCLIENT")
        sfrom.Append(" WHERE")
        If Not String.IsNullOrEmpty(sfilter) Then
            sfrom.Append(sfilter)
            sfrom.Append(" AND ")
        End If
        sfrom.Append(" VisibleToClientManager = false and invisible = False")
        ' The ADMINISTRATOR user code skips the lock test and so also sees rows locked to other
        ' users; no AssignedTo test is applied in this method.
        If Not ClsUser.sUserCode = "ADMINISTRATOR" Then
            sfrom.AppendFormat(" and ([LockedTo] Is Null OR [LockedTo] = '{0}')", Replace(ClsUser.sUserCode, "'", "''"))
        End If

        If Not ShowArchived Then
            sfrom.Append(" AND [Status] <> 'archived'")
        End If
        ' The type list is matched as written, so a type spelled differently in the data is not
        ' excluded.
        sfrom.Append(" AND MAINCLIENT.[Type] Not IN ('solicitor', 'banker', 'custodian trustee', 'senior management', 'pricipal advisor')")

        Return Dac.ExecuteDataTable(sfrom.ToString)

    End Function

    ''' <summary>
    ''' Uses the same source and clause order as bo_GetAllClientStoreDataDisplay, but without the
    ''' type exclusion: filter, visibility, lock, then status. Licensed True adds the invisible
    ''' test. Licensed False checks VisibleToClientManager only, so invisible rows come back.
    ''' </summary>
    Public Function bo_GetAllClientStoreDataDisplay2(Optional sfilter As String = "", Optional ShowArchived As Boolean = False, Optional Licensed As Boolean = False) As DataTable


        Dim sfrom As New StringBuilder
        sfrom.Append("SELECT * FROM MAINCLIENT")
        sfrom.Append(" WHERE")


        Dim bfilterUsed As Boolean

        ' When present, the filter sits straight after WHERE; the visibility clause that always
        ' follows it is what makes the later " AND " prefixes valid.
        If Not String.IsNullOrEmpty(sfilter) Then

            sfrom.Append(sfilter)
            bfilterUsed = True

        End If

        If Licensed Then


            If bfilterUsed Then

                sfrom.Append(" AND ")
                sfrom.Append(" VisibleToClientManager = false and invisible = False")

            Else

                sfrom.Append(" VisibleToClientManager = false and invisible = False")

            End If

        Else

            If bfilterUsed Then

                sfrom.Append(" AND ")
                sfrom.Append(" VisibleToClientManager = false ")

            Else

                sfrom.Append(" VisibleToClientManager = false ")

            End If

        End If

        ' Both branches write the same text because, by this point, the visibility clause has
        ' always been written and the lock test must be joined with AND either way.
        If Not ClsUser.sUserCode = "ADMINISTRATOR" Then

            If bfilterUsed Then

                sfrom.Append(" AND ")
                sfrom.AppendFormat("([LockedTo] Is Null OR [LockedTo] = '{0}')", Replace(ClsUser.sUserCode, "'", "''"))

            Else

                sfrom.Append(" AND ")
                sfrom.AppendFormat("([LockedTo] Is Null OR [LockedTo] = '{0}')", Replace(ClsUser.sUserCode, "'", "''"))

            End If

        End If

        ' As with the lock test, both branches append the same AND clause.
        If Not ShowArchived Then

            If bfilterUsed Then

                sfrom.Append(" AND [Status] <> 'archived'")

            Else

                sfrom.Append(" AND [Status] <> 'archived'")

            End If

        End If

        Return Dac.ExecuteDataTable(sfrom.ToString)

    End Function

    ''' <summary>
    ''' Returns the MAINCLIENT rows whose Type is one of the five contact roles, with no visibility,
    ''' lock, assignment or status filter. The type test is the complement of the one in
    ''' bo_GetAllClientStoreDataDisplay.
    ''' </summary>
    Public Function bo_GetAllClientStoreContactDisplay() As DataTable

        Dim sfrom As New StringBuilder
        sfrom.Append("SELECT * FROM MAINCLIENT")
        sfrom.Append(" WHERE")

        sfrom.Append(" MAINCLIENT.[Type] IN ('solicitor', 'banker', 'custodian trustee', 'senior management', 'pricipal advisor')")

        Return Dac.ExecuteDataTable(sfrom.ToString)

    End Function

    ''' <summary>
    ''' Returns the members of distribution group iGrouprefNo: ClientStore rows inner-joined to
    ''' Groups on ClientNo. Each row carries a display name and clientid aliased as reference, ahead
    ''' of all the CS columns. No lock or assignment test is applied here.
    ''' </summary>
    Public Function bo_GetAllClientStoreDataForThisDistributionGroup(ByVal iGrouprefNo As Long, Optional sfilter As String = "", Optional ShowArchived As Boolean = False) As DataTable
        Dim sfrom As New StringBuilder
        Dim bfilterUsed As Boolean

        ' NewName example: Type 'Sole Trader' in any case (via UCASE$), Name 'Smith' and BName
        ' 'Bakery' give 'Smith (Bakery)'. An empty BName, a Null Type or any other type gives
        ' CS.Name. A Null BName also falls through to CS.Name, because its comparisons yield Null.
        Dim newName As String = " IIF(CS.BName ='', CS.[Name],  IIF(CS.TYPE IS NULL, CS.[NAME],  IIF(UCASE$(CS.TYPE)='SOLE TRADER' AND BNAME<>'',CS.[NAME] + ' (' + CS.[BNAME] +')',CS.[Name]))) as NewName,"

        sfrom.Append("SELECT ")
        sfrom.Append(newName)
        sfrom.Append(" CS.clientid AS reference, CS.* FROM ClientStore AS CS INNER JOIN [Groups] AS Grp ON CS.RefNo = Grp.ClientNo ")
        If Not String.IsNullOrEmpty(sfilter) Then
            sfrom.Append(" WHERE")
            bfilterUsed = True
            sfrom.Append(sfilter)
            If Not ShowArchived Then
                sfrom.Append(" AND CS.[Status] <> 'archived'")
            End If
        Else
            If Not ShowArchived Then
                bfilterUsed = True
                sfrom.Append(" WHERE CS.[Status] <> 'archived'")
            End If
        End If
        ' The group test is always added, so every query has a WHERE and is limited to one group.
        If bfilterUsed Then
            sfrom.Append(" AND ")
        Else
            sfrom.Append(" WHERE ")
        End If
        ' Both visibility tests apply whatever the options, so invisible clients never appear in a
        ' group list.
        sfrom.AppendFormat("CS.VisibleToClientManager = False AND CS.invisible = False AND grp.GrouprefNo = {0}", iGrouprefNo)

        Return Dac.ExecuteDataTable(sfrom.ToString)

    End Function

    ''' <summary>
    ''' Sets Type for one client with a parameterised UPDATE; the array order matches the
    ''' placeholder order in the SQL text, so keep them aligned. Any exception is rethrown after the
    ''' flag is reset, so callers see either True or an exception. pClientRefNo is ByRef but is only
    ''' read.
    ''' </summary>
    Public Function SetClientType(ByRef pClientRefNo As Long, pType As String) As Boolean

        Dim bSucceded As Boolean = False
        Dim ssql As String = "UPDATE [ClientStore] SET [Type] = @Type WHERE [Refno] = @RefNo"
        Dim arParams(1) As DbParameter
        Try
            arParams(0) = Dac.Parameter("@Type", pType)
            arParams(1) = Dac.Parameter("@RefNo", pClientRefNo)
            Dac.ExecNonQueryParam(ssql, arParams)
            bSucceded = True
        Catch ex As Exception
            bSucceded = False
            Throw
        End Try
        Return bSucceded

    End Function

    ''' <summary>
    ''' This overload also writes CosecType in the same UPDATE, with three parameters in placeholder
    ''' order: Type, CosecType, RefNo. It succeeds and fails the same way as the two-argument form.
    ''' </summary>
    Public Function SetClientType(ByRef pClientRefNo As Long, pPMType As String, pCosecType As String) As Boolean

        Dim bSucceded As Boolean = False
        Dim ssql As String = "UPDATE [ClientStore] SET [Type] = @Type,[CosecType] = @CosecType WHERE [Refno] = @RefNo"
        Dim arParams(2) As DbParameter
        Try
            arParams(0) = Dac.Parameter("@Type", pPMType)
            arParams(1) = Dac.Parameter("@CosecType", pCosecType)
            arParams(2) = Dac.Parameter("@RefNo", pClientRefNo)
            Dac.ExecNonQueryParam(ssql, arParams)
            bSucceded = True
        Catch ex As Exception
            bSucceded = False
            Throw
        End Try
        Return bSucceded

    End Function

    ''' <summary>
    ''' Returns the CosecType of one client. It returns an empty string when no row matches, or when
    ''' the column is Null (through NzString's default); errors from the query are rethrown.
    ''' </summary>
    Public Function GetClientCosecType(ByVal pClientRefNo As Long) As String

        Dim sCosecType As String = String.Empty
        Dim sSql As String = "SELECT CosecType FROM ClientStore WHERE RefNo = @RefNo"
        Dim arParams(0) As DbParameter
        Try
            arParams(0) = Dac.Parameter("@RefNo", pClientRefNo)

            Dim oRow As DataRow = Dac.ExecuteFirstDataRow(sSql, arParams)
            If oRow IsNot Nothing Then
                sCosecType = GlobalFunctions.NzString(oRow("CosecType"), "")
            End If

        Catch ex As Exception
            sCosecType = String.Empty
            Throw
        End Try

        Return sCosecType


    End Function

    ''' <summary>
    ''' Returns True while the stored upgrade number is below 36: a value of 35 gives True, and 36
    ''' or more gives False.
    ''' </summary>
    Public Function IsUpgradeRequired() As Boolean
        If getUpgradeNo() < 36 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads db_upgrade_no from SYSTEM_INFO. If the query throws for any reason it returns 0, which
    ''' IsUpgradeRequired then reports as an upgrade being needed.
    ''' </summary>
    Private Function getUpgradeNo() As Integer
        Try
            Return Dac.ExecScalar("SELECT [db_upgrade_no] FROM SYSTEM_INFO")
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Lists candidate officers for company iexclude: individuals and sole traders first, then
    ''' incorporated entities. A client is left out if it is already an officer of that company, is
    ''' archived, is the company itself, or fails the lock and assignment tests. sExcludeTypes is
    ''' raw SQL, added with AND to both halves.
    ''' </summary>
    Public Function GetAllPersionsExludingSelected(iexclude As Integer, Optional iExcludeOfficerType As Long = 0, Optional sExcludeTypes As String = "") As DataTable
        Dim oDT As DataTable
        Dim sSql As String = ""
        Dim ssqlp1 As New StringBuilder
        Dim CurrentUser As String = Replace(ClsUser.sUserCode, "'", "''")

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''' Code added to fix bug        ''''''''''''''''''''''''''''''''''
        ''' Bug 487 - Business entries showing in the officer section               ''' 
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ssqlp1.Append("SELECT CS.Refno, CS.TYPE AS Type, CS.VisibleToClientManager, CS.Surname AS Name, CS.Forename, CS.DateofBirth AS DOB, CS.Title, CS.RegisteredNo AS RegNo, CS.CLIENTID AS Reference, CO.[1Address1] AS Address1, CO.[1Address2] AS Address2, CO.[1Address3] AS Address3, CO.[1Address4] AS Address4, CO.[1Postcode] AS Postcode")
        ' The derived table holds the company's officer rows, narrowed to one officer type when
        ' iExcludeOfficerType is non-zero; for example, 12 and 3 give "where CompanyID = 12 AND
        ' OfficerTypeID = 3". The RIGHT JOIN keeps every client, and the CVOfficerID Is Null test
        ' below then leaves only clients with no such officer row.
        ssqlp1.Append(" FROM (Select * from CVofficers where CompanyID = " & iexclude & IIf(iExcludeOfficerType = 0, "", " AND OfficerTypeID = " & iExcludeOfficerType) & ") AS CVOFFICERS RIGHT JOIN (CLIENTSTORE AS CS INNER JOIN Contact AS CO ON CS.Refno = CO.Clientno) ON CVOFFICERS.OfficerRefno = CS.Refno")
        ssqlp1.Append(" WHERE (((CVOFFICERS.CVOfficerID) Is Null)) and CS.TYPE IN ('Individual','Sole Trader') and [STATUS] <> 'Archived'")
        ssqlp1.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)
        'Bug 1259 - Case ID-289137 - Director/Partner
        ssqlp1.AppendFormat(" AND CS.REFNO <> {0}", iexclude)
        If sExcludeTypes <> "" Then
            ssqlp1.Append(" AND " & sExcludeTypes)
        End If

        ' UNION lines up columns by position, so both halves must keep the same count and order;
        ' it also drops duplicate rows.
        ssqlp1.Append(" UNION ")

        ' Companies take CS.Name as Name and the slot 3 address, while the first half uses Surname
        ' and the slot 1 address.
        ssqlp1.Append("SELECT CS.Refno, CS.TYPE AS Type, CS.VisibleToClientManager, CS.Name AS Name, CS.Forename, CS.DateofBirth AS DOB, CS.Title, CS.RegisteredNo AS RegNo, CS.CLIENTID AS Reference, CO.[3Address1] AS  Address1, CO.[3Address2] AS  Address2, CO.[3Address3] AS  Address3, CO.[3Address4] AS  Address4, CO.[3Postcode] AS  Postcode")
        ssqlp1.Append(" FROM (Select * from CVofficers where CompanyID = " & iexclude & IIf(iExcludeOfficerType = 0, "", " AND OfficerTypeID = " & iExcludeOfficerType) & ") AS CVOFFICERS RIGHT JOIN (CLIENTSTORE AS CS INNER JOIN Contact AS CO ON CS.Refno = CO.Clientno) ON CVOFFICERS.OfficerRefno = CS.Refno")
        ssqlp1.Append(" WHERE (((CVOFFICERS.CVOfficerID) Is Null)) and CS.TYPE IN ('Company limited by shares', 'Company limited by guarantee', 'LLP', 'Charity Incorporated') and [STATUS] <> 'Archived'")
        ssqlp1.AppendFormat(" AND CS.REFNO <> {0}", iexclude)
        ssqlp1.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)
        If sExcludeTypes <> "" Then
            ssqlp1.Append(" AND " & sExcludeTypes)
        End If
        sSql = ssqlp1.ToString
        Try


            oDT = Dac.ExecDataReader(sSql, False)
            Return oDT
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Works like GetAllPersionsExludingSelected but without the Is Null test, so clients who
    ''' already hold an office in the company stay in the list. It also adds Trust to the second
    ''' half and returns RepID and OpenspaceUsername.
    ''' </summary>
    Public Function GetAllPersionsExludingSelectedAllowOfficerMany(iexclude As Integer, Optional sExcludeTypes As String = "") As DataTable
        Dim oDT As DataTable
        Dim sSql As String = ""
        Dim ssqlp1 As New StringBuilder
        Dim CurrentUser As String = Replace(ClsUser.sUserCode, "'", "''")

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''' Code added to fix bug        ''''''''''''''''''''''''''''''''''
        ''' Bug 487 - Business entries showing in the officer section               ''' 
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ssqlp1.Append("SELECT CS.Refno, CS.TYPE AS Type, CS.VisibleToClientManager, CS.Surname AS Name, CS.Forename, CS.DateofBirth AS DOB, CS.Title, CS.RegisteredNo AS RegNo, CS.CLIENTID AS Reference, CO.[1Address1] AS Address1, CO.[1Address2] AS Address2, CO.[1Address3] AS Address3, CO.[1Address4] AS Address4, CO.[1Postcode] AS Postcode, CS.RepID, CS.OpenspaceUsername")
        ' No CVOFFICERS column is selected, so a client matching several officer rows yields
        ' identical rows, which the UNION below collapses into one.
        ssqlp1.Append(" FROM (Select * from CVofficers where CompanyID = " & iexclude & ") AS CVOFFICERS RIGHT JOIN (CLIENTSTORE AS CS INNER JOIN Contact AS CO ON CS.Refno = CO.Clientno) ON CVOFFICERS.OfficerRefno = CS.Refno")
        ssqlp1.Append(" WHERE CS.TYPE IN ('Individual','Sole Trader') and [STATUS] <> 'Archived'")
        'Bug 1049 - Case ID-268805 - Officer search/Active Client Search is not working on Officer Screen
        ssqlp1.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)
        'Bug 1259 - Case ID-289137 - Director/Partner
        ssqlp1.Append(" AND cs.refno <> " & iexclude.ToString)
        If sExcludeTypes <> "" Then
            ssqlp1.Append(" AND " & sExcludeTypes)
        End If

        ssqlp1.Append(" UNION ")

        ssqlp1.Append("SELECT CS.Refno, CS.TYPE AS Type, CS.VisibleToClientManager, CS.Name AS Name, CS.Forename, CS.DateofBirth AS DOB, CS.Title, CS.RegisteredNo AS RegNo, CS.CLIENTID AS Reference, CO.[3Address1] AS  Address1, CO.[3Address2] AS  Address2, CO.[3Address3] AS  Address3, CO.[3Address4] AS  Address4, CO.[3Postcode] AS  Postcode, CS.RepID, CS.OpenspaceUsername")
        ssqlp1.Append(" FROM (Select * from CVofficers where CompanyID = " & iexclude & ") AS CVOFFICERS RIGHT JOIN (CLIENTSTORE AS CS INNER JOIN Contact AS CO ON CS.Refno = CO.Clientno) ON CVOFFICERS.OfficerRefno = CS.Refno")
        ssqlp1.Append(" WHERE CS.TYPE IN ('Company limited by shares', 'Company limited by guarantee', 'LLP', 'Trust', 'Charity Incorporated') and [STATUS] <> 'Archived'")
        'Bug 1049 - Case ID-268805 - Officer search/Active Client Search is not working on Officer Screen
        ssqlp1.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)
        'Bug 1259 - Case ID-289137 - Director/Partner
        ssqlp1.Append(" AND cs.refno <> " & iexclude.ToString)
        If sExcludeTypes <> "" Then
            ssqlp1.Append(" AND " & sExcludeTypes)
        End If
        sSql = ssqlp1.ToString
        Try


            oDT = Dac.ExecDataReader(sSql, False)
            Return oDT
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' itype picks the halves: 0 returns individuals and sole traders UNION companies, 1 returns
    ''' individuals and sole traders only, and 2 or more returns companies only. Each half excludes
    ''' archived rows and rows that fail the lock and assignment tests.
    ''' </summary>
    Public Function bo_GetAll_Persons(itype As Integer) As DataTable
        Dim oDT As DataTable
        Dim sSql As String = ""
        Dim ssqlp1 As New StringBuilder
        Dim CurrentUser As String = Replace(ClsUser.sUserCode, "'", "''")
        If itype < 2 Then
            ssqlp1.Append("SELECT ")
            ssqlp1.Append("CS.Refno,  CS.TYPE As Type, CS.VisibleToClientManager, CS.Surname As Name, CS.Forename, CS.DateofBirth As DOB, CS.Title, CS.RegisteredNo As RegNo, CS.CLIENTID As Reference,")
            ssqlp1.Append("CO.[1Address1] AS  Address1, CO.[1Address2] AS  Address2, CO.[1Address3] AS  Address3, CO.[1Address4] AS  Address4, CO.[1Postcode] AS  Postcode, CS.RepID, CS.OpenspaceUsername")
            ssqlp1.Append(" FROM ")
            ssqlp1.Append("(CLIENTSTORE CS INNER JOIN Contact CO ON CS.Refno = CO.Clientno)")
            ssqlp1.Append(" WHERE ")
            ssqlp1.Append("CS.TYPE IN ('Individual','Sole Trader') and [STATUS] <> 'Archived'")
            ssqlp1.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)
        End If

        ' The UNION keyword is written only when both halves are.
        If itype = 0 Then
            ssqlp1.Append(" UNION ")
        End If
        If itype <> 1 Then
            ssqlp1.Append("SELECT ")
            ssqlp1.Append("CS.Refno, CS.TYPE As Type, CS.VisibleToClientManager, CS.Name As Name, CS.Forename,  CS.DateofBirth As DOB, CS.Title, CS.RegisteredNo As RegNo, CS.CLIENTID As Reference, ")
            ssqlp1.Append("CO.[3Address1] AS  Address1, CO.[3Address2] AS  Address2, CO.[3Address3] AS  Address3, CO.[3Address4] AS  Address4, CO.[3Postcode] AS  Postcode, CS.RepID, CS.OpenspaceUsername")
            ssqlp1.Append(" FROM ")
            ssqlp1.Append("(CLIENTSTORE CS INNER JOIN Contact CO ON CS.Refno = CO.Clientno)")
            ssqlp1.Append(" WHERE ")
            ' This half lists three company types; it does not include the Charity Incorporated or
            ' Trust types that the officer-candidate queries include.
            ssqlp1.Append("CS.TYPE IN ('Company limited by shares', 'Company limited by guarantee', 'LLP') and [STATUS] <> 'Archived'")
            ssqlp1.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)
        End If

        sSql = ssqlp1.ToString
        Try


            oDT = Dac.ExecDataReader(sSql, False)
            Return oDT
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Uses the same two halves as bo_GetAll_Persons with itype 0, limited to clients whose Refno
    ''' appears as OfficerRefno anywhere in CVOfficers, for any company. No status test is applied,
    ''' so archived officers are included.
    ''' </summary>
    Public Function bo_GetAll_Persons_WhoAreOfficers() As DataTable
        Dim oDT As DataTable
        Dim sSql As String = ""
        Dim ssqlp1 As New StringBuilder
        Dim CurrentUser As String = Replace(ClsUser.sUserCode, "'", "''")
        ssqlp1.Append("SELECT ")
        ssqlp1.Append("CS.Refno,  CS.TYPE As Type, CS.VisibleToClientManager, CS.Surname As Name, CS.Forename, CS.DateofBirth As DOB, CS.Title, CS.RegisteredNo As RegNo, CS.CLIENTID As Reference,")
        ssqlp1.Append("CO.[1Address1] AS  Address1, CO.[1Address2] AS  Address2, CO.[1Address3] AS  Address3, CO.[1Address4] AS  Address4, CO.[1Postcode] AS  Postcode, CS.RepID, CS.OpenspaceUsername")
        ssqlp1.Append(" FROM ")
        ssqlp1.Append("(CLIENTSTORE CS INNER JOIN Contact CO ON CS.Refno = CO.Clientno)")
        ssqlp1.Append(" WHERE ")
        ssqlp1.Append("CS.TYPE IN ('Individual','Sole Trader') AND CS.Refno IN (SELECT CV.OfficerRefno FROM CVOfficers CV) ")
        ssqlp1.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)
        ssqlp1.Append(" UNION ")
        ssqlp1.Append("SELECT ")
        ssqlp1.Append("CS.Refno, CS.TYPE As Type, CS.VisibleToClientManager, CS.Name As Name, CS.Forename,  CS.DateofBirth As DOB, CS.Title, CS.RegisteredNo As RegNo, CS.CLIENTID As Reference, ")
        ssqlp1.Append("CO.[3Address1] AS  Address1, CO.[3Address2] AS  Address2, CO.[3Address3] AS  Address3, CO.[3Address4] AS  Address4, CO.[3Postcode] AS  Postcode, CS.RepID, CS.OpenspaceUsername")
        ssqlp1.Append(" FROM ")
        ssqlp1.Append("(CLIENTSTORE CS INNER JOIN Contact CO ON CS.Refno = CO.Clientno)")
        ssqlp1.Append(" WHERE ")
        ssqlp1.Append("CS.TYPE IN ('Company limited by shares', 'Company limited by guarantee', 'LLP')  AND CS.Refno IN (SELECT CV.OfficerRefno FROM CVOfficers CV) ")
        ssqlp1.AppendFormat(" AND (CS.[LockedTo] Is Null OR CS.[LockedTo] = '{0}') AND CS.[AssignedTo] {1}", CurrentUser, ClsUser.AllowedUsersInClauseCode)


        sSql = ssqlp1.ToString
        Try


            ' The result is loaded through LoadDataTableReadonly, whereas the other person queries
            ' go through ExecDataReader.
            oDT = Dac.LoadDataTableReadonly(sSql, False)
            Return oDT
        Catch ex As Exception
            Throw ex
        End Try
    End Function


End Class
