' Writes edited person and company details back to the PERSONS table of the TAX or TRUSTS
' database, chosen by the assessment code in m_Assessment, and deletes a client's tax records.
' UpdateData builds a parameterised UPDATE keyed on the RepID GUID, then reads back the matching
' RefNo rows and passes each one to the return-specific update. When the pmdebugclientref setting
' is 1, it also writes ClientID into the reference columns and into the year-named page 1 tables
' through UpdateClientIDForPastYears and UpdateTaxPage1Tables. DeleteTax walks the services found
' for a client reference, loads each service's tax rows up to the tax year of a start date, and
' deletes them one at a time. The members share m_Assessment, m_REPID, m_ClientID and the m_sInfo
' message text with the rest of the partial class.
Imports System.Text
Imports DAC_DAL
Imports System.IO
Imports System.Data.SqlClient
Imports DocumentFormat.OpenXml.Bibliography
Imports System.Data.Common
Imports System.Security.Cryptography
Imports System.Security.Policy

Partial Public Class clsProgramTAX
    Inherits absProgram
    Implements iImportable


#Region "Update Record"
    ''' <summary>
    ''' Returns True only when the UPDATE and the follow-up per-row updates all finish without an
    ''' exception. Any exception is swallowed and turned into False. pGUID picks the row to update.
    ''' A non-empty pOldGUID switches to a rename: the row is matched on pOldGUID and its RepID is
    ''' set to pGUID.
    ''' </summary>
    Protected Overrides Function UpdateData(Optional pClientStore_RefNo As Long = 0, Optional pGUID As String = "N/A", Optional pOldGUID As String = "") As Boolean
        Dim objParams As DbParameter()
        Dim sSQL As New StringBuilder
        Dim sConnString As String = String.Empty
        Dim bResult As Boolean = False
        ' Holds the single @RepID parameter for the read-back SELECT, which runs after the UPDATE.
        Dim DbParams1(0) As DbParameter
        Dim sKTINI As LanviriaDatabase
        Dim bMain As Boolean = True

        ' With a store reference, the GUID comes from the record loaded by GetCMData, and the
        ' caller's pGUID is ignored. If the load fails or gives "N/A", bMain blocks the update and
        ' the method returns False.
        If pClientStore_RefNo > 0 Then
            If Not GetCMData(pClientStore_RefNo) Then
                bMain = False
            Else
                If m_REPID = "N/A" Then
                    bMain = False
                Else
                    pGUID = m_REPID
                End If
            End If
        End If
        Dim oRecords As DataTable
        ' The array is sized to the exact number of parameters the later branches fill, because
        ' ReDim x(n) gives n + 1 slots. Example: SA900 with the setting off and no old GUID needs
        ' 7 fixed fields plus @RepID, so ReDim objParams(7) gives slots 0 to 7. Any other
        ' assessment code leaves objParams unallocated, so the first assignment below throws and
        ' the method returns False.
        Select Case m_Assessment.ToLower
            Case "900", "sa900"
                sConnString = clsClientM.TRUSTSConnectionString
                sKTINI = LanviriaDatabase.TRUSTS
                ' GetSetting returns the stored text, or the default 0. Only the value 1 adds the
                ' CLIENTREF/REF/REP_REF columns, which adds three or one extra parameters.
                If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim objParams(8)
                    Else
                        ReDim objParams(9)
                    End If
                Else
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim objParams(7)
                    Else
                        ReDim objParams(8)
                    End If
                End If
            Case "800", "sa800"
                sConnString = clsClientM.TAXConnectionString
                sKTINI = LanviriaDatabase.TAX
                If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim objParams(11)
                    Else
                        ReDim objParams(12)
                    End If
                Else
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim objParams(8)
                    Else
                        ReDim objParams(9)
                    End If
                End If
            Case "100", "sa100" 'sa100
                sConnString = clsClientM.TAXConnectionString
                sKTINI = LanviriaDatabase.TAX
                If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim objParams(11)
                    Else
                        ReDim objParams(12)
                    End If
                Else
                    If String.IsNullOrEmpty(pOldGUID) Then
                        ReDim objParams(8)
                    Else
                        ReDim objParams(9)
                    End If
                End If
        End Select
        ' Each appended fragment ends with a space or comma, so the SET list and the later WHERE
        ' join into valid SQL whichever branches run.
        If bMain Then
            Try
                sSQL.Append("UPDATE PERSONS SET ")

                sSQL.Append("[Title] = @Title, ")

                ' Null or empty text is stored as an empty string rather than NULL, so these
                ' columns never receive NULL from this method.
                If String.IsNullOrEmpty(m_Person(0).Title) Then
                    objParams(0) = clsClientM.Parameter("@Title", String.Empty)
                Else
                    objParams(0) = clsClientM.Parameter("@Title", m_Person(0).Title)
                End If

                sSQL.Append("[Firstname] = @Forename, ")

                If String.IsNullOrEmpty(m_Person(0).Forename) Then
                    objParams(1) = clsClientM.Parameter("@Forename", String.Empty)
                Else
                    objParams(1) = clsClientM.Parameter("@Forename", m_Person(0).Forename)
                End If

                sSQL.Append("[Lastname] = @Surname, ")

                If String.IsNullOrEmpty(m_Person(0).Surname) Then
                    objParams(2) = clsClientM.Parameter("@Surname", String.Empty)
                Else
                    objParams(2) = clsClientM.Parameter("@Surname", m_Person(0).Surname)
                End If

                sSQL.Append("[Name] = @COMPNAME, ")

                If String.IsNullOrEmpty(m_Company.Name) Then
                    objParams(3) = clsClientM.Parameter("@COMPNAME", String.Empty)
                Else
                    objParams(3) = clsClientM.Parameter("@COMPNAME", m_Company.Name)
                End If

                sSQL.Append("[DOB] = @DOB, ")

                ' Any DOB at or below Date.MinValue is treated as unset and written as NULL.
                If m_Person(0).DOB <= Date.MinValue Then
                    objParams(4) = clsClientM.Parameter("@DOB", DBNull.Value)
                Else
                    objParams(4) = clsClientM.Parameter("@DOB", m_Person(0).DOB)
                End If

                sSQL.Append("[FEMALE] = @FEMALE, ")

                objParams(5) = clsClientM.Parameter("@FEMALE", m_Person(0).Female)

                ' UTR is the last fixed column and has no trailing comma. Every optional column
                ' that follows therefore starts its fragment with a comma.
                sSQL.Append("[UTR] = @UTR ")

                If String.IsNullOrEmpty(m_Company.UTR) Then
                    objParams(6) = clsClientM.Parameter("@UTR", String.Empty)
                Else
                    objParams(6) = clsClientM.Parameter("@UTR", m_Company.UTR)
                End If

                ' Slot 7 onward depends on the assessment. SA100 and SA800 always add TAXREF in
                ' slot 7, while SA900 starts its optional parameters at slot 7.
                Select Case m_Assessment.ToLower
                    Case "100", "sa100", "800", "sa800"
                        sSQL.Append(", [TAXREF] = @TAXREF ")

                        If String.IsNullOrEmpty(m_TaxRef) Then
                            objParams(7) = clsClientM.Parameter("@TAXREF", String.Empty)
                        Else
                            objParams(7) = clsClientM.Parameter("@TAXREF", m_TaxRef)
                        End If

                        ' All three reference columns receive the same ClientID. In this case the
                        ' last slot always holds @RepID, which is the WHERE key.
                        If String.IsNullOrEmpty(pOldGUID) Then
                            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                                sSQL.Append(",[CLIENTREF] = @CLIENT1 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    objParams(8) = clsClientM.Parameter("@CLIENT1", String.Empty)
                                Else
                                    objParams(8) = clsClientM.Parameter("@CLIENT1", ClientID)
                                End If
                                sSQL.Append(",[REF] = @CLIENT2 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    objParams(9) = clsClientM.Parameter("@CLIENT2", String.Empty)
                                Else
                                    objParams(9) = clsClientM.Parameter("@CLIENT2", ClientID)
                                End If
                                sSQL.Append(",[REP_REF] = @CLIENT3 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    objParams(10) = clsClientM.Parameter("@CLIENT3", String.Empty)
                                Else
                                    objParams(10) = clsClientM.Parameter("@CLIENT3", ClientID)
                                End If
                                ' With the setting on and no old GUID, slots 0 to 11 are used,
                                ' which matches ReDim objParams(11) above.
                                objParams(11) = clsClientM.Parameter("@RepID", pGUID)
                            Else
                                objParams(8) = clsClientM.Parameter("@RepID", pGUID)
                            End If
                        Else
                            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                                sSQL.Append(",[CLIENTREF] = @CLIENT1 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    objParams(8) = clsClientM.Parameter("@CLIENT1", String.Empty)
                                Else
                                    objParams(8) = clsClientM.Parameter("@CLIENT1", ClientID)
                                End If
                                sSQL.Append(",[REF] = @CLIENT2 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    objParams(9) = clsClientM.Parameter("@CLIENT2", String.Empty)
                                Else
                                    objParams(9) = clsClientM.Parameter("@CLIENT2", ClientID)
                                End If
                                sSQL.Append(",[REP_REF] = @CLIENT3 ")
                                If String.IsNullOrEmpty(ClientID) Then
                                    objParams(10) = clsClientM.Parameter("@CLIENT3", String.Empty)
                                Else
                                    objParams(10) = clsClientM.Parameter("@CLIENT3", ClientID)
                                End If
                                ' For a rename, @NREP carries the new GUID into the RepID column,
                                ' and @RepID carries the old GUID so the WHERE clause finds the
                                ' existing row.
                                sSQL.Append(", [RepID] = @NREP ")
                                objParams(11) = clsClientM.Parameter("@NREP", pGUID)
                                objParams(12) = clsClientM.Parameter("@RepID", pOldGUID)
                            Else
                                sSQL.Append(", [RepID] = @NREP ")
                                objParams(8) = clsClientM.Parameter("@NREP", pGUID)
                                objParams(9) = clsClientM.Parameter("@RepID", pOldGUID)
                            End If
                        End If

                    ' SA900 writes no TAXREF. With the setting on, it only sets REP_REF, so its
                    ' parameter slots sit one lower than in the SA100/SA800 branch.
                    Case "900", "sa900"
                        If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                            sSQL.Append(",[REP_REF] = @CLIENT ")
                            If String.IsNullOrEmpty(ClientID) Then
                                objParams(7) = clsClientM.Parameter("@CLIENT", String.Empty)
                            Else
                                objParams(7) = clsClientM.Parameter("@CLIENT", ClientID)
                            End If

                            ' Without an old GUID the RepID column is left unchanged, and @RepID
                            ' only serves the WHERE clause.
                            If String.IsNullOrEmpty(pOldGUID) Then
                                objParams(8) = clsClientM.Parameter("@RepID", pGUID)
                            Else
                                sSQL.Append(", [RepID] = @NREP ")
                                objParams(8) = clsClientM.Parameter("@NREP", pGUID)
                                objParams(9) = clsClientM.Parameter("@RepID", pOldGUID)
                            End If
                        Else
                            If String.IsNullOrEmpty(pOldGUID) Then
                                objParams(7) = clsClientM.Parameter("@RepID", pGUID)
                            Else
                                sSQL.Append(", [RepID] = @NREP ")
                                objParams(7) = clsClientM.Parameter("@NREP", pGUID)
                                objParams(8) = clsClientM.Parameter("@RepID", pOldGUID)
                            End If
                        End If

                End Select

                ' Parameters are bound by name, so it does not matter that @RepID is created last
                ' even though it appears only in this clause.
                sSQL.Append("WHERE [REPID] = @RepID")

                clsClientM.ExecuteNonQueryWithReturnIdentity(sConnString, sSQL.ToString, objParams)

                Try
                    'Retrieve RefNo to update Page1 tables as needed - mainly for SA100
                    DbParams1(0) = clsClientM.Parameter("@RepID", pGUID)
                    ' The read-back uses pGUID, which is the new GUID after a rename, so the rows
                    ' just renamed are found.
                    oRecords = clsClientM.ExecuteTable2(sConnString, "SELECT RefNo FROM PERSONS WHERE [REPID] = @RepID", sKTINI, DbParams1)
                    Try
                        If Not oRecords Is Nothing Then
                            For Each dRow As DataRow In oRecords.Rows
                                ' Rows whose RefNo is null or not positive are skipped.
                                ' UpdateClientIDForPastYears runs once for each qualifying row, so
                                ' several rows with the same RepID repeat the same page 1 updates.
                                If GlobalFunctions.NzLong(dRow("RefNo")) > 0 Then
                                    Select Case m_Assessment.ToLower
                                        Case "100", "sa100"
                                            SA100SpecificUpdate(dRow("RefNo"), sConnString)
                                            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                                                UpdateClientIDForPastYears("sa100")
                                            End If
                                        Case "800", "sa800"
                                            SA800SpecificUpdate(dRow("RefNo"), sConnString)
                                            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                                                UpdateClientIDForPastYears("sa800")
                                            End If
                                        Case "900", "sa900"
                                            SA900SpecificUpdate(dRow("RefNo"), sConnString)
                                            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                                                UpdateClientIDForPastYears("sa900")
                                            End If
                                    End Select
                                End If
                            Next
                        End If
                        ' True is set even when the read-back finds no rows.
                        bResult = True
                    Catch ex As Exception
                        bResult = False
                    End Try
                Catch ex As Exception
                    bResult = False
                End Try
            Catch ex As Exception
                bResult = False
            End Try
        Else
            bResult = False
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Copies the current client ID into the page 1 table of every tax year held for m_REPID. The
    ''' product name picks the database: SA100 and SA800 use TAX, SA900 uses TRUSTS. The method does
    ''' nothing unless the setting is 1 and m_REPID is not "N/A".
    ''' </summary>
    Private Sub UpdateClientIDForPastYears(sProd As String)
        If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
            Dim dic As New Dictionary(Of Integer, String)
            Dim oRecords As DataTable
            Dim sCon As String = ""
            If m_REPID <> "N/A" Then
                Select Case sProd.ToUpper
                    Case "SA100", "SA800", "SA900"
                        ' The outer Select already limits sProd to the three known products, so
                        ' the final Else branch is never reached from this Case.
                        If sProd.ToUpper = "SA100" OrElse sProd.ToUpper = "SA800" Then
                            sCon = clsClientM.TAXConnectionString
                        ElseIf sProd.ToUpper = "SA900" Then
                            sCon = clsClientM.TRUSTSConnectionString
                        Else
                            Exit Sub
                        End If
                        oRecords = GetTaxRecords(m_REPID, sCon)
                        If Not oRecords Is Nothing AndAlso oRecords.Rows.Count > 0 Then
                            For Each dr As DataRow In oRecords.Rows
                                ' The dictionary maps refno to taxyear. Two rows with the same
                                ' refno would make Add throw, and that exception reaches the
                                ' caller.
                                dic.Add(dr("refno"), dr("taxyear"))
                            Next
                            ' update page 1 tables
                            UpdateTaxPage1Tables(sProd, sCon, dic)
                        End If
                End Select
            End If
        End If
    End Sub
#End Region


#Region "Delete Tax"

    ''' <summary>
    ''' Deletes one PERSONS row by RefNo from TRUSTS for SA900, or from TAX for every other
    ''' assessment. Failures are rethrown to the caller rather than reported through the return
    ''' value.
    ''' </summary>
    Private Function DeletePersonsRecord(ByVal pRefNo As Long) As Boolean
        Dim sSQL As String
        Dim bResult As Boolean = True
        Dim sConnect As String
        sSQL = String.Format("DELETE FROM PERSONS WHERE RefNo = {0}", pRefNo)
        Try
            Select Case m_Assessment.ToLower
                Case "900", "sa900"
                    sConnect = clsClientM.TRUSTSConnectionString
                Case Else
                    sConnect = clsClientM.TAXConnectionString
            End Select
            clsClientM.ExecuteNonQueryWithReturnIdentity(sConnect, sSQL, Nothing)
        Catch ex As Exception
            bResult = False
            Throw
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Returns every PERSONS row for the GUID whose taxyear is at or before the tax year that
    ''' Utility.GetTaxYear gives for dtFrom. sTax must be exactly "SA100", "SA800" or "SA900" in
    ''' upper case, and any other value returns Nothing.
    ''' </summary>
    Private Function GetTaxRecord(ByVal sGUID As String, ByVal sTax As String, ByVal dtFrom As Date) As DataTable
        Dim sSQL As String
        Dim DbParam(1) As DbParameter
        Dim sConnString As String
        Dim iYear As Integer

        Select Case sTax
            Case "SA100", "SA800"
                sConnString = clsClientM.TAXConnectionString
            Case "SA900"
                sConnString = clsClientM.TRUSTSConnectionString
            Case Else
                Return Nothing
        End Select
        iYear = Utility.GetTaxYear(dtFrom)
        sSQL = "SELECT * FROM persons WHERE REPID = @PARAM1 AND taxyear <= @PARAM2"
        DbParam(0) = clsClientM.Parameter("@PARAM1", sGUID)
        DbParam(1) = clsClientM.Parameter("@PARAM2", iYear)
        Return clsClientM.ExecuteTable(sConnString, sSQL, DbParam)
    End Function
    ''' <summary>
    ''' Unlike GetTaxRecord, this returns every year for the GUID, and the caller supplies the
    ''' connection string.
    ''' </summary>
    Private Function GetTaxRecords(ByVal sGUID As String, ByVal sConn As String) As DataTable
        Dim sSQL As String
        Dim DbParam(0) As DbParameter

        sSQL = "SELECT * FROM persons WHERE REPID = @PARAM1"
        DbParam(0) = clsClientM.Parameter("@PARAM1", sGUID)
        Return clsClientM.ExecuteTable(sConn, sSQL, DbParam)
    End Function

    Private Sub UpdateTaxPage1Tables(sProd As String, sConn As String, dic As Dictionary(Of Integer, String))
        Dim ssql As String
        Dim DbParam(0) As DbParameter
        Try
            For Each key As Integer In dic.Keys
                'loop all keys to update respective page 1 file
                Select Case sProd.ToUpper
                    Case "SA100"
                        ' The SA100 and SA900 tables take the client ID in REP_REF, while the
                        ' SA800 tables take it in REF.
                        ssql = "UPDATE _TRN1_" & dic(key) & " SET REP_REF = @CLIENT WHERE personno = " & key.ToString
                    Case "SA800"
                        ssql = "UPDATE TR1_" & dic(key) & " SET REF = @CLIENT WHERE personno = " & key.ToString
                    Case "SA900"
                        ssql = "UPDATE _TTRN1_" & dic(key) & " SET REP_REF = @CLIENT WHERE personno = " & key.ToString
                End Select
                ' A Nothing m_ClientID is written as an empty string. The parameter is rebuilt on
                ' each pass because DbParam is reused across iterations.
                DbParam(0) = clsClientM.Parameter("@CLIENT", If(m_ClientID, String.Empty))
                clsClientM.ExecuteNonQuery(sConn, ssql, DbParam)
            Next
        Catch ex As Exception
            ' Errors are shown to the user and then rethrown, so the caller sees the failure. The
            ' first failing table also stops the updates for the remaining years.
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Removes the partners rows whose PART_REPID is the GUID, always in the TAX database. The
    ''' number of deleted rows is appended to m_sInfo, which DeleteTax clears at its start.
    ''' </summary>
    Private Sub DeleteAsPartner(ByVal sGUID As String)
        Dim sSQL As String
        Dim DbParam(0) As DbParameter
        Dim i As Integer
        Dim oRecords As DataTable

        sSQL = "SELECT * FROM partners WHERE PART_REPID = @PARAM1"
        DbParam(0) = clsClientM.Parameter("@PARAM1", sGUID)

        Try
            oRecords = clsClientM.ExecuteTable(clsClientM.TAXConnectionString, sSQL, DbParam)

            ' The DELETE only runs when the SELECT finds rows. Nothing is added to m_sInfo unless
            ' the DELETE reports at least one affected row.
            If Not oRecords Is Nothing AndAlso oRecords.Rows.Count > 0 Then
                sSQL = "delete from [partners] where [part_repid] = @PARAM1"
                DbParam(0) = clsClientM.Parameter("@PARAM1", sGUID)

                i = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSQL, DbParam)

                If i > 0 Then
                    m_sInfo &= i.ToString & " records deleted from [Partners]" & vbNewLine
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Returns True when a one-row query on the table succeeds in the TAX database. Any error, such
    ''' as a missing table or column, jumps to L0 and returns False.
    ''' </summary>
    Private Function Checktable(ByVal sTable As String) As Boolean
        Dim rs As ADODB.Recordset
        Dim sField As String
        Dim sSQL As String

        On Error GoTo L0
        rs = New ADODB.Recordset

        ' The two dividends tables are probed through their ID column, and every other table
        ' through REFNO.
        If UCase(sTable) = "ADDDIVIDENDS" Or UCase(sTable) = "ADDDIVIDENDS_NEW" Then
            sField = "ID"
        Else
            sField = "REFNO"
        End If

        sSQL = "Select top 1 " & sField & " from " & sTable
        clsClientM.ExecuteTable2(clsClientM.TAXConnectionString, sSQL, LanviriaDatabase.TAX)

        ' Returning here keeps the success path from falling through into the L0 handler.
        Return True
L0:
        Return False
    End Function


    ''' <summary>
    ''' Finds the services for lref and sType. Then, for each distinct TAX GUID, it deletes every
    ''' tax record up to the tax year of dtFrom. bDelClient is passed on to DeleteTaxRecords and,
    ''' for SA100, also removes the partner rows. sType must be upper case, because GetTaxRecord
    ''' matches it exactly.
    ''' </summary>
    Public Function DeleteTax(ByVal lref As Long, ByVal sType As String, ByVal dtFrom As Date, ByVal bDelClient As Boolean) As Boolean
        Dim sProccessedGUIDs As New List(Of String)
        Dim aTax As New List(Of stTaxRecord)
        Dim lstServices As List(Of clsService) = clsServiceManager.GetServiceInstancesByRefNo(lref, sType)
        Dim oTaxRecords As DataTable
        Dim oTaxRecord As stTaxRecord

        ' m_sInfo is cleared so that it only reports this call's deletions.
        m_sInfo = ""

        If Not lstServices Is Nothing Then
            For Each oSrv As clsService In lstServices
                ' A GUID is marked as processed only after at least one of its records is deleted.
                ' If a GUID has no records, a later service with the same GUID queries it again
                ' and repeats the partner check.
                Dim sGUIDs As clsOTHERGUIDs = oSrv.GUIDs
                'DELETE TAXFILES
                If Not sProccessedGUIDs.Contains(sGUIDs.TAX) Then
                    oTaxRecords = GetTaxRecord(sGUIDs.TAX, sType, dtFrom)

                    If oTaxRecords IsNot Nothing AndAlso oTaxRecords.Rows.Count > 0 Then
                        For i As Integer = 0 To oTaxRecords.Rows.Count - 1
                            Try
                                ' The fields are copied from the current row into oTaxRecord, a
                                ' single variable reused for every row, before it is added to aTax
                                ' and passed to DeleteTaxRecords.
                                oTaxRecord.irefno = oTaxRecords(i)("refno")
                                oTaxRecord.sGUID = oTaxRecords(i)("repid").ToString
                                oTaxRecord.sYear = oTaxRecords(i)("taxyear").ToString
                                aTax.Add(oTaxRecord)

                                'DELETE TAX RECORDS HERE

                                DeleteTaxRecords(oTaxRecord, dtFrom, bDelClient)
                                DeleteTax = True
                                ' The GUID is added once per deleted row, so the list can hold
                                ' duplicates. Contains still gives the same answer.
                                sProccessedGUIDs.Add(sGUIDs.TAX)
                            Catch ex As Exception
                                Throw ex
                            End Try
                        Next
                    End If
                    '-----------------------------------------------------------------------Check and delete as Partner
                    If sType = "SA100" And bDelClient Then
                        DeleteAsPartner(sGUIDs.TAX)
                    End If
                End If
            Next
        End If
        ' True when at least one record was deleted. Failures surface as exceptions from the
        ' steps above.
    End Function

#End Region

End Class
