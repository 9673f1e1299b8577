' Gathers shared helpers for user logins, client links, session lock files, timestamps, trial
' codes, Openspace launching, Word-to-PDF conversion and distribution groups, each reading or
' writing the database through DAC_DAL.Dac. Lock handling forms a chain: DataPath comes from the
' VB settings store, LockPath builds and creates a LOCKS folder beneath it, and every lock method
' names its files there by lock type. OpenLock and CloseLock must be paired on the same type and
' stream. The Openspace methods build a command line with QuoteArgument, run QuasaZa.exe beside a
' given program path, and read only whether its result is above zero. SaveAsPDFUsingWord keeps one
' Word instance between calls, and the distribution group methods share one Dac transaction that
' AddClientsToDistributionGroup opens and closes.
Imports Microsoft.Win32
Imports System.Text

Public Class clsSystemManager

#Region "Account linkage/associations"

    ''' <summary>
    ''' Reads every SYS_USER row into a map keyed on the trimmed code, with the trimmed password as
    ''' the value. A null code or password becomes an empty string. Two rows with null codes, or two
    ''' codes that are equal after trimming, make Dictionary.Add throw, and the exception reaches
    ''' the caller with no partial result. An empty table gives an empty dictionary.
    ''' </summary>
    Public Shared Function DictionaryOfUserCodesAndPasswords() As Dictionary(Of String, String)
        Dim sUserCode As String
        Dim sUserPwd As String
        Dim dtAllUsers As DataTable
        Dim dDictionaryOfUserCodesAndPasswords As New Dictionary(Of String, String)
        Dim SQLString As String

        SQLString = "SELECT code, password, password_notset FROM SYS_USER"

        Try
            dtAllUsers = DAC_DAL.Dac.ExecDataReader(SQLString, False)
            For Each dataRow As DataRow In dtAllUsers.Rows
                If IsDBNull(dataRow("password")) Then
                    sUserPwd = ""
                Else
                    sUserPwd = dataRow("password").ToString.Trim
                End If
                If IsDBNull(dataRow("code")) Then
                    sUserCode = ""
                Else
                    sUserCode = dataRow("code").ToString.Trim
                End If
                dDictionaryOfUserCodesAndPasswords.Add(sUserCode, sUserPwd)
            Next dataRow
        Catch ex As Exception
            Throw ex
        End Try

        DictionaryOfUserCodesAndPasswords = dDictionaryOfUserCodesAndPasswords
    End Function

    ''' <summary>
    ''' Runs the same query as DictionaryOfUserCodesAndPasswords, but each value is a stUserLogin
    ''' carrying the code, the password and the password_notset flag as bResetPwd. The same
    ''' duplicate rule applies: a repeated trimmed code throws from Add and the exception is
    ''' rethrown.
    ''' </summary>
    Public Shared Function DictionaryOfUserCodesAndUserDetails() As Dictionary(Of String, stUserLogin)
        Dim sUserCode As String
        Dim sUserPwd As String
        Dim dtAllUsers As DataTable
        Dim dDictionaryOfUserCodesAndPasswords As New Dictionary(Of String, String)
        Dim dDictionaryOfUserCodesAndSUserLogins As New Dictionary(Of String, stUserLogin)
        Dim SQLString As String
        Dim suLogin As stUserLogin

        SQLString = "SELECT code, password, password_notset FROM SYS_USER"

        Try
            dtAllUsers = DAC_DAL.Dac.ExecDataReader(SQLString, False)
            For Each dataRow As DataRow In dtAllUsers.Rows
                ' Every field is reset at the top of the loop, so no value from the previous row
                ' stays in suLogin.
                With suLogin
                    .sCode = ""
                    .sPwd = ""
                    .bResetPwd = False
                End With

                If IsDBNull(dataRow("password")) Then
                    sUserPwd = ""
                Else
                    sUserPwd = dataRow("password").ToString.Trim
                End If


                If IsDBNull(dataRow("code")) Then
                    sUserCode = ""
                Else
                    sUserCode = dataRow("code").ToString.Trim
                End If
                suLogin.sCode = sUserCode

                suLogin.sPwd = sUserPwd

                If IsDBNull(dataRow("password_notset")) Then
                    suLogin.bResetPwd = False
                Else
                    ' CBool parses the trimmed text. "True"/"False" and numeric text such as "0"
                    ' or "-1" convert, while any other text throws InvalidCastException, which
                    ' leaves the loop and is rethrown.
                    suLogin.bResetPwd = CBool(dataRow("password_notset").ToString.Trim)
                End If


                dDictionaryOfUserCodesAndPasswords.Add(sUserCode, sUserPwd)
                dDictionaryOfUserCodesAndSUserLogins.Add(sUserCode, suLogin)
            Next dataRow
        Catch ex As Exception
            Throw ex
        End Try

        DictionaryOfUserCodesAndUserDetails = dDictionaryOfUserCodesAndSUserLogins
    End Function

#End Region

#Region "Link Management"

    ''' <summary>
    ''' Returns the client's links as clsLink objects, built one row at a time. A row whose clsLink
    ''' constructor throws is logged and skipped, and the other rows are kept. If the query itself
    ''' fails, the error is logged and Nothing is returned. pErrored is only ever set to True here,
    ''' so the caller must pass it in as False to tell the cases apart.
    ''' </summary>
    Public Shared Function GetSoftLinksForClient(ByVal pClientRefno As Long, ByRef pErrored As Boolean) As List(Of clsLink)
        Dim LinkList As List(Of clsLink)
        Dim SQLString As New StringBuilder
        Dim dtList As DataTable
        Dim Link As clsLink

        LinkList = New List(Of clsLink)
        Try
            SQLString.Append("SELECT LM.RefNo, LM.ClientNo, LM.ClientID, CS.Name AS ClientName, LM.AssosiateClientID AS AssociateClientRefNo, CS1.CLIENTID AS AssociateClientID, CS1.Name AS AssociateClientName, CS1.[Type] AS AssociateType, CS1.[RepID] AS AssociateRepID, LM.DescriptionOfAss, LM.Note, LM.Link_Ref_ID ")
            SQLString.Append("FROM (Linkmanagement AS LM LEFT JOIN CLIENTSTORE AS CS ON LM.ClientNo = CS.Refno) LEFT JOIN CLIENTSTORE AS CS1 ON LM.AssosiateClientID = CS1.Refno ")
            ' AND binds tighter than OR, and the client test also sits outside the brackets. A row
            ' therefore qualifies when ClientNo matches and its CvofficerID has no CVOfficers row,
            ' is null, or is 0. A null CvofficerID matches no officer, so the NOT EXISTS branch
            ' already lets it through.
            SQLString.AppendFormat("WHERE LM.ClientNo = {0} AND (NOT EXISTS (SELECT * FROM CVOfficers CV  WHERE LM.CvofficerID = CV.CVofficerID) OR (LM.Clientno = {0} AND  LM.[CVOfficerID] Is Null OR LM.[CVOfficerID] = 0))", pClientRefno)

            dtList = DAC_DAL.Dac.ExecDataTable(SQLString.ToString)
            ' A Nothing table leaves LinkList empty, so callers see no links rather than Nothing
            ' and pErrored stays as passed.
            If dtList IsNot Nothing Then
                For Each dr As DataRow In dtList.Rows
                    Try
                        Link = New clsLink(dr)
                        LinkList.Add(Link)
                    Catch ex As Exception
                        pErrored = True
                        clsExceptionHandler.HandleException(ex, "clsSystemManager.GetSoftLinksForClient:inner")
                    Finally
                        Link = Nothing
                    End Try
                Next
            End If
        Catch ex As Exception
            pErrored = True
            LinkList = Nothing
            clsExceptionHandler.HandleException(ex, "clsSystemManager.GetSoftLinksForClient:outer")
        End Try

        GetSoftLinksForClient = LinkList
    End Function

    ''' <summary>
    ''' Counts every Linkmanagement row whose ClientNo matches, with no officer filtering. It
    ''' returns 0 when no row comes back, and NzLong turns a null LMC into 0. Errors are rethrown.
    ''' </summary>
    Public Shared Function GetAllLinkCountForClient(ByVal pClientRefNo As Long) As Long
        'Code is self explanatory
        Dim SQLString As String
        Dim LinkCount As Long = 0
        Dim dRow As DataRow

        SQLString = String.Format("SELECT Count(RefNo) AS [LMC] FROM [Linkmanagement] WHERE ClientNo = {0}", pClientRefNo)

        Try
            dRow = DAC_DAL.Dac.ExecuteFirstDataRow(SQLString, Nothing)

            If dRow IsNot Nothing Then
                LinkCount = GlobalFunctions.NzLong(dRow("LMC"), 0)
            End If
        Catch ex As Exception
            Throw
        Finally
            dRow = Nothing
        End Try

        GetAllLinkCountForClient = LinkCount
    End Function

    ''' <summary>
    ''' With bCheckResignedOfficers False, the result is the plain count from
    ''' GetAllLinkCountForClient. Otherwise each link is loaded and counted, except when its
    ''' description is an officer role and its CVOfficers row has a resignation date. Example: links
    ''' DIRECTOR (officer resigned), PARTNER (no resignation date) and SHAREHOLDER give 2, since
    ''' only the first is skipped. Any error is rethrown.
    ''' </summary>
    Public Shared Function GetActiveLinkCountForClient(ByVal lClientRefNo As Long, ByVal bCheckResignedOfficers As Boolean) As Long
        Dim sSQL As String
        Dim dt As DataTable
        Dim lCount As Short
        Dim bConsiderLink As Boolean

        If Not bCheckResignedOfficers Then
            Return GetAllLinkCountForClient(lClientRefNo)
        Else
            sSQL = String.Format("SELECT * FROM [Linkmanagement] WHERE ClientNo = {0}", lClientRefNo)

            Try
                dt = DAC_DAL.Dac.ExecuteDataTable(sSQL)

                lCount = 0

                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        For Each dr As DataRow In dt.Rows
                            ' bConsiderLink True means the row is left out of the count. It starts
                            ' False for each row.
                            bConsiderLink = False
                            Dim sDescription As String = IIf(IsDBNull(dr("descriptionofass")) = True, "", dr("descriptionofass"))
                            ' ToUpper makes the match case-insensitive, but otherwise it is exact.
                            ' "Director " with a trailing space is not treated as an officer role,
                            ' so it is always counted.
                            If sDescription.ToUpper = "PSC" Or sDescription.ToUpper = "DIRECTOR" Or sDescription.ToUpper = "COMPANY SECRETARY" Or sDescription.ToUpper = "PARTNER" Or sDescription.ToUpper = "COMPANY" Then
                                Dim lOfficerID As Long
                                Dim dtOfficers As DataTable

                                ' A null cvofficerid becomes 0. That row is then counted unless a
                                ' CVOfficers row with ID 0 carries a resignation date.
                                lOfficerID = IIf(IsDBNull(dr("cvofficerid")) = True, 0, dr("cvofficerid"))

                                ' One extra query runs for each officer-role link, and only the
                                ' first officer row returned is inspected.
                                dtOfficers = DAC_DAL.Dac.ExecuteDataTable("SELECT * FROM CVOfficers WHERE CVOfficerID = " + lOfficerID.ToString)

                                If Not dtOfficers Is Nothing Then
                                    If dtOfficers.Rows.Count > 0 Then
                                        If Not IsDBNull(dtOfficers.Rows(0)("dateresigned")) Then
                                            'the officer has resigned,so this is not an 'active' link and should not be counted
                                            bConsiderLink = True
                                        End If
                                    End If
                                End If

                            End If

                            If bConsiderLink = False Then
                                lCount = lCount + 1
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End If
        Return lCount
    End Function

    ''' <summary>
    ''' Builds one readable line per link of the client, e.g. "Client - Example Trust; Relationship
    ''' - Director.", showing nulls as empty text. The INNER JOIN drops links whose associate refno
    ''' has no clientstore row. A client with no links gives an empty list, and errors are rethrown.
    ''' </summary>
    Public Shared Function GetLinkDetailsForClient(lClientRefNo As Long) As List(Of String)
        Dim sSQL As String
        Dim dt As DataTable
        Dim sClientName As String
        Dim sDescOfAss As String
        Dim lstLinkedClients As New List(Of String)

        sSQL = "SELECT cs.name, lm.DescriptionOfAss FROM Linkmanagement lm INNER JOIN clientstore cs ON lm.assosiateclientid = cs.refno WHERE lm.clientno = " + lClientRefNo.ToString
        Try
            dt = DAC_DAL.Dac.ExecDataReader(sSQL, False)

            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    sClientName = IIf(IsDBNull(dr("name")) = True, "", dr("name"))
                    sDescOfAss = IIf(IsDBNull(dr("descriptionofass")) = True, "", dr("descriptionofass"))
                    lstLinkedClients.Add("Client - " + sClientName + "; Relationship - " + sDescOfAss + ".")
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return lstLinkedClients
    End Function

    ''' <summary>
    ''' Direction matters here. Only a row from pLink.ClientRefNo to pLink.AssociateClientRefNo with
    ''' the same description counts, so the reverse row on its own gives False. Any query error is
    ''' rethrown, so a returned False always means no row was found.
    ''' </summary>
    Public Shared Function LinkBetweenClientsExists(pLink As clsLink) As Boolean
        Dim SQLString As String
        Dim Rv As Boolean = False
        Dim dr As DataRow
        Dim Params(2) As Common.DbParameter
        'We now check to see whether or not a link exists between the two clients
        'If one is never found then this is an error cos why save the relationship if it exists anyway?
        'The entry in Groups is to show that a relationship should have been added between the two clients but one wasn't (for whatever reason
        '- deleted manually most likely - So one should now be added between them either direction. Obviously we need to rectify the relationships
        'table to reflect this.

        SQLString = "SELECT [RefNo] FROM [Linkmanagement] WHERE [ClientNo] = @CREF AND [AssosiateClientID] = @ACREF AND [DescriptionOfAss] = @DOA"
        Try
            Params(0) = DAC_DAL.Dac.Parameter("@CREF", pLink.ClientRefNo)
            Params(1) = DAC_DAL.Dac.Parameter("@ACREF", pLink.AssociateClientRefNo)
            Params(2) = DAC_DAL.Dac.Parameter("@DOA", pLink.Description)

            dr = DAC_DAL.Dac.ExecuteFirstDataRow(SQLString, Params)

            If dr IsNot Nothing Then
                Rv = True
            End If
        Catch ex As Exception
            Rv = False
            Throw
        Finally
            Params = Nothing
        End Try

        LinkBetweenClientsExists = Rv
    End Function

    ''' <summary>
    ''' A link with a nonzero LinkedRefno has a partner row, so both rows are deleted in one
    ''' transaction and the result is whatever CommitTrans returns. If BeginTrans gives False,
    ''' nothing is deleted and False comes back. An exception rolls back and also gives False. A
    ''' link with LinkedRefno 0 loses only its own row, with no transaction. Passing Nothing gives
    ''' False.
    ''' </summary>
    Public Shared Function DeleteLink(ByVal pLink As clsLink) As Boolean
        Dim Rv As Boolean = False

        If pLink IsNot Nothing Then
            If pLink.LinkedRefno <> 0 Then
                Try
                    If DAC_DAL.Dac.BeginTrans Then
                        'Delete BOTH links as this is a soft (peer2peer) link
                        DAC_DAL.Dac.ExecNonQueryParamWithTrans(String.Format("DELETE FROM [LinkManagement] WHERE [RefNo] = {0}", pLink.RefNo), Nothing)
                        DAC_DAL.Dac.ExecNonQueryParamWithTrans(String.Format("DELETE FROM [LinkManagement] WHERE [RefNo] = {0}", pLink.LinkedRefno), Nothing)
                        Rv = DAC_DAL.Dac.CommitTrans
                    End If
                Catch ex As Exception
                    DAC_DAL.Dac.RollbackTrans()
                End Try
            ElseIf pLink.LinkedRefno = 0 Then
                Try
                    DAC_DAL.Dac.ExecNonQuery(String.Format("DELETE FROM [LinkManagement] WHERE [RefNo] = {0}", pLink.RefNo))

                    Rv = True
                Catch ex As Exception
                    Rv = False
                End Try
            End If
        End If

        DeleteLink = Rv
    End Function

    ''' <summary>
    ''' Deletes a soft link in both directions within one transaction. The row from pCompanyRefno to
    ''' pAssociatedRefNo is matched on pSide2Description, and the reverse row on pSide1Description.
    ''' Example: company 10, associate 20, side1 "Director" and side2 "Company" delete the rows
    ''' 10→20 "Company" and 20→10 "Director". Comparing a Long with Nothing tests it against 0, so
    ''' either refno being 0 skips all work and returns False. Errors roll back and give False.
    ''' </summary>
    Public Shared Function DeleteLink(ByVal pCompanyRefno As Long, ByVal pAssociatedRefNo As Long, ByVal pSide1Description As String, ByVal pSide2Description As String) As Boolean
        Dim Rv As Boolean = False
        Dim Params1(2) As Common.DbParameter
        Dim Params2(2) As Common.DbParameter

        If pCompanyRefno <> Nothing AndAlso pAssociatedRefNo <> Nothing Then
            Try
                If DAC_DAL.Dac.BeginTrans Then
                    'Delete BOTH links as this is a soft (peer2peer) link
                    Dim SQLPart As String = "DELETE FROM [LinkManagement] WHERE [ClientNo] = @CN AND [AssosiateClientID] = @AC AND [DescriptionOfAss] = @DOA"
                    Params1(0) = DAC_DAL.Dac.Parameter("@CN", pCompanyRefno)
                    Params1(1) = DAC_DAL.Dac.Parameter("@AC", pAssociatedRefNo)
                    Params1(2) = DAC_DAL.Dac.Parameter("@DOA", pSide2Description)
                    DAC_DAL.Dac.ExecNonQueryParamWithTrans(SQLPart, Params1)

                    Params2(0) = DAC_DAL.Dac.Parameter("@CN", pAssociatedRefNo)
                    Params2(1) = DAC_DAL.Dac.Parameter("@AC", pCompanyRefno)
                    Params2(2) = DAC_DAL.Dac.Parameter("@DOA", pSide1Description)
                    DAC_DAL.Dac.ExecNonQueryParamWithTrans(SQLPart, Params2)

                    Rv = DAC_DAL.Dac.CommitTrans
                End If
            Catch ex As Exception
                DAC_DAL.Dac.RollbackTrans()
            End Try
        End If

        DeleteLink = Rv
    End Function

    ''' <summary>
    ''' Looks up the first row from pCompanyRefno to pAssociatedRefNo with OfficerSideDescription.
    ''' Only when that row has both a RefNo and a Link_Ref_ID is anything deleted. Then every
    ''' LinkManagement row with cvofficerid = iOfficerID goes, not only the matched pair. No
    ''' transaction is used; an error is logged and gives False.
    ''' </summary>
    Public Shared Function DeleteLink(ByVal pCompanyRefno As Long, ByVal pAssociatedRefNo As Long, ByVal OfficerSideDescription As String, ByVal iOfficerID As Integer) As Boolean
        Dim Rv As Boolean = False
        Dim dtLinks As DataTable
        Dim Params As Common.DbParameter() = New Common.DbParameter(2) {}
        Dim DeleteParams As Common.DbParameter() = New Common.DbParameter(0) {}

        ' Comparing a Long with Nothing tests it against zero, so a zero refno returns False
        ' without running any query.
        If pCompanyRefno <> Nothing AndAlso pAssociatedRefNo <> Nothing Then
            Try
                Dim SQLPart As String = "SELECT [RefNo],[Link_Ref_ID] FROM [LinkManagement] WHERE [ClientNo] = @CN AND [AssosiateClientID] = @AC AND [DescriptionOfAss] = @DOA"
                Params(0) = DAC_DAL.Dac.Parameter("@CN", pCompanyRefno)
                Params(1) = DAC_DAL.Dac.Parameter("@AC", pAssociatedRefNo)
                Params(2) = DAC_DAL.Dac.Parameter("@DOA", OfficerSideDescription)
                dtLinks = DAC_DAL.Dac.ExecuteDataTable(SQLPart, Params)

                ' Only the first matching row is read. NzLong turns a null RefNo or Link_Ref_ID
                ' into 0, which blocks the delete in the same way as a missing row.
                If dtLinks IsNot Nothing AndAlso dtLinks.Rows.Count > 0 Then
                    Dim drLink As DataRow = dtLinks.Rows(0)
                    Dim lRefNo As Long = GlobalFunctions.NzLong(drLink("RefNo"), 0)
                    Dim lLinkRefID As Long = GlobalFunctions.NzLong(drLink("Link_Ref_ID"), 0)
                    dtLinks.Dispose()
                    dtLinks = Nothing

                    If lRefNo <> 0 AndAlso lLinkRefID <> 0 Then
                        Dim SQLDelete As String = "DELETE FROM [LinkManagement] WHERE [cvofficerid] = @RF3"
                        DeleteParams(0) = DAC_DAL.Dac.Parameter("@RF3", iOfficerID)
                        ' True is returned as soon as the statement runs, whatever number of rows
                        ' it removed, including none.
                        DAC_DAL.Dac.ExecNonQueryParam(SQLDelete, DeleteParams)
                        Rv = True
                    End If
                End If
            Catch ex As Exception
                Rv = False
                clsExceptionHandler.HandleException(ex, "clsSystemManager.DeleteLink")
            End Try
        End If

        DeleteLink = Rv
    End Function
#End Region


#Region "Control Manager specific"
    'Depricated!
    Public Shared Function CountSoftRelationshipsWithNoCounterAssociation() As Long
        ' Counts Relationship rows of Type 0 whose CounterAssociation is null or an empty string.
        ' It returns 0 when no row comes back and rethrows errors.
        Dim lRv As Long = 0
        Dim sSQL As String = ""
        Dim dr As DataRow

        'Query to get the count of all the soft relationships
        sSQL = "SELECT COUNT(RefNo) AS NCA FROM [Relationship] WHERE ([CounterAssociation] Is Null OR [CounterAssociation]='') AND ([Type] = 0)"

        Try
            dr = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL, Nothing)

            If dr IsNot Nothing Then
                lRv = GlobalFunctions.NzLong(dr("NCA"), 0)
            End If
        Catch ex As Exception
            Throw
        Finally
            dr = Nothing
        End Try

        CountSoftRelationshipsWithNoCounterAssociation = lRv
    End Function

    ''' <summary>
    ''' Gives the same count as CountSoftRelationshipsWithNoCounterAssociation without the
    ''' CounterAssociation filter. On the same data its result is therefore never smaller than that
    ''' one.
    ''' </summary>
    Public Shared Function CountSoftRelationships() As Long
        Dim lRv As Long = 0
        Dim sSQL As String = ""
        Dim dr As DataRow

        'Query to get the count of all the soft relationships
        sSQL = "SELECT COUNT(RefNo) AS NCA FROM [Relationship] WHERE ([Type] = 0)"

        Try
            dr = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL, Nothing)

            If dr IsNot Nothing Then
                lRv = GlobalFunctions.NzLong(dr("NCA"), 0)
            End If
        Catch ex As Exception
            Throw
        Finally
            dr = Nothing
        End Try

        CountSoftRelationships = lRv
    End Function
#End Region

#Region "File and user system"
    ''' <summary>
    ''' The value is read again on every access, from the VB settings store under application "CM+",
    ''' section "Controls", key "DataPath", and trimmed. A trailing backslash is added when missing,
    ''' e.g. C:\Data becomes C:\Data\. The result is therefore never empty and always ends in a
    ''' backslash.
    ''' </summary>
    Public Shared ReadOnly Property DataPath() As String
        Get
            DataPath = GetSetting("CM+", "Controls", "DataPath", "").Trim
            If Not DataPath.EndsWith("\") Then DataPath = DataPath & "\"
        End Get
    End Property

    ''' <summary>
    ''' Looks for ClientDB09A.mdb directly inside DataPath. Only whether the file is present is
    ''' tested.
    ''' </summary>
    Public Shared ReadOnly Property MyDatabaseExists() As Boolean
        Get
            Return System.IO.File.Exists(System.IO.Path.Combine(DataPath, "ClientDB09A.mdb"))
        End Get
    End Property

    ''' <summary>
    ''' Reading this property has a side effect: the LOCKS subfolder of DataPath is created when
    ''' missing. The result ends in a backslash, so callers add a lock file name by plain
    ''' concatenation, e.g. C:\Data\LOCKS\ plus Upgrade.upg.
    ''' </summary>
    Public Shared ReadOnly Property LockPath() As String
        Get
            Dim RV As String = String.Empty


            If Not String.IsNullOrEmpty(DataPath) Then
                RV = System.IO.Path.Combine(DataPath, "LOCKS\")
                If Not IO.Directory.Exists(RV) Then System.IO.Directory.CreateDirectory(RV)
            End If

            LockPath = RV
        End Get
    End Property

    Public Shared ReadOnly Property UserAndComputer() As String
        Get
            Dim s As String = My.User.Name
            UserAndComputer = s.Substring(InStr(s, "\")) & "_" & My.Computer.Name
        End Get
    End Property
    'FALSE: one of the parameters was incorrect, TRUE: the stream was opened. pStream is passed by reference and must be disposed of by the caller.
    Public Shared Function OpenLock(ByRef pStream As IO.StreamReader, ByVal pLockType As eLockType) As Boolean
        ' The lock file name depends on the type. A .loc file is per user and computer, and a .usr
        ' file is per ClsUser.sUserName. Upgrade.upg and Update.osr are single names shared by
        ' every session. An existing file makes the call return False and leaves pStream
        ' untouched. Otherwise an empty file is created and a StreamReader is opened on it, which
        ' keeps the file open until CloseLock.
        Dim Rv As Boolean = False
        Dim Lockname As String = String.Empty
        Dim sLocksFolder As String

        Select Case pLockType
            Case eLockType.loc
                Lockname = UserAndComputer & ".loc"
            Case eLockType.usr
                Lockname = ClsUser.sUserName.Trim & ".usr"
            Case eLockType.upg
                Lockname = "Upgrade.upg"
            Case eLockType.osr
                Lockname = "Update.osr"
        End Select
        sLocksFolder = LockPath
        If Not String.IsNullOrEmpty(DataPath) AndAlso Not String.IsNullOrEmpty(sLocksFolder) Then
            If Not System.IO.File.Exists(sLocksFolder & Lockname) Then
                System.IO.File.Create(sLocksFolder & Lockname).Close()
                pStream = New System.IO.StreamReader(sLocksFolder & Lockname)
                Rv = True
            End If
        End If

        OpenLock = Rv
    End Function
    'FALSE: one of the parameters was incorrect. TRUE: the file was deleted and pStream was closed. pStream must be disposed of by the caller.
    Public Shared Function CloseLock(ByRef pStream As IO.StreamReader, ByVal pLockType As eLockType) As Boolean
        ' Must be called with the same lock type used for OpenLock, because the file name is
        ' rebuilt the same way. The stream is closed first so the file can be deleted. A close
        ' failure, such as pStream being Nothing, is ignored and the delete still runs. A missing
        ' lock file gives False and leaves pStream open.
        Dim Rv As Boolean = False
        Dim Lockname As String = String.Empty
        Dim sLockFolder As String

        Select Case pLockType
            Case eLockType.loc
                Lockname = UserAndComputer & ".loc"
            Case eLockType.usr
                Lockname = ClsUser.sUserName.Trim & ".usr"
            Case eLockType.upg
                Lockname = "Upgrade.upg"
            Case eLockType.osr
                Lockname = "Update.osr"
        End Select
        sLockFolder = LockPath
        If Not String.IsNullOrEmpty(DataPath) AndAlso Not String.IsNullOrEmpty(sLockFolder) Then
            If System.IO.File.Exists(sLockFolder & Lockname) Then
                Try
                    pStream.Close()
                Catch ex As Exception
                Finally
                    System.IO.File.Delete(sLockFolder & Lockname)
                    Rv = True
                End Try
            End If
        End If

        CloseLock = Rv
    End Function
    'TRUE: The only .loc file in the system is that of the current running process.
    Public Shared Function OnlyMeInTheSystem() As Boolean
        ' The test is exact. Exactly one *.loc file must exist, and its full path must equal
        ' LockPath plus this session's UserAndComputer name. Having no .loc file at all, or only
        ' another session's, gives False.
        Dim Rv As Boolean = False
        Dim Lockname As String = UserAndComputer & ".loc"
        Dim sLocksFolder As String

        If Not String.IsNullOrEmpty(DataPath) Then
            sLocksFolder = LockPath
            If Not String.IsNullOrEmpty(sLocksFolder) AndAlso IO.Directory.GetFiles(sLocksFolder, "*.loc").Count = 1 Then
                If IO.Directory.GetFiles(sLocksFolder, "*.loc")(0) = sLocksFolder & Lockname Then
                    'The only .loc file in the ControlsFolder\LOCKS\ folder is for this user and this computer
                    Rv = True
                End If
            End If
        End If

        OnlyMeInTheSystem = Rv
    End Function
    'TRUE: the .usr file for this user exists. FALSE: no file, no exist.
    Public Shared Function LockExistsForUser(pUserName As String) As Boolean
        ' Builds the .usr name from the trimmed pUserName the same way OpenLock builds it from
        ' ClsUser.sUserName. A usr lock taken by OpenLock is therefore found here when the two
        ' names match after trimming.
        Dim RV As Boolean = False
        Dim sLocksFolder As String
        Dim Lockname As String = String.Empty

        Lockname = pUserName.Trim & ".usr"

        sLocksFolder = LockPath
        If Not String.IsNullOrEmpty(DataPath) AndAlso Not String.IsNullOrEmpty(sLocksFolder) Then
            If System.IO.File.Exists(sLocksFolder & Lockname) Then
                RV = True
            End If
        End If

        LockExistsForUser = RV
    End Function
    'TRUE: A Controls\LOCKS\*.upg file exists for the "Upgrade.upg" code specified. FALSE: file not found.
    Public Shared Function LockExistsForUpgrade() As Boolean
        ' Checks only the fixed Upgrade.upg name that OpenLock uses for the upg type. Other .upg
        ' files are not seen.
        Dim Rv As Boolean = False
        Dim Lockname As String = String.Empty
        Dim sLocksFolder As String = LockPath
        Lockname = "Upgrade.upg"

        If Not String.IsNullOrEmpty(DataPath) AndAlso Not String.IsNullOrEmpty(sLocksFolder) Then
            If System.IO.File.Exists(sLocksFolder & Lockname) Then
                Rv = True
            End If
        End If

        LockExistsForUpgrade = Rv
    End Function

    ''' <summary>
    ''' The caller supplies the whole file name, extension included, e.g. "Upgrade.upg". It is
    ''' appended to LockPath exactly as given.
    ''' </summary>
    Public Shared Function LockExistsForUpgrade(ByVal sLockFile As String) As Boolean
        Dim Rv As Boolean = False
        Dim sLocksFolder As String = LockPath

        If Not String.IsNullOrEmpty(DataPath) AndAlso Not String.IsNullOrEmpty(sLocksFolder) Then
            If System.IO.File.Exists(sLocksFolder & sLockFile) Then
                Rv = True
            End If
        End If

        LockExistsForUpgrade = Rv
    End Function
    'TRUE: A lock file exists for the "Update.osr" code specified. FALSE: not found.
    Public Shared Function LockExistsForOpenspaceRead() As Boolean
        ' Checks only the fixed Update.osr name that OpenLock uses for the osr type.
        Dim Rv As Boolean = False
        Dim Lockname As String = String.Empty
        Dim sLocksFolder As String

        Lockname = "Update.osr"

        sLocksFolder = LockPath
        If Not String.IsNullOrEmpty(DataPath) AndAlso Not String.IsNullOrEmpty(sLocksFolder) Then
            If System.IO.File.Exists(sLocksFolder & Lockname) Then
                Rv = True
            End If
        End If

        LockExistsForOpenspaceRead = Rv
    End Function

    ''' <summary>
    ''' Counts every file in the LOCKS folder whatever its extension, so .loc, .usr, .upg and .osr
    ''' files all add to the total.
    ''' </summary>
    Public Shared ReadOnly Property CountLocks As Long
        Get
            CountLocks = 0
            Dim sLocksFolder As String

            If Not String.IsNullOrEmpty(DataPath) Then
                sLocksFolder = LockPath
                If Not String.IsNullOrEmpty(sLocksFolder) Then
                    CountLocks = IO.Directory.GetFiles(sLocksFolder).Count
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Deletes every lock file with the given type's extension and returns how many could not be
    ''' deleted, such as one still held open through OpenLock's StreamReader. When clearing .usr
    ''' locks leaves no .usr and no .upg files, clsTaskManager.RemoveMarkedForDelete runs. A
    ''' remaining .upg lock, or an undeletable .usr file, holds that step back.
    ''' </summary>
    Public Shared Function RemoveAllLocks(pLockType As eLockType) As Long
        Dim sLocksFolder As String
        Dim sPattern As String = String.Empty
        Dim lCantDelete As Long = 0

        Select Case pLockType
            Case eLockType.loc
                sPattern = "*.loc"
            Case eLockType.usr
                sPattern = "*.usr"
            Case eLockType.upg
                sPattern = "*.upg"
            Case eLockType.osr
                sPattern = "*.osr"
        End Select

        If Not String.IsNullOrEmpty(DataPath) Then
            sLocksFolder = LockPath
            If Not String.IsNullOrEmpty(sLocksFolder) Then
                For Each sFile As String In IO.Directory.GetFiles(sLocksFolder, sPattern)
                    Try
                        IO.File.Delete(sFile)
                    Catch ex As Exception
                        lCantDelete = lCantDelete + 1
                    End Try
                Next
            End If


            If pLockType = eLockType.usr Then
                If IO.Directory.GetFiles(sLocksFolder, sPattern).Count = 0 AndAlso IO.Directory.GetFiles(sLocksFolder, "*.upg").Count = 0 Then
                    clsTaskManager.RemoveMarkedForDelete()
                End If
            End If
        End If

        Return lCantDelete
    End Function

    ''' <summary>
    ''' SYS_TIMESTAMPS is used as a one-row table. When any row exists, an UPDATE without WHERE sets
    ''' the chosen column on every row. When none exists, a row is inserted with only that column
    ''' filled. The value is the current local time as text in yyyy-MM-dd HH:mm:ss form. Errors are
    ''' rethrown, so True is the only value returned.
    ''' </summary>
    Public Shared Function WriteTimestamp(TimeStamp As eTimeStampColumn) As Boolean
        Dim Rv As Boolean = False
        Dim SQLString As String
        Dim Params(0) As Common.DbParameter

        SQLString = "SELECT * FROM [SYS_TIMESTAMPS]"

        Try
            If DAC_DAL.Dac.ExecuteFirstDataRow(SQLString, Nothing) IsNot Nothing Then
                SQLString = "UPDATE [SYS_TIMESTAMPS] SET "
                Select Case TimeStamp
                    Case eTimeStampColumn.Users
                        SQLString &= "[USERS] = @TS"
                    Case eTimeStampColumn.Billing
                        SQLString &= "[BILLING] = @TS"
                    Case eTimeStampColumn.OpenspaceRead
                        SQLString &= "[OpenSpaceRead] = @TS"
                    Case Else 'Notta
                End Select
            Else
                SQLString = "INSERT INTO [SYS_TIMESTAMPS] ("

                Select Case TimeStamp
                    Case eTimeStampColumn.Users
                        SQLString &= "[USERS]"
                    Case eTimeStampColumn.Billing
                        SQLString &= "[BILLING]"
                    Case eTimeStampColumn.OpenspaceRead
                        SQLString &= "[OpenSpaceRead]"
                End Select

                SQLString &= ") VALUES (@TS)"
            End If

            'Same value 
            Params(0) = DAC_DAL.Dac.Parameter("@TS", Format(Now, "yyyy-MM-dd HH:mm:ss"))

            DAC_DAL.Dac.ExecNonQueryParam(SQLString, Params)
            Rv = True
        Catch ex As Exception
            Throw
        End Try

        WriteTimestamp = Rv
    End Function

    ''' <summary>
    ''' Reads the chosen column from the first SYS_TIMESTAMPS row. A missing row leaves Rv at
    ''' Nothing, which for a Date is Date.MinValue. NzDate also maps a null column to Date.MinValue,
    ''' so callers can test one value for both cases.
    ''' </summary>
    Public Shared Function ReadTimeStamp(TimeStamp As eTimeStampColumn) As Date
        Dim Rv As Date = Nothing
        Dim ColName As String = String.Empty
        Dim dr As DataRow
        Dim SQLString As String = String.Empty

        Try
            Select Case TimeStamp
                Case eTimeStampColumn.Users
                    ColName = "USERS"
                Case eTimeStampColumn.Billing
                    ColName = "BILLING"
                Case eTimeStampColumn.OpenspaceRead
                    ColName = "OpenspaceRead"
            End Select

            dr = DAC_DAL.Dac.ExecuteFirstDataRow("SELECT [" & ColName & "] FROM [SYS_TIMESTAMPS]", Nothing)

            If dr IsNot Nothing Then
                Rv = GlobalFunctions.NzDate(dr(ColName), Date.MinValue).Value
            End If
        Catch ex As Exception
            Throw
        End Try

        ReadTimeStamp = Rv
    End Function

#End Region


#Region "Trial Code Functions"
    ''' <summary>
    ''' Runs the trial setup once. While any SYSTEM_INFO row has tc false, trial codes are
    ''' generated, unless a regdetails row with serial 'TRIAL CODE' already exists. Then tc is set
    ''' true on every row, so later calls do nothing. Any error that reaches this method is
    ''' swallowed, and if it comes before the update, tc is left unchanged.
    ''' </summary>
    Public Shared Sub CheckAndAddTrial()
        Dim SQLString As String

        Try
            If DAC_DAL.Dac.ExecDataReader("SELECT Refno FROM SYSTEM_INFO WHERE tc = false", False).Rows.Count > 0 Then

                If DAC_DAL.Dac.ExecDataReader("SELECT TOP 1 refno FROM regdetails WHERE serial = 'TRIAL CODE' ", False).Rows.Count = 0 Then
                    GenerateTrialCodes()
                End If
                DAC_DAL.Dac.ExecNonQuery("UPDATE SYSTEM_INFO SET tc = true")
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Walks product numbers 0 to 21, skipping those listed in the first Case. It inserts one
    ''' regdetails row for each product that has no active row yet. A product that already has an
    ''' active row is left alone, so a second run adds nothing for it.
    ''' </summary>
    Public Shared Sub GenerateTrialCodes()
        Dim SQLString As New System.Text.StringBuilder
        Dim X As Integer
        Dim SQLQuery As String
        For X = 0 To 21
            Select Case X
                Case 2, 8, 9, 16, 17, 18, 19
                Case Else
                    SQLQuery = "SELECT refno FROM regdetails WHERE product = " & X.ToString & " AND active = true"
                    If DAC_DAL.Dac.ExecDataReader(SQLQuery, False).Rows.Count = 0 Then

                        ' The password is "TC" followed by today's date in the machine's short
                        ' date format, so its text depends on regional settings.
                        Dim sPwd As String = "TC" & DateAndTime.Now.Date.ToShortDateString
                        Dim sScrl As String = "Trial Code"
                        Dim iLvl As Integer
                        Dim dtExp As Date


                        ' iLvl goes into the [number] column. The [level] and [userlevel] columns
                        ' are always written as 2.
                        If X = 7 Then
                            iLvl = 10
                        Else
                            iLvl = 3
                        End If

                        ' The expiry is two weeks from now. Both dates are written as #MM/dd/yyyy#
                        ' literals, which the SQL reads month first whatever the machine's locale.
                        dtExp = DateAdd(DateInterval.WeekOfYear, 2, DateAndTime.Now)

                        SQLString.Append("INSERT INTO regdetails ([password], [serial], [level], [number], [product], [expdate], [active], [userlevel], [computer_name], [regdate]) ")
                        SQLString.Append("VALUES ('" & sPwd & "', '" & sScrl & "', 2, " & iLvl.ToString & ", " & X.ToString & ", #" & dtExp.ToString("MM/dd/yyyy") & "#, true, 2, '', #" & DateAndTime.Now.ToString("MM/dd/yyyy") & "#)")

                        SQLQuery = SQLString.ToString
                        ' The builder is cleared after each use so that the next product's INSERT
                        ' starts empty.
                        SQLString.Clear()

                        Try
                            DAC_DAL.Dac.ExecScalar(SQLQuery)
                        Catch ex As Exception
                            ' A failed insert is shown to the user in a message box, and the loop
                            ' carries on with the next product.
                            MsgBox(ex.ToString)
                        End Try
                    End If
            End Select
        Next

    End Sub
#End Region

#Region "OpenSpace Settings"

    'Wraps a value in double quotes so that it is read back as a single command-line argument
    Private Shared Function QuoteArgument(ByVal pValue As String) As String
        ' Follows the usual Windows argument-splitting rules. Backslashes are counted and only
        ' written once the next character is known. Before a quote they are doubled and one more
        ' is added to escape the quote. Before any other character they stay as they are. At the
        ' end they are doubled so the closing quote is not escaped. Examples: C:\dir\ becomes
        ' "C:\dir\\", a"b becomes "a\"b", and Nothing becomes "".
        Dim sb As New StringBuilder("""")
        Dim iSlashes As Integer = 0

        If pValue IsNot Nothing Then
            For Each c As Char In pValue
                If c = "\"c Then
                    iSlashes += 1
                ElseIf c = """"c Then
                    sb.Append("\"c, iSlashes * 2 + 1)
                    sb.Append(c)
                    iSlashes = 0
                Else
                    sb.Append("\"c, iSlashes)
                    sb.Append(c)
                    iSlashes = 0
                End If
            Next
        End If

        sb.Append("\"c, iSlashes * 2)
        sb.Append(""""c)
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Runs QuasaZa.exe in one of two modes. With no pBatchFile, it pushes one file for a client,
    ''' looking up the rep ID from pClientRefno when none is given. With a pBatchFile that exists,
    ''' it passes the batch file instead. When neither mode has what it needs, nothing runs and True
    ''' is still returned. Otherwise False comes only from a ShellandWaitCommand result above zero.
    ''' </summary>
    Public Shared Function PushToOpenSpace(pExePath As String, pClientRefno As Long, pClientRepID As String, pFileName As String, pBatchFile As String, pConvertToPDF As Boolean) As Boolean
        Dim Rv As Boolean = True
        Dim ArgString As String
        Dim ClientBll As New ClientStoreBLL
        Dim bProceed As Boolean = False

        If String.IsNullOrEmpty(pBatchFile) Then
            'process a 'normal' push
            If pClientRepID Is Nothing OrElse String.IsNullOrEmpty(pClientRepID) Then
                If pClientRefno <> Nothing Then
                    pClientRepID = ClientBll.Get_ClientRepID(pClientRefno)
                End If
            End If

            ' A nonzero refno and a nonempty rep ID are both required; a refno of 0 makes
            ' pClientRefno <> Nothing false and skips the push. -d receives only the file name,
            ' while -f receives the full path.
            If pClientRefno <> Nothing AndAlso Not String.IsNullOrEmpty(pClientRepID) Then
                'Command: QuasaZa -p 23 -r BET0001 -f "C:\blah blah\Blah blah.docx" -t False -sc DM
                ArgString = "-p 23 "
                ArgString = ArgString & "-r " & QuoteArgument(pClientRepID) & " "
                ArgString = ArgString & "-d " & QuoteArgument(IO.Path.GetFileName(pFileName)) & " "
                ArgString = ArgString & "-f " & QuoteArgument(pFileName) & " "
                ArgString = ArgString & "-t False"
                ArgString = ArgString & " -sc " & QuoteArgument(ClsUser.sUserCode)
                bProceed = True
            End If
        Else
            'Processing a batch push
            If IO.File.Exists(pBatchFile) Then
                ArgString = "-b True"
                ArgString = ArgString & " -f " & QuoteArgument(pBatchFile)
                ArgString = ArgString & " -sc " & QuoteArgument(ClsUser.sUserCode)
                bProceed = True
            End If
        End If

        If bProceed Then
            ' -c True is added in both the single-file and the batch mode.
            If pConvertToPDF Then
                ArgString = ArgString & " -c True"
            End If



            ' pExePath may be a folder or the path of an .exe. The file name is cut off so
            ' QuasaZa.exe is looked for beside it. Example: C:\Apps\Main.exe becomes
            ' C:\Apps (cut at the system's directory separator).
            If pExePath.ToLower.EndsWith(".exe") Then pExePath = pExePath.Substring(0, pExePath.LastIndexOf(IO.Path.DirectorySeparatorChar))

            If GlobalFunctions.ShellandWaitCommand(System.IO.Path.Combine(pExePath, "QuasaZa.exe"), ArgString) > 0 Then
                Rv = False
            End If
        End If

        Return Rv
    End Function

    ''' <summary>
    ''' Always launches QuasaZa.exe, even when no rep ID is found; QuoteArgument turns a Nothing rep
    ''' ID into an empty quoted argument. pSilent is passed as "True" or "False" through
    ''' Boolean.ToString. The result is False only when ShellandWaitCommand returns above zero.
    ''' </summary>
    Public Shared Function ShowClientOpenspaceLog(pExePath As String, pClientRefNo As Long, pClientRepID As String, Optional pSilent As Boolean = False) As Boolean
        Dim Rv As Boolean = True
        Dim ArgString As String
        Dim ClientBll As New ClientStoreBLL


        If pClientRepID Is Nothing OrElse String.IsNullOrEmpty(pClientRepID) Then
            If pClientRefNo <> Nothing Then
                pClientRepID = ClientBll.Get_ClientRepID(pClientRefNo)
            End If
        End If

        'Command: QuasaZa.exe -s "log" -rn 123 -r ppp999 -sc "JIM"
        ArgString = "-s ""log"""
        ArgString = ArgString & " -rn " & pClientRefNo.ToString
        ArgString = ArgString & " -r " & QuoteArgument(pClientRepID)
        ArgString = ArgString & " -sc " & QuoteArgument(ClsUser.sUserCode)
        ArgString = ArgString & " -q " & pSilent.ToString

        If pExePath.ToLower.EndsWith(".exe") Then pExePath = pExePath.Substring(0, pExePath.LastIndexOf(IO.Path.DirectorySeparatorChar))

        If GlobalFunctions.ShellandWaitCommand(System.IO.Path.Combine(pExePath, "QuasaZa.exe"), ArgString) > 0 Then
            Rv = False
        End If
        Return Rv
    End Function
    ''' <summary>
    ''' Opens the client list with only the button flags and the current user's code. Buttons is
    ''' passed as its decimal number.
    ''' </summary>
    Public Shared Function ShowOpenspaceClientList(pExepath As String, Buttons As Long) As Boolean
        Dim Rv As Boolean = True
        Dim ArgString As String
        Dim ClientBll As New ClientStoreBLL

        'Command: QuasaZa.exe -s "clientlist" -bf 1
        ArgString = "-s ""clientlist"""
        ArgString = ArgString & " -bf " & Buttons.ToString
        ArgString = ArgString & " -sc " & QuoteArgument(ClsUser.sUserCode)

        If pExepath.ToLower.EndsWith(".exe") Then pExepath = pExepath.Substring(0, pExepath.LastIndexOf(IO.Path.DirectorySeparatorChar))

        If GlobalFunctions.ShellandWaitCommand(System.IO.Path.Combine(pExepath, "QuasaZa.exe"), ArgString) > 0 Then
            Rv = False
        End If
        Return Rv
    End Function

    ''' <summary>
    ''' Works like the two-argument overload, plus client details when pClientRefNo is nonzero,
    ''' looking up the rep ID from the refno when it is missing. A zero refno sends no client
    ''' arguments, whatever the other parameters hold.
    ''' </summary>
    Public Shared Function ShowOpenspaceClientList(pExepath As String, Buttons As Long, pClientRefNo As Long, pClientRepID As String, pClientName As String, pClientID As String, pClientEmail As String) As Boolean
        Dim Rv As Boolean = True
        Dim ArgString As String
        Dim ClientBll As New ClientStoreBLL

        'Command: QuasaZa.exe -s "clientlist" -bf 1
        ArgString = "-s ""clientlist"""
        ArgString = ArgString & " -bf " & Buttons.ToString
        ArgString = ArgString & " -sc " & QuoteArgument(ClsUser.sUserCode)

        If pClientRefNo <> Nothing Then

            If pClientRepID Is Nothing OrElse String.IsNullOrEmpty(pClientRepID) Then
                If pClientRefNo <> Nothing Then
                    pClientRepID = ClientBll.Get_ClientRepID(pClientRefNo)
                End If
            End If

            ArgString = ArgString & " -r " & QuoteArgument(pClientRepID)
            ArgString = ArgString & " -rn " & pClientRefNo.ToString
            ArgString = ArgString & " -name " & QuoteArgument(pClientName)
            ArgString = ArgString & " -ci " & QuoteArgument(pClientID)
            ArgString = ArgString & " -email " & QuoteArgument(pClientEmail)
        End If

        If pExepath.ToLower.EndsWith(".exe") Then pExepath = pExepath.Substring(0, pExepath.LastIndexOf(IO.Path.DirectorySeparatorChar))

        If GlobalFunctions.ShellandWaitCommand(System.IO.Path.Combine(pExepath, "QuasaZa.exe"), ArgString) > 0 Then
            Rv = False
        End If
        Return Rv
    End Function

    ''' <summary>
    ''' Adds separate -fname and -sname arguments to the client details of the seven-argument
    ''' overload. With a zero refno, none of the client arguments are sent.
    ''' </summary>
    Public Shared Function ShowOpenspaceClientList(pExepath As String, Buttons As Long, pClientRefNo As Long, pClientRepID As String, pClientName As String,
                                                   pClientForename As String, pClientSurname As String, pClientID As String, pClientEmail As String) As Boolean
        Dim Rv As Boolean = True
        Dim ArgString As String
        Dim ClientBll As New ClientStoreBLL

        'Command: QuasaZa.exe -s "clientlist" -bf 1
        ArgString = "-s ""clientlist"""
        ArgString = ArgString & " -bf " & Buttons.ToString
        ArgString = ArgString & " -sc " & QuoteArgument(ClsUser.sUserCode)

        If pClientRefNo <> Nothing Then

            If pClientRepID Is Nothing OrElse String.IsNullOrEmpty(pClientRepID) Then
                If pClientRefNo <> Nothing Then
                    pClientRepID = ClientBll.Get_ClientRepID(pClientRefNo)
                End If
            End If

            ArgString = ArgString & " -r " & QuoteArgument(pClientRepID)
            ArgString = ArgString & " -rn " & pClientRefNo.ToString
            ArgString = ArgString & " -fname " & QuoteArgument(pClientForename)
            ArgString = ArgString & " -sname " & QuoteArgument(pClientSurname)
            ArgString = ArgString & " -name " & QuoteArgument(pClientName)
            ArgString = ArgString & " -ci " & QuoteArgument(pClientID)
            ArgString = ArgString & " -email " & QuoteArgument(pClientEmail)
        End If

        If pExepath.ToLower.EndsWith(".exe") Then pExepath = pExepath.Substring(0, pExepath.LastIndexOf(IO.Path.DirectorySeparatorChar))

        If GlobalFunctions.ShellandWaitCommand(System.IO.Path.Combine(pExepath, "QuasaZa.exe"), ArgString) > 0 Then
            Rv = False
        End If
        Return Rv
    End Function
    ''' <summary>
    ''' Removes openspaceclientdetail rows whose clientcompanyguid matches no clientstore row
    ''' holding a non-null, non-empty GUID. Details left over from clients cleared by
    ''' ResetOpenspaceClient or deleted are therefore removed. An error is shown in a message box
    ''' and not rethrown.
    ''' </summary>
    Public Shared Sub ClearOpenspaceClientList()
        Dim SQLString As New StringBuilder

        SQLString.Append("DELETE FROM  openspaceclientdetail ocd where NOT EXISTS ")
        SQLString.Append("(SELECT cs.clientcompanyguid from clientstore cs where cs.clientcompanyguid = ocd.clientcompanyguid ")
        SQLString.Append("AND cs.clientcompanyGUID is not null AND cs.clientcompanyguid <> '')")

        Try
            DAC_DAL.Dac.ExecNonQuery(SQLString.ToString)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Trims a trailing .exe file name the same way the launch methods do, so it answers whether
    ''' those methods would find QuasaZa.exe.
    ''' </summary>
    Public Shared Function QuasaZaModuleExists(pExepath As String) As Boolean
        Dim Rv As Boolean = True
        If pExepath.ToLower.EndsWith(".exe") Then pExepath = pExepath.Substring(0, pExepath.LastIndexOf(IO.Path.DirectorySeparatorChar))
        If Not System.IO.File.Exists(System.IO.Path.Combine(pExepath, "QuasaZa.exe")) Then
            Rv = False
        End If
        Return Rv
    End Function
#End Region

#Region "Office Use"
    ''' <summary>
    ''' Only tests that HKLM\Software\Microsoft\Office can be opened for reading. Which registry
    ''' view is seen depends on whether the process is 32-bit or 64-bit.
    ''' </summary>
    Public Shared Function WordIsInstalled() As Boolean
        Dim Rv As Boolean = False
        Using oKey As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Office", False)
            If oKey IsNot Nothing Then Rv = True
        End Using
        Return Rv
    End Function
    ''' <summary>
    ''' Converts through late-bound Word automation. oWordApp is Static, so one Word instance lives
    ''' across calls. With pCloseNow False it is kept for the next call, and pMultiple True hides
    ''' its window. This suits converting several files in a row and passing pCloseNow True on the
    ''' last. On success, the PDF is written beside the source file.
    ''' </summary>
    Public Shared Function SaveAsPDFUsingWord(ByVal pFilename As String, Optional ByVal DeleteOriginal As Boolean = False, Optional pMultiple As Boolean = False, Optional pCloseNow As Boolean = True) As String
        Dim RetVal As String = String.Empty
        Dim PDFFileName As String
        Static oWordApp As Object
        Dim oWordDoc As Object

        Try
            If oWordApp Is Nothing Then oWordApp = CreateObject("Word.Application")
            With oWordApp.documents
                oWordDoc = .open(pFilename)
            End With
            oWordApp.visible = Not pMultiple

            ' Only the extension is changed, whatever it is. Returns the PDF path, or "" after
            ' showing the error.
            PDFFileName = IO.Path.ChangeExtension(pFilename, ".pdf")

            oWordDoc.saveas(PDFFileName, 17)
            oWordDoc.close()

            oWordDoc = Nothing

            If pCloseNow Then
                oWordApp.quit()
                oWordApp = Nothing
            End If

            RetVal = PDFFileName
        Catch ex As Exception
            RetVal = String.Empty
            ' On failure the document is closed without saving, and Word is quit only when
            ' pCloseNow is set, so a kept instance survives an error for the next call.
            Try
                If oWordDoc IsNot Nothing Then oWordDoc.close(False)
            Catch
            End Try
            oWordDoc = Nothing
            If pCloseNow AndAlso oWordApp IsNot Nothing Then
                Try
                    oWordApp.quit(False)
                Catch
                End Try
                oWordApp = Nothing
            End If
            MsgBox(ex.Message)
        End Try

        Return RetVal
    End Function

    ''' <summary>
    ''' Writes a new GUID-named .osbf file in the TEMP folder, falling back to the DataPath setting
    ''' when TEMP is unset, with one CSV line per item. Returns the file's path, or an empty string
    ''' when there is no folder or when the list is Nothing or empty. In those cases no file is
    ''' created.
    ''' </summary>
    Public Shared Function CreateOpenspaceBatchFile(pList As List(Of clsOpenspaceBatchItem)) As String
        Dim TempFolder As String = Environ("TEMP")
        Dim FileName As String = System.Guid.NewGuid.ToString & ".osbf"
        Dim FilePath As String = String.Empty
        Dim SW As IO.StreamWriter

        If String.IsNullOrEmpty(TempFolder) Then
            'Greate a folder path, in desperation. The temp folder probably will exist anyway
            TempFolder = GetSetting("CM+", "Controls", "DataPath", "")
        End If

        If Not String.IsNullOrEmpty(TempFolder) AndAlso pList IsNot Nothing AndAlso pList.Count > 0 Then
            'We can proceed
            FilePath = System.IO.Path.Combine(TempFolder, FileName)
            'CreateNewFile and keep it open
            SW = New IO.StreamWriter(FilePath)

            ' Fields are written in the order Product, ClientRepID, Description, FilePath,
            ' StaffCode; for example, a description of Say "hi", ok is written as "Say ""hi"",
            ' ok".
            For Each item In pList
                'Write each line into the file, each field in double quotes (a quote inside doubled) so that a comma stays in its field
                SW.WriteLine(String.Join(",", {item.Product.ToString, item.ClientRepID, item.Description, item.FilePath, item.StaffCode}.Select(Function(f) """" & Replace(f, """", """""") & """")))
                item = Nothing
            Next

            SW.Close()
            SW = Nothing
        End If

        Return FilePath
    End Function
#End Region

#Region "New Openspace Settings"
    ''' <summary>
    ''' Fills the four ByRef outputs from two queries: the ClientStore row with this RefNo and the
    ''' first Contact row for the client. A missing row gives empty strings and False rather than
    ''' leaving the outputs unset. Errors are rethrown, so a returned value is always True.
    ''' </summary>
    Public Shared Function GetOpenspaceUserDetail(pClientRefNo As Long, ByRef pOpenspaceUserName As String, ByRef pConsentGiven As Boolean, ByRef pCommPref As String, ByRef pOpenspaceClientGUID As String) As Boolean
        Dim Rv As Boolean = False
        Dim clsUserSQL As String = "SELECT [OpenspaceUsername],[ClientCompanyGUID], [ClientConsentGiven] FROM [ClientStore] WHERE [RefNo] = @RefNo"
        Dim clsCommSQL As String = "SELECT [communication_preference] FROM [Contact] WHERE [clientno] = @ClientNo"
        Dim UParams(0) As Common.DbParameter
        Dim CParams(0) As Common.DbParameter
        Dim dr As DataRow
        Dim dc As DataRow

        Try
            UParams(0) = DAC_DAL.Dac.Parameter("@RefNo", pClientRefNo)
            CParams(0) = DAC_DAL.Dac.Parameter("@ClientNo", pClientRefNo)
            dr = DAC_DAL.Dac.ExecuteFirstDataRow(clsUserSQL, UParams)
            dc = DAC_DAL.Dac.ExecuteFirstDataRow(clsCommSQL, CParams)

            If dr IsNot Nothing Then
                pOpenspaceUserName = GlobalFunctions.NzString(dr("OpenspaceUsername"), "")
                pOpenspaceClientGUID = GlobalFunctions.NzString(dr("ClientCompanyGUID"), "")
                pConsentGiven = GlobalFunctions.NzBoolean(dr("ClientConsentGiven"), False)
            Else
                pOpenspaceUserName = String.Empty
                pOpenspaceClientGUID = String.Empty
                pConsentGiven = False
            End If

            If dc IsNot Nothing Then
                pCommPref = GlobalFunctions.NzString(dc("communication_preference"), "")
            Else
                pCommPref = String.Empty
            End If

            Rv = True
        Catch ex As Exception
            Rv = False
            Throw
        End Try

        GetOpenspaceUserDetail = Rv
    End Function

    ''' <summary>
    ''' Clears the client's Openspace fields in two separate statements with no transaction. If the
    ''' first statement fails, the Contact update is skipped, and the error is shown in a message
    ''' box rather than rethrown. With the GUID cleared, ClearOpenspaceClientList will later drop
    ''' that client's detail rows.
    ''' </summary>
    Public Shared Sub ResetOpenspaceClient(iClientRef As Integer)
        'CLIENTSTORE TABLE
        Dim SQLString As String = "UPDATE clientstore SET OpenspaceUserName = null, ClientConsentGiven = 0, ClientCompanyGUID = null, BRAROZOVisibleID = null, BRAROZOInternalID = null, BRAROZOClientType = null WHERE refno = " + iClientRef.ToString

        Try
            DAC_DAL.Dac.ExecNonQuery(SQLString)

            'CONTACT TABLE
            SQLString = "UPDATE Contact SET communication_preference = null WHERE clientno = " + iClientRef.ToString
            DAC_DAL.Dac.ExecNonQuery(SQLString)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the user name and password to QuasaZa.exe as quoted arguments together with -ct True.
    ''' The result is True unless ShellandWaitCommand returns above zero.
    ''' </summary>
    Public Shared Function TestOpenspaceCredentials(pExepath As String, pUsername As String, pPassword As String, Optional pSilent As Boolean = False) As Boolean
        Dim Rv As Boolean = True
        Dim ArgString As String = "-ct True"

        ArgString = ArgString & " -q " & pSilent.ToString
        ArgString = ArgString & " -pwd " & QuoteArgument(pPassword)
        ArgString = ArgString & " -usr " & QuoteArgument(pUsername)

        If pExepath.ToLower.EndsWith(".exe") Then pExepath = pExepath.Substring(0, pExepath.LastIndexOf(IO.Path.DirectorySeparatorChar))
        If GlobalFunctions.ShellandWaitCommand(System.IO.Path.Combine(pExepath, "QuasaZa.exe"), ArgString) > 0 Then
            Rv = False
        End If

        Return Rv
    End Function

    ''' <summary>
    ''' True when the OpenspaceLog table has at least one row. Errors are rethrown, so a returned
    ''' False means the count was zero or no row came back.
    ''' </summary>
    Public Shared Function HasOpenspaceLogs() As Boolean
        Dim SQLString As String
        Dim dr As DataRow
        Dim Rv As Boolean = False

        SQLString = "SELECT Count(*) AS C FROM [OpenspaceLog]"

        Try
            dr = DAC_DAL.Dac.ExecuteFirstDataRow(SQLString, Nothing)
            If dr IsNot Nothing Then
                Rv = IIf(GlobalFunctions.NzLong(dr("C"), 0) <> 0, True, False)
            End If
        Catch ex As Exception
            Rv = False
            Throw
        Finally
            dr = Nothing
        End Try

        HasOpenspaceLogs = Rv
    End Function
    ''' <summary>
    ''' A group below 1 gives None without any query. Otherwise the UseCredentials number from the
    ''' first Sys_ModulePermissions row is cast to the enum without a range check, after NzLong
    ''' turns a null into 0. A missing row or an error gives None, and the error is logged.
    ''' </summary>
    Public Shared Function DetermineGroupOrUserOpenspaceCredentials(pGroupRefNo As Long) As eOpenSpaceCredentials
        Dim Rv As eOpenSpaceCredentials = eOpenSpaceCredentials.None
        Dim SQLString As String
        Dim dr As DataRow
        Dim dp(0) As Common.DbParameter

        SQLString = "SELECT [UseCredentials] FROM [Sys_ModulePermissions] WHERE Group_Ref_no = @GR"

        Try
            If pGroupRefNo < 1 Then
                Rv = eOpenSpaceCredentials.None
            Else
                dp(0) = DAC_DAL.Dac.Parameter("@GR", pGroupRefNo)
                dr = DAC_DAL.Dac.ExecuteFirstDataRow(SQLString, dp)
                If dr IsNot Nothing Then Rv = CType(GlobalFunctions.NzLong(dr("UseCredentials"), 0), eOpenSpaceCredentials)
            End If
        Catch ex As Exception
            Rv = eOpenSpaceCredentials.None
            clsExceptionHandler.HandleException(ex, "clsSystemManager.DetermineGrouporUser")
        Finally
            dr = Nothing
        End Try

        DetermineGroupOrUserOpenspaceCredentials = Rv
    End Function
#End Region

#Region "Distribution Group Stuff"
    ''' <summary>
    ''' All inserts for one call share one transaction. Each client not yet in the group is saved,
    ''' and the first error stops the loop and rolls everything back. pError must come in False; a
    ''' True value stops the loop at the first client and rolls back. An empty list with pError
    ''' False commits and returns True.
    ''' </summary>
    Public Shared Function AddClientsToDistributionGroup(pGroup As clsDistributionGroup, pClients As List(Of Long), ByRef pError As Boolean) As Boolean
        Dim Rv As Boolean = True

        DAC_DAL.Dac.BeginTrans()

        Try
            ' ClientAlreadyInDistribution reports an error as True plus pError, so the first test
            ' fails and the ElseIf ends the loop. A client already in the group is skipped without
            ' any message.
            For Each lRef In pClients
                'If a client already added, then don't add it again
                If Not ClientAlreadyInDistribution(pGroup.RefNo, lRef, pError) AndAlso Not pError Then
                    'Save the client to the Distribution group table
                    'Also - only add a client once - dont PM them twice!
                    pError = Not SaveClientToDistribution(pGroup, lRef)

                    If pError Then
                        'STOP
                        Exit For
                    End If
                ElseIf pError Then
                    'Stop this nonsense - an error happened somewhere
                    Exit For
                End If
            Next

            If Not pError Then
                DAC_DAL.Dac.CommitTrans()
                Rv = True
            Else
                DAC_DAL.Dac.RollbackTrans()
                Rv = False
            End If
        Catch ex As Exception
            DAC_DAL.Dac.RollbackTrans()
            Rv = False
            pError = True
            clsExceptionHandler.HandleException(ex, "clsSystemManager.AddClientsToDistributionGroup")
        End Try
        Return Rv
    End Function

    ''' <summary>
    ''' Inserts one Groups row for the client and group through ExecNonQueryParamWithTrans, so it
    ''' must run inside the transaction begun by AddClientsToDistributionGroup. Errors are logged
    ''' and return False instead of throwing, which lets the caller roll back.
    ''' </summary>
    Private Shared Function SaveClientToDistribution(pGroup As clsDistributionGroup, pClientRefno As Long) As Boolean
        Dim Rv As Boolean = False
        Dim GUIDs As clsOTHERGUIDs
        Dim ClientBll As New ClientStoreBLL
        Dim SQLString As New System.Text.StringBuilder
        Dim SQLValuesString As New System.Text.StringBuilder
        Dim Params(9) As Common.DbParameter

        Try
            GUIDs = ClientBll.getClientGUIDValues(pClientRefno, False)
            SQLString.Append("INSERT INTO [Groups] (")
            SQLValuesString.Append(" VALUES(")

            'Add clientref
            SQLString.Append("[ClientNo], ")
            SQLValuesString.Append("@ClientNo, ")
            ' Params is filled in the same order as the placeholders. With a provider that binds
            ' by position, such as OLE DB, that order decides which value lands in which column,
            ' so keep the two in step when adding a column.
            Params(0) = DAC_DAL.Dac.Parameter("@ClientNo", pClientRefno)

            SQLString.Append("[GUIDTAX], ")
            SQLValuesString.Append("@TAX, ")
            SQLString.Append("[GUIDP11D], ")
            SQLValuesString.Append("@P11D, ")
            SQLString.Append("[GUIDCT], ")
            SQLValuesString.Append("@CT, ")
            SQLString.Append("[GUIDAP], ")
            SQLValuesString.Append("@AP, ")
            SQLString.Append("[GUIDPay], ")
            SQLValuesString.Append("@Pay, ")
            SQLString.Append("[GUIDTRUSTS], ")
            SQLValuesString.Append("@TRUSTS, ")
            SQLString.Append("[GUIDAccountsPlus], ")
            SQLValuesString.Append("@APLUS, ")

            ' Each product GUID that is empty is stored as "N/A", and all of them are stored as
            ' "N/A" when no GUID record comes back.
            If GUIDs IsNot Nothing Then
                If String.IsNullOrEmpty(GUIDs.TAX) Then
                    Params(1) = DAC_DAL.Dac.Parameter("@TAX", "N/A")
                Else
                    Params(1) = DAC_DAL.Dac.Parameter("@TAX", GUIDs.TAX)
                End If

                If String.IsNullOrEmpty(GUIDs.P11D) Then
                    Params(2) = DAC_DAL.Dac.Parameter("@P11D", "N/A")
                Else
                    Params(2) = DAC_DAL.Dac.Parameter("@P11D", GUIDs.P11D)
                End If

                If String.IsNullOrEmpty(GUIDs.CT) Then
                    Params(3) = DAC_DAL.Dac.Parameter("@CT", "N/A")
                Else
                    Params(3) = DAC_DAL.Dac.Parameter("@CT", GUIDs.CT)
                End If

                If String.IsNullOrEmpty(GUIDs.AP) Then
                    Params(4) = DAC_DAL.Dac.Parameter("@AP", "N/A")
                Else
                    Params(4) = DAC_DAL.Dac.Parameter("@AP", GUIDs.AP)
                End If

                If String.IsNullOrEmpty(GUIDs.Pay) Then
                    Params(5) = DAC_DAL.Dac.Parameter("@Pay", "N/A")
                Else
                    Params(5) = DAC_DAL.Dac.Parameter("@Pay", GUIDs.Pay)
                End If

                If String.IsNullOrEmpty(GUIDs.Trusts) Then
                    Params(6) = DAC_DAL.Dac.Parameter("@TRUSTS", "N/A")
                Else
                    Params(6) = DAC_DAL.Dac.Parameter("@TRUSTS", GUIDs.Trusts)
                End If

                If String.IsNullOrEmpty(GUIDs.AccountsPlus) Then
                    Params(7) = DAC_DAL.Dac.Parameter("@APLUS", "N/A")
                Else
                    Params(7) = DAC_DAL.Dac.Parameter("@APLUS", GUIDs.AccountsPlus)
                End If
            Else
                Params(1) = DAC_DAL.Dac.Parameter("@TAX", "N/A")
                Params(2) = DAC_DAL.Dac.Parameter("@P11D", "N/A")
                Params(3) = DAC_DAL.Dac.Parameter("@CT", "N/A")
                Params(4) = DAC_DAL.Dac.Parameter("@AP", "N/A")
                Params(5) = DAC_DAL.Dac.Parameter("@Pay", "N/A")
                Params(6) = DAC_DAL.Dac.Parameter("@TRUSTS", "N/A")
                Params(7) = DAC_DAL.Dac.Parameter("@APLUS", "N/A")
            End If
            'Add group name
            SQLString.Append("[GroupName], ")
            SQLValuesString.Append("@GroupName, ")
            Params(8) = DAC_DAL.Dac.Parameter("@GroupName", pGroup.Name)


            'Add group Refno
            SQLString.Append("[GroupRefNo]) ")
            SQLValuesString.Append("@GroupRefNo)")
            Params(9) = DAC_DAL.Dac.Parameter("@GroupRefno", pGroup.RefNo)

            SQLString.Append(SQLValuesString.ToString)
            DAC_DAL.Dac.ExecNonQueryParamWithTrans(SQLString.ToString, Params)
            Rv = True
        Catch ex As Exception
            Rv = False
            clsExceptionHandler.HandleException(ex, "clsSystemManager.SaveClientToDistribution")
        Finally
            ClientBll = Nothing
            SQLString = Nothing
            SQLValuesString = Nothing
            Params = Nothing
        End Try
        Return Rv
    End Function

    ''' <summary>
    ''' Rv starts True, so only a successful query that finds no row gives False. An error returns
    ''' True with pError set, and callers must check pError to tell it apart from a real match.
    ''' </summary>
    Public Shared Function ClientAlreadyInDistribution(pGroupRefNo As Long, pClientRefNo As Long, ByRef pError As Boolean) As Boolean
        Dim Rv As Boolean = True
        Dim dr As DataRow
        Dim dp(1) As Common.DbParameter
        Dim SQLString As String

        Try
            SQLString = "SELECT [RefNo] FROM [Groups] WHERE [ClientNo] = @CN AND [GroupRefNo] = @GR"
            dp(0) = DAC_DAL.Dac.Parameter("@CN", pClientRefNo)
            dp(1) = DAC_DAL.Dac.Parameter("@GR", pGroupRefNo)

            dr = DAC_DAL.Dac.ExecuteFirstDataRow(SQLString, dp)
            If dr Is Nothing Then
                Rv = False
            End If
        Catch ex As Exception
            pError = True
            clsExceptionHandler.HandleException(ex, "clsSystemManager.ClientAlreadyInDistribution")
        Finally
            dp = Nothing
        End Try

        Return Rv
    End Function
#End Region

End Class
