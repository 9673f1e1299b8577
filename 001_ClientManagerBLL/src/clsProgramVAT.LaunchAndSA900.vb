' Holds the VAT-specific part of this program class. It counts and checks VAT services per client
' in the Services table, where the service is the ServiceItems row named 'VAT' with Lanviria set,
' and compares the client count against licensed seats. It reads a client's status from a separate
' VAT database and starts an external filer executable. Imports are passed to
' ImportSAIntoPracticeManager. The validators and SQL builders all read the shared m_Company,
' m_Person, m_Address, m_ClientID, m_TaxDistrict and m_EmpRef fields, so those must be filled
' before any of them is called. The validators report through m_ErrorString, and the update
' builders size their parameter arrays from the pmdebugclientref setting.
Partial Public Class clsProgramVAT
    Inherits ClientManager_BLL.absProgram
    Implements iImportable

    ' EMP Specific Vars

    Public Overloads Function CheckJobCount(ByRef m_ClientRefNo As Long, ByRef iYear As Integer, ByRef m_date As Date) As Long
        ' Counts the distinct Services rows for one client whose ServiceRefno is the VAT service
        ' flagged Lanviria, limited to rows with YEAR up to iYear and a start date on or before
        ' m_date. The date is written as a #yyyy-MM-dd HH:mm:ss# literal inside the SQL text, and
        ' the year and client number are concatenated in directly, so no parameters are passed.
        Dim pParams() As System.Data.Common.DbParameter = Nothing
        Dim dtClientData As DataTable
        Dim SQLExec As New System.Text.StringBuilder 'to execute the SQL

        SQLExec.Clear()
        '=================================================================================================
        ' Lanviria is for all the months for a particular employee in a year
        '=================================================================================================
        SQLExec.Append("Select Distinct [Refno] from [Services] where " & _
        "YEAR <= '" & iYear & "' and sStartDate <= #" & _
        Format(m_date, "yyyy-MM-dd HH:mm:ss") & "# and ClientNo=" & m_ClientRefNo & " and " & _
        " [ServiceRefno]=(")
        ' The "=" comparison against this subquery needs it to return at most one ServiceItems
        ' row.
        SQLExec.Append(" Select [Refno] from [ServiceItems] where [ServiceName]='VAT' and Lanviria=true )")
        ' Each row of the result is one distinct Refno, so the row count is the job count.
        dtClientData = DAC_DAL.Dac.ExecuteDataTable(SQLExec.ToString(), pParams)

        ' With no rows the result is 0, the same value Rows.Count would give. Otherwise the count
        ' is returned as is, for example 3 when three distinct refs match.
        If dtClientData.Rows.Count = 0 Then
            CheckJobCount = 0
            Exit Function
        End If

        CheckJobCount = dtClientData.Rows.Count
    End Function

    Public Overloads Function CheckPresentStatus(ByRef m_ClientRefNo As Long) As Boolean
        Dim pParams() As System.Data.Common.DbParameter = Nothing
        Dim dtClientData As DataTable
        Dim SQLExec As New System.Text.StringBuilder 'to execute the SQL


        ' Uses the same VAT-service filter as CheckJobCount but without the year or date limits,
        ' so any matching service at any time makes the result True.
        SQLExec.Append("Select Distinct [Refno] from [Services] where  ClientNo=" & m_ClientRefNo & " and " & _
                       " [ServiceRefno]=(")
        SQLExec.Append(" Select [Refno] from [ServiceItems] where [ServiceName]='VAT' and Lanviria=true )")
        dtClientData = DAC_DAL.Dac.ExecuteDataTable(SQLExec.ToString(), pParams)

        If dtClientData.Rows.Count = 0 Then
            CheckPresentStatus = False
            Exit Function
        End If

        CheckPresentStatus = True
    End Function

    ''' <summary>
    ''' Compares the number of distinct clients that hold the VAT service with the seat count from
    ''' IsModuleRegistered, where 0 seats means the module is not registered. For example, 10 seats
    ''' and 7 clients gives pRemaining 3 and True. 10 or more clients gives pRemaining 0 and False.
    ''' </summary>
    Public Overrides Function CheckLicense(ByRef pRemaining As Long, ByRef pRegistered As Boolean, Optional ByRef pGUID As String = "", Optional ByVal pIsCharity As Boolean = False) As Boolean
        Dim SQLExec As New System.Text.StringBuilder
        Dim dtClientData As DataTable
        Dim iMaxSeat As Long
        Dim bIsLicensed As Boolean = True

        iMaxSeat = IsModuleRegistered(Me, "")

        SQLExec.Append("Select Distinct [ClientNo] from [Services] where  [ServiceRefno]=(")
        SQLExec.Append(" Select [Refno] from [ServiceItems] where [ServiceName]='VAT' and Lanviria=true )")
        dtClientData = DAC_DAL.Dac.ExecuteDataTable(SQLExec.ToString(), Nothing)

        ' An unregistered module reports pRegistered False, result False and pRemaining -1, so
        ' callers can tell it apart from a registered module with no seats left, which reports 0.
        If iMaxSeat <> 0 Then
            pRegistered = True
            If dtClientData.Rows.Count >= iMaxSeat Then
                bIsLicensed = False
                pRemaining = 0
            Else
                pRemaining = iMaxSeat - dtClientData.Rows.Count
            End If

        Else
            pRegistered = False
            bIsLicensed = False
            pRemaining = -1
        End If

        dtClientData = Nothing
        CheckLicense = bIsLicensed
    End Function

    ''' <summary>
    ''' Reads STATUS and TaxYear, returned as the column Period, for one RepID from the PERSONS
    ''' table of the VAT database. When no VAT connection string is configured, it returns Nothing
    ''' rather than an empty table.
    ''' </summary>
    Public Overrides Function GetServiceStatus(pRepID As String) As System.Data.DataTable

        ' Var for loading ServiceStatus for EMPLOYEE
        Dim tableName As String = String.Empty ' tablename for MID
        Dim param As System.Data.Common.DbParameter ' build parameter
        Dim dt As DataTable = Nothing ' datatable return

        Try

            ' The PM database type is passed to ExecuteTable2 together with the VAT connection
            ' string.
            Dim dbType As LanviriaDatabase = LanviriaDatabase.PM
            ' Get connection string
            Dim connstr As String = clsClientM.VATConnectionString

            If Not String.IsNullOrEmpty(connstr) Then
                ' SQL statement to get service status and year ended
                tableName = "SELECT STATUS, TaxYear As [Period] FROM PERSONS WHERE RepID = @RepID"

                ' Parameter
                param = clsClientM.Parameter("@RepID", pRepID)

                ' RepID is bound as a parameter here, unlike the Services queries above, which
                ' concatenate their values.
                dt = clsClientM.ExecuteTable2(connstr, tableName, dbType, New System.Data.Common.DbParameter() {param})
            End If
        Catch ex As System.Exception
            ' A bare Throw rethrows the same exception with its original stack trace, so callers
            ' see the data-layer failure unchanged.
            Throw
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Builds the filer path from the exePath value saved in the registry under the "CM+" settings
    ''' plus the fixed executable name, combined through sCatPath. It returns True whenever that
    ''' file exists, even when RepID is empty and nothing is started.
    ''' </summary>
    Public Overrides Function Launch(RepID As String) As Boolean

        ' Used to exception handle if PM is not installed
        Dim StartInfo As New ProcessStartInfo("cmd.exe")
        Dim ExeProc As New Process

        ' Store data
        Dim sProgram As String
        Dim sCatalyst As String

        ' store success
        Dim bSuccess As Boolean = False

        Try
            ' Get VAT filer path
            sProgram = GetSetting("CM+", "Controls", "exePath", "")
            sCatalyst = "Redbrick.VATFiler.exe"
            sProgram = clsClientM.sCatPath(sProgram, sCatalyst)

            ' If the file is missing, the method returns False without starting anything and
            ' without throwing.
            If My.Computer.FileSystem.FileExists(sProgram) Then

                bSuccess = True

                If RepID <> "" Then
                    ' The process is started with RepID as its command-line argument. The Using
                    ' block only releases the Process handle at once; it does not wait for the
                    ' filer to exit.
                    Using StartedProc As Process = Process.Start(sProgram, RepID)
                    End Using
                End If

            End If

        Catch ex As System.Exception
            bSuccess = False
            Throw
        Finally
            ' The Finally block runs on both success and rethrow, so the Process object created at
            ' the top is always disposed.
            ExeProc.Dispose()
        End Try

        Return bSuccess
    End Function

    ''' <summary>
    ''' Meets the iImportable contract by forwarding to ImportSAIntoPracticeManager. Only the first
    ''' five arguments are passed on; lstTypes is not.
    ''' </summary>
    Public Function ImportRecordsIntoPracticeManager(dtPMServices As System.Data.DataTable, iCurrentPMClientCount As Long, Optional sAssessment As String = "", Optional iMaxNumber As Long = 0, Optional bCreateFixedDeadlines As Boolean = False, Optional lstTypes As System.Collections.Generic.List(Of PMSelectedObject) = Nothing) As stcImportResults Implements iImportable.ImportRecordsIntoPracticeManager
        Dim stcResults As stcImportResults
        Try
            stcResults = ImportSAIntoPracticeManager(dtPMServices, iCurrentPMClientCount, sAssessment, iMaxNumber, bCreateFixedDeadlines)
        Catch ex As Exception
            Throw
        End Try

        Return stcResults
    End Function


    ''' <summary>
    ''' Checks the shared client fields against the column widths of the tax database and gathers a
    ''' message for each one that is too long, separated by newlines. It returns False and stores
    ''' the messages in m_ErrorString when there is at least one; otherwise it returns True with
    ''' m_ErrorString emptied.
    ''' </summary>
    Public Function ValidationOfTRN1Params() As Boolean
        Dim sError As New System.Text.StringBuilder
        Dim bIsValid As Boolean = True
        Dim bError As Boolean

        ' Clearing the error first means a message from an earlier call cannot survive a call that
        ' finds no problems.
        m_ErrorString = ""

        ' naughty! (possible null refs)
        If m_Person IsNot Nothing And m_Company IsNot Nothing Then
            ' The length checks run only when both m_Person and m_Company are set. If either is
            ' missing, there are no messages and the result is True.
            If Not String.IsNullOrEmpty(m_Company.UTR) AndAlso m_Company.UTR.Length > 15 Then
                sError.Append("UTR has a max length of 15 characters in the Tax database - please amend and try again.")
            End If
            If Not String.IsNullOrEmpty(m_ClientID) AndAlso m_ClientID.Length > 50 Then
                ' A newline is added only when a message is already present, so the text never
                ' starts with a blank line.
                If sError.Length > 0 Then
                    sError.Append(vbNewLine)
                End If
                sError.Append("The Client ID must not be greater than 15 characters.")
            End If
            If Not String.IsNullOrEmpty(m_EmpRef) AndAlso m_EmpRef.Length > 17 Then
                If sError.Length > 0 Then
                    sError.Append(vbNewLine)
                End If
                sError.Append("Employer Reference has a max length of 17 characters in the Tax database - please amend and try again.")
            End If

            ' The five address fields of the first address share one flag, so any number of
            ' over-long lines yields a single address message. For example, Address2 at 60
            ' characters and Postcode at 55 produce one message, not two.
            If Not String.IsNullOrEmpty(m_Address(0).Address1) AndAlso m_Address(0).Address1.Length > 50 Then
                bError = True
            End If
            If Not String.IsNullOrEmpty(m_Address(0).Address2) AndAlso m_Address(0).Address2.Length > 50 Then
                bError = True
            End If
            If Not String.IsNullOrEmpty(m_Address(0).Address3) AndAlso m_Address(0).Address3.Length > 50 Then
                bError = True
            End If
            If Not String.IsNullOrEmpty(m_Address(0).Address4) AndAlso m_Address(0).Address4.Length > 50 Then
                bError = True
            End If
            If Not String.IsNullOrEmpty(m_Address(0).Postcode) AndAlso m_Address(0).Postcode.Length > 50 Then
                bError = True
            End If

            ' Address lines
            If bError Then
                bIsValid = True
                If sError.Length > 0 Then
                    sError.Append(vbNewLine)
                End If
                sError.Append("Address lines have a max length of 50 characters in the Tax database - please amend and try again.")
            End If

            ' Only the first person's NINO is checked, against a 15-character limit.
            If Not String.IsNullOrEmpty(m_Person(0).NINO) AndAlso m_Person(0).NINO.Length > 15 Then
                If sError.Length > 0 Then
                    sError.Append(vbNewLine)
                End If
                sError.Append("National Insurance Number has a max length of 15 characters in the Tax database - please amend and try again.")
            End If
        End If

        ' The result depends only on whether any message was gathered, so every path that appended
        ' text makes it False.
        If sError.Length > 0 Then
            bIsValid = False
            m_ErrorString = sError.ToString
        End If

        Return bIsValid

    End Function

    ''' <summary>
    ''' Checks only that m_ClientID is at most 15 characters. It sets m_ErrorString and returns
    ''' False when the ID is longer.
    ''' </summary>
    Public Function ValidationOfTTRN1Params() As Boolean
        Dim sError As New System.Text.StringBuilder
        Dim bIsValid As Boolean = True

        If Not String.IsNullOrEmpty(m_ClientID) AndAlso m_ClientID.Length > 15 Then
            If sError.Length > 0 Then
                sError.Append(vbNewLine)
            End If
            sError.Append("The Client ID must not be greater than 15 characters")
            bIsValid = False
        End If

        If sError.Length > 0 Then
            bIsValid = False
            m_ErrorString = sError.ToString
        End If

        Return bIsValid

    End Function

    ''' <summary>
    ''' SA800 specific update.
    ''' </summary>
    Private Function SA800SpecificUpdate(pParam1 As Long,
                                         pConstr As String) As Boolean
        ' Declare SQL StringBuilders.
        Dim StrSQl As New System.Text.StringBuilder        ' SQL Exec statement
        ' Slots 0 to 7 cover TaxRef, office, four address lines, the postcode and the WHERE key.
        ' The debug setting needs a ninth slot, because @CLIENT takes slot 7 and @RefNo moves to
        ' slot 8.
        Dim ParamSQL(7) As System.Data.Common.DbParameter       ' parameters

        ' Declare flag for storing results of queries.
        Dim bUpdate As Boolean = False


        'increase parmeter length if debugging client ref is on
        If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
            ' ReDim Preserve keeps the existing slots, which are still empty at this point, and
            ' only grows the array so the indexes used by the debug branch below exist.
            ReDim Preserve ParamSQL(8)
        End If


        Try

            ' UPDATE
            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                StrSQl.AppendFormat("UPDATE {0} SET ", OtherTableName)
            Else
                StrSQl.AppendFormat("UPDATE {0} SET ", OtherTableName)
            End If

            ' Update Tax Ref
            StrSQl.Append("[TaxRef] = @TAXREF, ")
            ' An empty or missing UTR is stored as an empty string rather than NULL. The address
            ' fields below follow the same rule.
            If String.IsNullOrEmpty(m_Company.UTR) Then
                ParamSQL(0) = Parameter("@TAXREF", String.Empty)
            Else
                ParamSQL(0) = Parameter("@TAXREF", m_Company.UTR)
            End If

            ' Update Tax Office
            StrSQl.Append("[Office_Num] = @TaxDistrict, ")
            If String.IsNullOrEmpty(m_TaxDistrict) Then
                ParamSQL(1) = Parameter("@TaxDistrict", 0)
            Else
                ' The tax district is converted to a Long, and an empty value becomes 0.
                ' Non-numeric text makes CLng throw, which the Catch turns into a False result.
                ParamSQL(1) = Parameter("@TaxDistrict", CLng(m_TaxDistrict))
            End If

            ' Update Address Line 1
            StrSQl.Append("[ISS_AD1] = @AD1, ")
            If String.IsNullOrEmpty(m_Address(0).Address1) Then
                ParamSQL(2) = Parameter("@AD1", String.Empty)
            Else
                ParamSQL(2) = Parameter("@AD1", m_Address(0).Address1)
            End If

            ' Update Address Line 2
            StrSQl.Append("[ISS_AD2] = @AD2, ")
            If String.IsNullOrEmpty(m_Address(0).Address2) Then
                ParamSQL(3) = Parameter("@AD2", String.Empty)
            Else
                ParamSQL(3) = Parameter("@AD2", m_Address(0).Address2)
            End If

            ' Update Address Line 3
            StrSQl.Append("[ISS_AD3] = @AD3, ")
            If String.IsNullOrEmpty(m_Address(0).Address3) Then
                ParamSQL(4) = Parameter("@AD3", String.Empty)
            Else
                ParamSQL(4) = Parameter("@AD3", m_Address(0).Address3)
            End If

            ' Update Address Line 4
            StrSQl.Append("[ISS_AD4] = @AD4, ")
            If String.IsNullOrEmpty(m_Address(0).Address4) Then
                ParamSQL(5) = Parameter("@AD4", String.Empty)
            Else
                ParamSQL(5) = Parameter("@AD4", m_Address(0).Address4)
            End If

            ' Update Post Code
            StrSQl.Append("[ISS_PCODE] = @AD5 ")
            If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                ParamSQL(6) = Parameter("@AD5", String.Empty)
            Else
                ParamSQL(6) = Parameter("@AD5", m_Address(0).Postcode)
            End If

            ' Code added for storing client number...
            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                ' In debug mode the client ID is also written to REF, which is why @RefNo moves to
                ' the next slot.
                StrSQl.Append(",[REF] = @CLIENT ")
                If String.IsNullOrEmpty(m_ClientID) Then
                    ParamSQL(7) = Parameter("@CLIENT", String.Empty)
                Else
                    ParamSQL(7) = Parameter("@CLIENT", m_ClientID)
                End If

                StrSQl.Append("WHERE [PERSONNO] = @RefNo")
                ParamSQL(8) = Parameter("@RefNo", pParam1)
            Else
                StrSQl.Append("WHERE [PERSONNO] = @RefNo")
                ParamSQL(7) = Parameter("@RefNo", pParam1)
            End If

            ' The statement runs against the connection string passed in, and the returned
            ' identity value is ignored.
            ExecuteNonQueryWithReturnIdentity(pConstr, StrSQl.ToString, ParamSQL)

            bUpdate = True
        Catch ex As Exception
            ' Any failure while building or running the update, including a bad tax district, is
            ' reported only as False, with no message kept.
            bUpdate = False
        End Try

        Return bUpdate

    End Function

    ''' <summary>
    ''' Meant to specific insertion statement;
    ''' </summary>
    Private Function SA900SpecificInsert(ByVal pNewRefNo As Long,
                                        ByRef Params() As System.Data.Common.DbParameter) As String


        ' Builds the column list and the VALUES list in two parallel builders and fills Params(0)
        ' to Params(9) of the caller's array. The caller must therefore pass an array of at least
        ' ten slots and run the returned SQL text itself, since nothing is executed here.
        Dim sqlInsert As New System.Text.StringBuilder
        Dim sqlValues As New System.Text.StringBuilder

        sqlInsert.AppendFormat("INSERT INTO {0} (", OtherTableName)
        sqlValues.Append(" VALUES(")

        ' 1. RefNo, ClientRef
        sqlInsert.Append("[PERSONNO], ")
        sqlValues.Append("@PNO, ")
        ' PERSONNO takes the new reference number supplied by the caller, so the inserted row is
        ' keyed to it.
        Params(0) = Parameter("@PNO", pNewRefNo)

        ' 2. Company UTR
        sqlInsert.Append("[UTR], ")
        sqlValues.Append("@UTR, ")
        If String.IsNullOrEmpty(m_Company.UTR) Then
            Params(1) = Parameter("@UTR", String.Empty)
        Else
            Params(1) = Parameter("@UTR", m_Company.UTR)
        End If

        ' In Direct Tax the Tax Ref has now been reinstated but also points to the UTR
        sqlInsert.Append("[Tax_Ref], ")
        ' The UTR is bound a second time under @TaxRef, so UTR and Tax_Ref always hold the same
        ' value.
        sqlValues.Append("@TaxRef, ")
        If String.IsNullOrEmpty(m_Company.UTR) Then
            Params(2) = Parameter("@TaxRef", String.Empty)
        Else
            Params(2) = Parameter("@TaxRef", m_Company.UTR)
        End If

        ' 5. Get client ref
        sqlInsert.Append("[REP_REF], ")
        sqlValues.Append("@REPREF, ")
        If String.IsNullOrEmpty(m_ClientID) Then
            Params(3) = Parameter("@REPREF", String.Empty)
        Else
            Params(3) = Parameter("@REPREF", m_ClientID)
        End If

        ' 8. Company Address 1
        sqlInsert.Append("[AD1], ")
        sqlValues.Append("@AD1, ")
        If String.IsNullOrEmpty(m_Address(0).Address1) Then
            Params(4) = Parameter("@AD1", String.Empty)
        Else
            Params(4) = Parameter("@AD1", m_Address(0).Address1)
        End If

        ' 9. Company Address 2
        sqlInsert.Append("[AD2], ")
        sqlValues.Append("@AD2, ")
        If String.IsNullOrEmpty(m_Address(0).Address2) Then
            Params(5) = Parameter("@AD2", String.Empty)
        Else
            Params(5) = Parameter("@AD2", m_Address(0).Address2)
        End If

        ' 10. Company Address 3
        sqlInsert.Append("[AD3], ")
        sqlValues.Append("@AD3, ")
        If String.IsNullOrEmpty(m_Address(0).Address3) Then
            Params(6) = Parameter("@AD3", String.Empty)
        Else
            Params(6) = Parameter("@AD3", m_Address(0).Address3)
        End If

        ' 11. Company Address 4
        sqlInsert.Append("[AD4], ")
        sqlValues.Append("@AD4, ")
        If String.IsNullOrEmpty(m_Address(0).Address4) Then
            Params(7) = Parameter("@AD4", String.Empty)
        Else
            Params(7) = Parameter("@AD4", m_Address(0).Address4)
        End If

        ' 12. Company Post Code
        sqlInsert.Append("[AD5], ")
        sqlValues.Append("@AD5, ")
        If String.IsNullOrEmpty(m_Address(0).Postcode) Then
            Params(8) = Parameter("@AD5", String.Empty)
        Else
            Params(8) = Parameter("@AD5", m_Address(0).Postcode)
        End If

        ' 14. Get Tax Office
        sqlInsert.Append("[Office_Num]) ")
        ' Office_Num is the last column, so this step closes both lists with ")". The result looks
        ' like INSERT INTO T ([PERSONNO], …, [Office_Num])  VALUES(@PNO, …, @OfficeNum).
        sqlValues.Append("@OfficeNum) ")
        If String.IsNullOrEmpty(m_TaxDistrict) Then
            Params(9) = Parameter("@OfficeNum", 0)
        Else
            ' An empty tax district becomes 0, and any other value must convert with CLng.
            Params(9) = Parameter("@OfficeNum", CLng(m_TaxDistrict))
        End If

        ' Concat strings.
        sqlInsert.Append(sqlValues.ToString)

        Return sqlInsert.ToString
    End Function

    Private Function SA900SpecificUpdate(pParam1 As Long,
                                         pConStr As String) As Boolean
        ' Declare SQL StringBuilders.
        Dim strSQL As New System.Text.StringBuilder
        ' Slots 0 to 8 cover UTR, Tax_Ref, four address lines, the postcode, the office and the
        ' key. Debug mode needs a tenth slot, for REP_REF.
        Dim Params(8) As System.Data.Common.DbParameter

        ' Declare flag for storing results of queries.
        Dim bUpdate As Boolean = False

        ' Support the debug setting for the clientref if not definded
        If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
            ' The array is grown before anything is filled, so Preserve carries nothing over and
            ' only adds the slot used by @RefNo in debug mode.
            ReDim Preserve Params(9)
        End If

        Try
            ' Build SQL
            strSQL.AppendFormat("UPDATE {0} SET ", OtherTableName)

            ' Update UTR
            strSQL.Append("[UTR] = @UTR, ")
            ' UTR and Tax_Ref are both set from the company UTR, matching what the insert writes.
            If String.IsNullOrEmpty(m_Company.UTR) Then
                Params(0) = Parameter("@UTR", String.Empty)
            Else
                Params(0) = Parameter("@UTR", m_Company.UTR)
            End If

            ' In Direct Tax the Tax Ref has now been reinstated but also points to the UTR
            strSQL.Append("[Tax_Ref] = @TaxRef, ")
            If String.IsNullOrEmpty(m_Company.UTR) Then
                Params(1) = Parameter("@TaxRef", String.Empty)
            Else
                Params(1) = Parameter("@TaxRef", m_Company.UTR)
            End If

            ' Update Address Lines 1 - 4
            ' Update Address Line 1
            strSQL.Append("[AD1] = @AD1, ")
            If String.IsNullOrEmpty(m_Address(0).Address1) Then
                Params(2) = Parameter("@AD1", String.Empty)
            Else
                Params(2) = Parameter("@AD1", m_Address(0).Address1)
            End If

            ' Update Address Line 2
            strSQL.Append("[AD2] = @AD2, ")
            If String.IsNullOrEmpty(m_Address(0).Address2) Then
                Params(3) = Parameter("@AD2", String.Empty)
            Else
                Params(3) = Parameter("@AD2", m_Address(0).Address2)
            End If

            ' Update Address Line 3
            strSQL.Append("[AD3] = @AD3, ")
            If String.IsNullOrEmpty(m_Address(0).Address3) Then
                Params(4) = Parameter("@AD3", String.Empty)
            Else
                Params(4) = Parameter("@AD3", m_Address(0).Address3)
            End If

            ' Update Address Line 4
            strSQL.Append("[AD4] = @AD4, ")
            If String.IsNullOrEmpty(m_Address(0).Address4) Then
                Params(5) = Parameter("@AD4", String.Empty)
            Else
                Params(5) = Parameter("@AD4", m_Address(0).Address4)
            End If

            ' Update Post Code
            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                ' In debug mode the office number is followed by a comma so that REP_REF can end
                ' the SET list. The parameter indexes shift by one, with @CLIENT at 8 and @RefNo
                ' at 9.
                strSQL.Append("[AD5] = @AD5, ")
                If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                    Params(6) = Parameter("@AD5", String.Empty)
                Else
                    Params(6) = Parameter("@AD5", m_Address(0).Postcode)
                End If

                ' 14. Get Tax Office
                strSQL.Append("[Office_Num] = @OfficeNum, ")
                If String.IsNullOrEmpty(m_TaxDistrict) Then
                    Params(7) = Parameter("@OfficeNum", 0)
                Else
                    Params(7) = Parameter("@OfficeNum", CLng(m_TaxDistrict))
                End If

                ' 15. Get RepRef
                strSQL.Append("[REP_REF] = @CLIENT ")
                If String.IsNullOrEmpty(m_ClientID) Then
                    Params(8) = Parameter("@CLIENT", String.Empty)
                Else
                    Params(8) = Parameter("@CLIENT", m_ClientID)
                End If

                ' Where clause
                strSQL.Append("WHERE [PERSONNO] = @RefNo")
                Params(9) = Parameter("@RefNo", pParam1)

            Else
                ' Update Post Code
                strSQL.Append("[AD5] = @AD5, ")
                If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                    Params(6) = Parameter("@AD5", String.Empty)
                Else
                    Params(6) = Parameter("@AD5", m_Address(0).Postcode)
                End If

                ' Office Number.
                strSQL.Append("[Office_Num] = @OfficeNum ")
                If String.IsNullOrEmpty(m_TaxDistrict) Then
                    Params(7) = Parameter("@OfficeNum", 0)
                Else
                    Params(7) = Parameter("@OfficeNum", CLng(m_TaxDistrict))
                End If

                ' Where clause
                strSQL.Append("WHERE [PERSONNO] = @RefNo")
                Params(8) = Parameter("@RefNo", pParam1)

            End If

            ' Execute query
            ExecuteNonQueryWithReturnIdentity(pConStr, strSQL.ToString, Params)
            ' True is set only after the statement has run without throwing.
            bUpdate = True

        Catch ex As Exception
            ' Errors are swallowed and reported only through the False result, as in
            ' SA800SpecificUpdate.
            bUpdate = False
        End Try

        Return bUpdate
    End Function

End Class
