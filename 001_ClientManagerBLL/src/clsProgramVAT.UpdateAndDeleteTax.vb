' Keeps a client's tax or trust records in step with the client master data, and removes them on
' request. m_Assessment picks the database: 900/sa900 uses the trusts connection, and the 100/800
' variants use the tax connection. UpdateData rewrites the PERSONS row for a REPID. It then looks
' up the matching RefNos to run product-specific updates. When the pmdebugclientref setting is 1,
' it also pushes the client ID into each year's page-one table through GetTaxRecords and
' UpdateTaxPage1Tables. DeleteTax gathers tax GUIDs from linked services, finds their records up
' to a cut-off year, hands each record to clsProgramTAX for deletion and collects the messages in
' m_sInfo.
Imports ClientManager_DAL
Imports ClientManager_DAL.clsClientM
Imports System.Text
Imports ADODB
Imports DAC_DAL
Imports DAC_DAL.modMain

Partial Public Class clsProgramVAT
    Inherits absProgram
    Implements iImportable

    ''' <summary>
    ''' Builds one parameterised UPDATE on PERSONS and returns True only when the update and every
    ''' follow-up step finish without an exception. pGUID is the REPID to match. When pOldGUID is
    ''' given, rows are found by the old REPID and their REPID is rewritten to pGUID.
    ''' </summary>
    Protected Overrides Function UpdateData(Optional ByVal pClientStore_RefNo As Long = 0, Optional ByVal pGUID As String = "N/A", Optional ByVal pOldGUID As String = "") As Boolean
        Dim sTempSQLStmt As StringBuilder = New StringBuilder
        Dim sSQL As String = String.Empty
        Dim Param() As System.Data.Common.DbParameter
        Dim params2(0) As System.Data.Common.DbParameter
        Dim bRes As Boolean = False
        Dim bCanContinue As Boolean = True
        Dim dbtable As DataTable
        Dim connstring As String
        Dim dbtype As LanviriaDatabase

        ' With a store reference, the client master data is loaded first and its REPID replaces
        ' pGUID. A failed load, or a REPID of "N/A", skips the update and the method returns
        ' False.
        If pClientStore_RefNo > 0 Then
            If Not GetCMData(pClientStore_RefNo) Then
                bCanContinue = False
            ElseIf m_REPID = "N/A" Then
                bCanContinue = False
            Else
                pGUID = m_REPID
            End If
        End If

        ' ReDim Param(n) makes n+1 slots, and each size here must match the slots filled in the
        ' second Select below. The order is seven shared fields, then TAXREF for 100/800, then
        ' three client-ref slots for 100/800 or one for 900 when the setting is 1, then @NREP if
        ' there is an old GUID, then @RepID last. Example: sa900 with the setting at 0 and an old
        ' GUID gives Param(8): slots 0 to 6 for fields, 7 for @NREP and 8 for @RepID. An
        ' assessment that matches no case leaves Param as Nothing, so the first assignment below
        ' throws and the method returns False.
        Select Case m_Assessment.ToLower()
            Case "900", "sa900"
                connstring = TRUSTSConnectionString
                dbtype = LanviriaDatabase.TRUSTS
                If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim Param(8)
                    Else
                        ReDim Param(9)
                    End If
                Else
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim Param(7)
                    Else
                        ReDim Param(8)
                    End If
                End If

            Case "800", "sa800"
                connstring = TAXConnectionString
                dbtype = LanviriaDatabase.TAX
                If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ' Example: sa800 with the setting at 1 and no old GUID uses slots 0 to 6,
                        ' then 7 for TAXREF, 8 to 10 for the three client refs and 11 for @RepID,
                        ' twelve slots in all.
                        ReDim Param(11)
                    Else
                        ReDim Param(12)
                    End If
                Else
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim Param(8)
                    Else
                        ReDim Param(9)
                    End If
                End If

            Case "100", "sa100"
                connstring = TAXConnectionString
                dbtype = LanviriaDatabase.TAX
                If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim Param(11)
                    Else
                        ReDim Param(12)
                    End If
                Else
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim Param(8)
                    Else
                        ReDim Param(9)
                    End If
                End If
        End Select

        If bCanContinue Then
            Try
                sTempSQLStmt.Append("UPDATE PERSONS SET ")

                sTempSQLStmt.Append("[Title] = @Title, ")
                ' Empty or missing text is stored as an empty string, so these text columns never
                ' receive NULL from this method.
                If String.IsNullOrEmpty(m_Person(0).Title) Then ' Person table title
                    Param(0) = Parameter("@Title", String.Empty)
                Else
                    Param(0) = Parameter("@Title", m_Person(0).Title)
                End If

                sTempSQLStmt.Append("[Firstname] = @Forename, ")
                If String.IsNullOrEmpty(m_Person(0).Forename) Then
                    Param(1) = Parameter("@Forename", String.Empty)
                Else
                    Param(1) = Parameter("@Forename", m_Person(0).Forename)
                End If

                sTempSQLStmt.Append("[Lastname] = @Surname, ")
                If String.IsNullOrEmpty(m_Person(0).Surname) Then
                    Param(2) = Parameter("@Surname", String.Empty)
                Else
                    Param(2) = Parameter("@Surname", m_Person(0).Surname)
                End If

                sTempSQLStmt.Append("[Name] = @COMPNAME, ")
                If String.IsNullOrEmpty(m_Company.Name) Then
                    Param(3) = Parameter("@COMPNAME", String.Empty)
                Else
                    Param(3) = Parameter("@COMPNAME", m_Company.Name)
                End If

                sTempSQLStmt.Append("[DOB] = @DOB, ")
                ' A DOB at or below DateTime.MinValue, which is the value of an unset Date, is
                ' written as NULL.
                If m_Person(0).DOB <= System.DateTime.MinValue Then
                    Param(4) = Parameter("@DOB", System.DBNull.Value)
                Else
                    Param(4) = Parameter("@DOB", m_Person(0).DOB)
                End If

                sTempSQLStmt.Append("[FEMALE] = @FEMALE, ")
                Param(5) = Parameter("@FEMALE", m_Person(0).Female)

                ' UTR has no trailing comma because each optional fragment below starts with its
                ' own comma. Every fragment must keep that form or the SQL breaks.
                sTempSQLStmt.Append("[UTR] = @UTR ")
                If String.IsNullOrEmpty(m_Company.UTR) Then
                    Param(6) = Parameter("@UTR", String.Empty)
                Else
                    Param(6) = Parameter("@UTR", m_Company.UTR)
                End If

                Select Case m_Assessment.ToLower()
                    Case "100", "sa100", "800", "sa800"

                        sTempSQLStmt.Append(", [TAXREF] = @TAXREF ")
                        If String.IsNullOrEmpty(m_TaxRef) Then
                            Param(7) = Parameter("@TAXREF", String.Empty)
                        Else
                            Param(7) = Parameter("@TAXREF", m_TaxRef)
                        End If

                        ' Without an old GUID, RepID is only the WHERE key. With one, the SET list
                        ' gains [RepID] = @NREP and the WHERE clause uses the old value, so the
                        ' row is rekeyed to pGUID.
                        If String.IsNullOrEmpty(pOldGUID) Then
                            ' When the setting is 1, the same ClientID is written to CLIENTREF,
                            ' REF and REP_REF.
                            If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                                sTempSQLStmt.Append(",[CLIENTREF] = @CLIENT1 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    Param(8) = Parameter("@CLIENT1", String.Empty)
                                Else
                                    Param(8) = Parameter("@CLIENT1", ClientID)
                                End If
                                sTempSQLStmt.Append(",[REF] = @CLIENT2 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    Param(9) = Parameter("@CLIENT2", String.Empty)
                                Else
                                    Param(9) = Parameter("@CLIENT2", ClientID)
                                End If
                                sTempSQLStmt.Append(",[REP_REF] = @CLIENT3 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    Param(10) = Parameter("@CLIENT3", String.Empty)
                                Else
                                    Param(10) = Parameter("@CLIENT3", ClientID)
                                End If
                                Param(11) = Parameter("@RepID", pGUID)
                            Else
                                Param(8) = Parameter("@RepID", pGUID)
                            End If

                        Else
                            If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                                sTempSQLStmt.Append(",[CLIENTREF] = @CLIENT1 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    Param(8) = Parameter("@CLIENT1", String.Empty)
                                Else
                                    Param(8) = Parameter("@CLIENT1", ClientID)
                                End If
                                sTempSQLStmt.Append(",[REF] = @CLIENT2 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    Param(9) = Parameter("@CLIENT2", String.Empty)
                                Else
                                    Param(9) = Parameter("@CLIENT2", ClientID)
                                End If
                                sTempSQLStmt.Append(",[REP_REF] = @CLIENT3 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    Param(10) = Parameter("@CLIENT3", String.Empty)
                                Else
                                    Param(10) = Parameter("@CLIENT3", ClientID)
                                End If
                                sTempSQLStmt.Append(", [RepID] = @NREP ")
                                Param(11) = Parameter("@NREP", pGUID)
                                Param(12) = Parameter("@RepID", pOldGUID)

                            Else
                                sTempSQLStmt.Append(", [RepID] = @NREP ")
                                Param(8) = Parameter("@NREP", pGUID)
                                Param(9) = Parameter("@RepID", pOldGUID)
                            End If
                        End If
                    ' Trust records carry no TAXREF, so numbering restarts at slot 7. Only REP_REF
                    ' receives ClientID when the setting is 1.
                    Case "900", "sa900"
                        If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                            sTempSQLStmt.Append(",[REP_REF] = @CLIENT ")
                            If String.IsNullOrEmpty(ClientID) Then
                                Param(7) = Parameter("@CLIENT", String.Empty)
                            Else
                                Param(7) = Parameter("@CLIENT", ClientID)
                            End If

                            If String.IsNullOrEmpty(pOldGUID) Then
                                Param(8) = Parameter("@RepID", pGUID)
                            Else
                                sTempSQLStmt.Append(", [RepID] = @NREP ")
                                Param(8) = Parameter("@NREP", pGUID)
                                Param(9) = Parameter("@RepID", pOldGUID)
                            End If
                        Else
                            If String.IsNullOrEmpty(pOldGUID) Then
                                Param(7) = Parameter("@RepID", pGUID)
                            Else
                                sTempSQLStmt.Append(", [RepID] = @NREP ")
                                Param(7) = Parameter("@NREP", pGUID)
                                Param(8) = Parameter("@RepID", pOldGUID)
                            End If
                        End If
                End Select

                ' Relies on the trailing space that every fragment above ends with.
                sTempSQLStmt.Append("WHERE [REPID] = @RepID")
                ' The affected-row count is not checked, so a WHERE that matches no row still goes
                ' on to the follow-up and can return True.
                ExecuteNonQueryWithReturnIdentity(connstring, sTempSQLStmt.ToString(), Param)

                ' Update specific fields for different client master files
                Try
                    ' The lookup uses pGUID, the new REPID, so it finds the rows the UPDATE has
                    ' just rekeyed. Running it before the UPDATE would miss them.
                    params2(0) = Parameter("@RepID", pGUID)
                    dbtable = ExecuteTable2(connstring, "SELECT RefNo FROM PERSONS WHERE [REPID] = @RepID", dbtype, params2)

                    Try
                        If dbtable Is Nothing = False Then
                            For Each dr As DataRow In dbtable.Rows
                                ' NzLong turns a null RefNo into 0, so null and non-positive
                                ' RefNos are skipped.
                                If NzLong(dr("RefNo"), 0) > 0 Then
                                    Select Case m_Assessment.ToLower
                                        Case "100", "sa100"
                                            SA100SpecificUpdate(CLng(dr("RefNo")), connstring)
                                            ' UpdateClientIDForPastYears runs once per matching
                                            ' row, and each call rewrites every year for m_REPID.
                                            If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                                                UpdateClientIDForPastYears("sa100")
                                            End If
                                        Case "800", "sa800"
                                            SA800SpecificUpdate(CLng(dr("RefNo")), connstring)
                                            If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                                                UpdateClientIDForPastYears("sa800")
                                            End If
                                        Case "900", "sa900"
                                            SA900SpecificUpdate(CLng(dr("RefNo")), connstring)
                                            If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                                                UpdateClientIDForPastYears("sa900")
                                            End If
                                    End Select
                                End If
                            Next
                        End If
                        ' Reached only when every row's update has run. An exception in any step
                        ' lands in one of the nested Catch blocks and yields False.
                        bRes = True
                    Catch ex As Exception
                        bRes = False
                    End Try
                Catch ex As Exception
                    bRes = False
                End Try
            Catch ex As Exception
                bRes = False
            End Try
        Else
            bRes = False
        End If

        Return bRes

    End Function

    ''' <summary>
    ''' Copies the current client ID into each year's page-one table for all PERSONS rows of
    ''' m_REPID. It does nothing unless the pmdebugclientref setting is 1 and m_REPID is not "N/A".
    ''' Product names are compared in upper case, and any other product exits at once.
    ''' </summary>
    Private Sub UpdateClientIDForPastYears(ByVal sProd As String)
        If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
            Dim dic As New Generic.Dictionary(Of Integer, String)
            Dim dtTR1 As DataTable
            Dim psConn As String = ""
            If m_REPID <> "N/A" Then
                Select Case sProd.ToUpper
                    Case "SA100", "SA800"
                        psConn = TAXConnectionString
                    Case "SA900"
                        psConn = TRUSTSConnectionString
                    Case Else
                        Exit Sub
                End Select
                ' Rows are found by m_REPID, the value held on the object, not by a GUID passed
                ' in.
                dtTR1 = GetTaxRecords(m_REPID, psConn)
                If Not dtTR1 Is Nothing Then
                    If dtTR1.Rows.Count > 0 Then
                        ' Get all the refnos and the tax year for this client
                        For Each dr As DataRow In dtTR1.Rows
                            ' Maps each RefNo to its tax year. Dictionary.Add throws on a repeated
                            ' RefNo, and that exception ends the method before any table is
                            ' updated.
                            dic.Add(dr("refno"), dr("taxyear"))
                        Next
                        ' Update TR1 tables
                        UpdateTaxPage1Tables(sProd, psConn, dic)
                    End If
                End If

            End If
        End If

    End Sub

    ' Delete Record From PERSONS
    Private Function DeletePersonsRecord(ByVal pRefNo As Long) As Boolean
        ' pRefNo is a Long, so the formatted SQL holds only digits and an optional sign.
        Dim sSQL As String = String.Format("DELETE FROM PERSONS WHERE RefNo = {0}", pRefNo)
        Dim bRes As Boolean = True
        Try
            Dim connstring As String
            Select Case m_Assessment.ToLower()
                ' Only 900/sa900 uses the trusts database. Every other assessment, including an
                ' unknown one, uses the tax database.
                Case "900", "sa900"
                    connstring = TRUSTSConnectionString
                Case Else
                    connstring = TAXConnectionString
            End Select

            ExecuteNonQueryWithReturnIdentity(connstring, sSQL, Nothing)
        Catch ex As Exception
            bRes = False
            ' Because the exception is rethrown, a caller sees either True or an exception, never
            ' False.
            Throw
        End Try
        Return bRes
    End Function
    ''' <summary>
    ''' Returns every PERSONS row for the GUID whose taxyear is at or before the tax year that
    ''' Utility.GetTaxYear gives for dtFrom. sTax is matched case-sensitively against upper-case
    ''' product codes, and any other value returns Nothing without running a query.
    ''' </summary>
    Private Function GetTaxRecord(ByVal sGUID As String, ByVal sTax As String, ByVal dtFrom As Date) As DataTable
        Dim dbtable As DataTable
        Dim strSQL As String
        Dim sConn As String
        Dim params2(1) As System.Data.Common.DbParameter
        Dim iTaxYear As Integer
        Select Case sTax
            Case "SA100", "SA800"
                sConn = TAXConnectionString
            Case "SA900"
                sConn = TRUSTSConnectionString
            Case Else
                Return Nothing
        End Select

        iTaxYear = Utility.GetTaxYear(dtFrom)

        strSQL = "SELECT * FROM persons WHERE REPID = @PARAM1 AND taxyear <= @PARAM2"
        params2(0) = Parameter("@PARAM1", sGUID)
        params2(1) = Parameter("@PARAM2", iTaxYear)
        dbtable = ExecuteTable(sConn, strSQL, params2)

        Return dbtable
    End Function
    ''' <summary>
    ''' Runs the same query as GetTaxRecord but without the year limit, on a connection the caller
    ''' chooses.
    ''' </summary>
    Private Function GetTaxRecords(ByVal sGUID As String, ByVal sConn As String) As DataTable
        Dim dbtable As DataTable
        Dim strSQL As String
        Dim params2(0) As System.Data.Common.DbParameter
        strSQL = "SELECT * FROM persons WHERE REPID = @PARAM1"
        params2(0) = Parameter("@PARAM1", sGUID)
        dbtable = ExecuteTable(sConn, strSQL, params2)
        Return dbtable

    End Function

    ''' <summary>
    ''' Sets the client ID column in each year's page-one table for the RefNos in dic, with one
    ''' UPDATE per entry. The table name is the product prefix plus the tax year from dic, and
    ''' personno is the RefNo key.
    ''' </summary>
    Private Sub UpdateTaxPage1Tables(ByVal sProd As String, ByVal sConn As String, ByVal dic As Generic.Dictionary(Of Integer, String))
        Dim sUpdate As String
        Dim params2(0) As System.Data.Common.DbParameter
        Try
            ' The loop sits inside the Try, so the first failing year shows a message box, the error
            ' is passed on to the caller and the remaining years are not updated.
            For Each idx As Integer In dic.Keys
                Select Case sProd.ToUpper
                    Case "SA100"
                        ' Example: SA100 with an entry mapping 42 to year value Y gives "UPDATE
                        ' _TRN1_Y SET REP_REF = @CLIENT WHERE personno = 42".
                        sUpdate = "UPDATE _TRN1_" & CStr(dic(idx)) & " SET REP_REF = @CLIENT WHERE personno = " & idx.ToString
                    Case "SA800"
                        sUpdate = "UPDATE TR1_" & CStr(dic(idx)) & " SET REF = @CLIENT WHERE personno = " & idx.ToString
                    Case "SA900"
                        sUpdate = "UPDATE _TTRN1_" & CStr(dic(idx)) & " SET REP_REF = @CLIENT WHERE personno = " & idx.ToString
                End Select
                ' A null m_ClientID is written as an empty string.
                params2(0) = Parameter("@CLIENT", If(m_ClientID, String.Empty))
                ExecuteNonQuery(sConn, sUpdate, params2)
            Next idx
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Removes partner rows whose PART_REPID is the GUID, always on the tax database, and appends
    ''' the number of deleted rows to m_sInfo.
    ''' </summary>
    Private Sub DeleteAsPartner(ByVal sGUID As String)
        Dim strSQL As String
        Dim params2(0) As System.Data.Common.DbParameter
        ' The SELECT runs first so the DELETE happens only when rows exist. The message is added
        ' only when the DELETE reports a positive count.
        strSQL = "SELECT * FROM partners WHERE PART_REPID = @PARAM1"
        params2(0) = Parameter("@PARAM1", sGUID)
        Try
            Dim dbtable As DataTable = ExecuteTable(TAXConnectionString, strSQL, params2)
            If dbtable IsNot Nothing Then
                If dbtable.Rows.Count > 0 Then
                    strSQL = "delete from [partners] where [part_repid] = @PARAM1"
                    params2(0) = Parameter("@PARAM1", sGUID)
                    Dim iCount As Integer = clsClientM.ExecuteNonQuery(TAXConnectionString, strSQL, params2)
                    If iCount > 0 Then
                        m_sInfo += iCount.ToString & " records deleted from [Partners]" & vbNewLine
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any error from the lookup or the delete is passed to the caller.
            Throw ex
        End Try
    End Sub
 
    ''' <summary>
    ''' Probes whether a table can be queried in the tax database. Any error from building or
    ''' running the query jumps to L0 and returns False. The two ADDDIVIDENDS tables are probed on
    ''' ID and every other table on REFNO, so a table without that column also returns False.
    ''' </summary>
    Private Function Checktable(ByVal sTable As String) As Boolean
        Dim strSQL As String
        Dim sField As String

        On Error GoTo L0

        Dim rs As New ADODB.Recordset

        If UCase(sTable) = "ADDDIVIDENDS" Or UCase(sTable) = "ADDDIVIDENDS_NEW" Then
            sField = "ID"
        Else
            sField = "REFNO"
        End If

        strSQL = "Select top 1 " & sField & " from " & sTable
        ExecuteTable2(clsClientM.TAXConnectionString, strSQL, LanviriaDatabase.TAX)

        ' Returning here keeps execution from falling through to L0.
        Return True
L0:
        Return False
    End Function

    ''' <summary>
    ''' Deletes the tax records of every service linked to lref, up to the tax year of dtFrom.
    ''' Returns True once at least one record has been handed over for deletion. With no linked
    ''' services or no records, it returns False. m_sInfo collects the messages from each deletion.
    ''' </summary>
    Public Function DeleteTax(ByVal lref As Long, ByVal sType As String, ByVal dtFrom As DateTime, ByVal bDelClient As Boolean) As Boolean
        Dim allGUIDs As New Generic.List(Of String)
        Dim infoList As New Generic.List(Of stTaxRecord)
        Dim oLinkedServices As Generic.List(Of clsService)
        Dim dbtable As DataTable
        Dim info As stTaxRecord

        oLinkedServices = clsServiceManager.GetServiceInstancesByRefNo(lref, sType)
        ' Reset so that m_sInfo holds only this call's messages.
        m_sInfo = ""
        If Not oLinkedServices Is Nothing Then
            For Each se In oLinkedServices
                With se.GUIDs
                    ' allGUIDs stops the same tax GUID from being processed twice when several
                    ' services share it. A GUID is added only after one of its rows is handled, so
                    ' a GUID with no rows is looked up again for each service that shares it.
                    If Not allGUIDs.Contains(.TAX) Then

                        ' sType is passed on as the product code, so it must be upper case for
                        ' GetTaxRecord to return rows.
                        dbtable = GetTaxRecord(.TAX, sType, dtFrom)
                        If Not dbtable Is Nothing Then
                            If dbtable.Rows.Count > 0 Then
                                For i As Integer = 0 To dbtable.Rows.Count - 1
                                    Try
                                        ' The same info variable is refilled for each row before
                                        ' it is stored and passed on.
                                        info.irefno = CInt(dbtable.Rows(i)("refno"))
                                        info.sGUID = dbtable.Rows(i)("repid").ToString
                                        info.sYear = dbtable.Rows(i)("taxyear").ToString
                                        infoList.Add(info)

                                        ' The tax program deletes the records and reports what it did.
                                        Dim oTax As New clsProgramTAX
                                        ' A new clsProgramTAX is created for each row, and its
                                        ' InformationMessage is appended after each deletion.
                                        oTax.DeleteTaxRecords(info, dtFrom, bDelClient)
                                        m_sInfo &= oTax.InformationMessage
                                        DeleteTax = True
                                        allGUIDs.Add(.TAX)
                                    Catch ex As Exception
                                        ' Any failure ends the loop here, and later rows and
                                        ' services are not processed.
                                        Throw ex
                                    End Try
                                Next
                            End If
                        End If
                        ' Partner links are removed only for SA100, matched case-sensitively, and
                        ' only when the client itself is being deleted. This runs once per new
                        ' GUID, even when that GUID had no tax records.
                        If sType = "SA100" And bDelClient Then
                            DeleteAsPartner(.TAX)
                        End If

                    End If
                End With
            Next
        End If

    End Function

End Class
