' Writes client details from an import into the Tax or Trusts product databases, checks seat
' licences, reads service status and starts the matching desktop program. The insert and update
' helpers build parameterised SQL in StringBuilders and fill positional DbParameter arrays from
' shared fields (m_Company, m_Address(0), m_TaxDistrict, m_ClientID), which must be populated
' before they run. The registry value "pmdebugclientref" under "cm+"/"controls" adds a client
' reference column and grows each update's parameter array by one slot. m_Assessment picks the
' product: "900" or "sa900" in any case means Trusts, and anything else means Tax, which decides
' the database, connection string and executable.
Imports ClientManager_BLL.ClientManagerEnums
Imports ClientManager_DAL
Imports System.Text
Imports System.ComponentModel.DataAnnotations

Partial Public Class clsProgramTAX
    Inherits absProgram
    Implements iImportable
#Region "Private class level variables"

#End Region

#Region "Private Methods"

    Private Function SA800SpecificUpdate(ByVal pKey As Long, ByVal pConstr As String) As Boolean
        Dim strSQL As New StringBuilder
        ' VB array bounds are upper indices, so (7) gives 8 slots (0..7), exactly the count for
        ' the setting-off path.
        Dim prmSql(7) As Common.DbParameter
        Dim errFlag As Boolean = False

        ' GetSetting returns the default 0 when the registry value is missing. CDbl throws on
        ' non-numeric text, and this call sits outside the Try, so the caller would see that
        ' exception. The same setting is read again below to choose the matching SQL branch, so
        ' array size and column list stay in step.
        If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
            ReDim Preserve prmSql(8)
        End If

        Try
            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                strSQL.AppendFormat("UPDATE {0} SET ", OtherTableName)
            Else
                strSQL.AppendFormat("UPDATE {0} SET ", OtherTableName)
            End If

            strSQL.Append("[TaxRef] = @TAXREF, ")
            ' Null or empty values are written as empty strings rather than DB nulls, so the
            ' columns never receive NULL from this method.
            If String.IsNullOrEmpty(m_Company.UTR) Then
                prmSql(0) = Parameter("@TAXREF", String.Empty)
            Else
                prmSql(0) = Parameter("@TAXREF", m_Company.UTR)
            End If

            strSQL.Append("[Office_Num] = @TaxDistrict, ")
            ' An empty district becomes 0. Otherwise CLng converts the text, for example "123" to
            ' 123, and non-numeric text throws, which the Catch turns into a False result.
            If String.IsNullOrEmpty(m_TaxDistrict) Then
                prmSql(1) = Parameter("@TaxDistrict", 0)
            Else
                prmSql(1) = Parameter("@TaxDistrict", CLng(m_TaxDistrict))
            End If

            '''addresses
            strSQL.Append("[ISS_AD1] = @AD1, ")
            ' m_Address(0) must exist; if it's Nothing the resulting exception is caught and the
            ' method returns False.
            If String.IsNullOrEmpty(m_Address(0).Address1) Then
                prmSql(2) = Parameter("@AD1", String.Empty)
            Else
                prmSql(2) = Parameter("@AD1", m_Address(0).Address1)
            End If

            'address 2
            strSQL.Append("[ISS_AD2] = @AD2, ")
            If String.IsNullOrEmpty(m_Address(0).Address2) Then
                prmSql(3) = Parameter("@AD2", String.Empty)
            Else
                prmSql(3) = Parameter("@AD2", m_Address(0).Address2)
            End If

            'address 3
            strSQL.Append("[ISS_AD3] = @AD3, ")
            If String.IsNullOrEmpty(m_Address(0).Address3) Then
                prmSql(4) = Parameter("@AD3", String.Empty)
            Else
                prmSql(4) = Parameter("@AD3", m_Address(0).Address3)
            End If

            'address 4
            strSQL.Append("[ISS_AD4] = @AD4, ")
            If String.IsNullOrEmpty(m_Address(0).Address4) Then
                prmSql(5) = Parameter("@AD4", String.Empty)
            Else
                prmSql(5) = Parameter("@AD4", m_Address(0).Address4)
            End If

            'postcode
            strSQL.Append("[ISS_PCODE] = @AD5 ")
            If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                prmSql(6) = Parameter("@AD5", String.Empty)
            Else
                prmSql(6) = Parameter("@AD5", m_Address(0).Postcode)
            End If

            ' The postcode fragment ends without a comma, so the optional REF assignment supplies
            ' its own leading comma.
            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
                ''''''''PCMI-965:The Client ID/REP REF field should be populated in relation to the assessment that has been imported.
                strSQL.Append(",[REF] = @CLIENT ")
                If String.IsNullOrEmpty(m_ClientID) Then
                    prmSql(7) = Parameter("@CLIENT", String.Empty)
                Else
                    prmSql(7) = Parameter("@CLIENT", m_ClientID)
                End If

                ' The previous fragment ends in a space, so WHERE stays separated from the last
                ' assignment.
                strSQL.Append("WHERE [PERSONNO] = @RefNo")
                prmSql(8) = Parameter("@RefNo", pKey)
            Else
                strSQL.Append("WHERE [PERSONNO] = @RefNo")
                prmSql(7) = Parameter("@RefNo", pKey)
            End If

            ' The returned value isn't used; success is judged only by the absence of an
            ' exception.
            ExecuteNonQueryWithReturnIdentity(pConstr, strSQL.ToString, prmSql)

            errFlag = True

        Catch ex As Exception
            errFlag = False
        End Try

        Return errFlag
    End Function

    ''' <summary>
    ''' Builds an INSERT for OtherTableName but doesn't execute it; it returns the SQL text and
    ''' fills the caller's Params at indices 0 to 9. The caller must therefore pass an array with an
    ''' upper bound of at least 9. There's no Try here, so a non-numeric m_TaxDistrict or missing
    ''' m_Address(0) throws back to the caller.
    ''' </summary>
    Private Function SA900SpecificInsert(ByVal pNewRefNo As Long, ByRef Params() As Common.DbParameter) As String
        Dim sSQL As New System.Text.StringBuilder
        Dim sValues As New System.Text.StringBuilder

        ' Column names and value placeholders go into two builders in the same order and are
        ' joined at the end, so each column matches its placeholder by position.
        sSQL.AppendFormat("INSERT INTO {0} (", OtherTableName)
        sValues.Append(" VALUES(")

        sSQL.Append("[PERSONNO], ")
        sValues.Append("@PNO, ")
        Params(0) = Parameter("@PNO", pNewRefNo)

        sSQL.Append("[UTR], ")
        sValues.Append("@UTR, ")
        ' The same UTR feeds both [UTR] and [Tax_Ref].
        If String.IsNullOrEmpty(m_Company.UTR) Then
            Params(1) = Parameter("@UTR", String.Empty)
        Else
            Params(1) = Parameter("@UTR", m_Company.UTR)
        End If

        sSQL.Append("[Tax_Ref], ")
        sValues.Append("@TaxRef, ")
        If String.IsNullOrEmpty(m_Company.UTR) Then
            Params(2) = Parameter("@TaxRef", String.Empty)
        Else
            Params(2) = Parameter("@TaxRef", m_Company.UTR)
        End If

        sSQL.Append("[REP_REF], ")
        sValues.Append("@REPREF, ")
        If String.IsNullOrEmpty(m_ClientID) Then
            Params(3) = Parameter("@REPREF", String.Empty)
        Else
            Params(3) = Parameter("@REPREF", m_ClientID)
        End If

        sSQL.Append("[AD1], ")
        sValues.Append("@AD1, ")
        If String.IsNullOrEmpty(m_Address(0).Address1) Then
            Params(4) = Parameter("@AD1", String.Empty)
        Else
            Params(4) = Parameter("@AD1", m_Address(0).Address1)
        End If

        sSQL.Append("[AD2], ")
        sValues.Append("@AD2, ")
        If String.IsNullOrEmpty(m_Address(0).Address2) Then
            Params(5) = Parameter("@AD2", String.Empty)
        Else
            Params(5) = Parameter("@AD2", m_Address(0).Address2)
        End If

        sSQL.Append("[AD3], ")
        sValues.Append("@AD3, ")
        If String.IsNullOrEmpty(m_Address(0).Address3) Then
            Params(6) = Parameter("@AD3", String.Empty)
        Else
            Params(6) = Parameter("@AD3", m_Address(0).Address3)
        End If

        sSQL.Append("[AD4], ")
        sValues.Append("@AD4, ")
        If String.IsNullOrEmpty(m_Address(0).Address4) Then
            Params(7) = Parameter("@AD4", String.Empty)
        Else
            Params(7) = Parameter("@AD4", m_Address(0).Address4)
        End If

        sSQL.Append("[AD5], ")
        sValues.Append("@AD5, ")
        If String.IsNullOrEmpty(m_Address(0).Postcode) Then
            Params(8) = Parameter("@AD5", String.Empty)
        Else
            Params(8) = Parameter("@AD5", m_Address(0).Postcode)
        End If

        '''''TFS 12699: Changes to IR35 Mapping
        sSQL.Append("[Office_Num]) ")
        ' Office_Num closes both the column list and the VALUES list, so it must stay last; a new
        ' column has to go before it, or the closing parentheses must move.
        sValues.Append("@OfficeNum) ")
        If String.IsNullOrEmpty(m_TaxDistrict) Then
            Params(9) = Parameter("@OfficeNum", 0)
        Else
            ' Empty district becomes 0; otherwise CLng converts the text and throws on non-numeric
            ' input.
            Params(9) = Parameter("@OfficeNum", CLng(m_TaxDistrict))
        End If


        '''''end of tfs 12699

        sSQL.Append(sValues.ToString)

        Return sSQL.ToString
    End Function

    Private Function SA900SpecificUpdate(ByVal pKey As Long, ByVal pConStr As String) As Boolean
        Dim strSQL As New StringBuilder
        Dim prmSql(8) As Common.DbParameter
        Dim errFlag As Boolean = False

        If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then
            ' Grows the array to 10 slots before any parameter is assigned, so only the size
            ' changes.
            ReDim Preserve prmSql(9)
        End If

        Try
            strSQL.AppendFormat("UPDATE {0} SET ", OtherTableName)


            strSQL.Append("[UTR] = @UTR, ")
            If String.IsNullOrEmpty(m_Company.UTR) Then
                prmSql(0) = Parameter("@UTR", String.Empty)
            Else
                prmSql(0) = Parameter("@UTR", m_Company.UTR)
            End If


            strSQL.Append("[Tax_Ref] = @TaxRef, ")
            If String.IsNullOrEmpty(m_Company.UTR) Then
                prmSql(1) = Parameter("@TaxRef", String.Empty)
            Else
                prmSql(1) = Parameter("@TaxRef", m_Company.UTR)
            End If

            'address 1
            strSQL.Append("[AD1] = @AD1, ")
            If String.IsNullOrEmpty(m_Address(0).Address1) Then
                prmSql(2) = Parameter("@AD1", String.Empty)
            Else
                prmSql(2) = Parameter("@AD1", m_Address(0).Address1)
            End If

            'address 2
            strSQL.Append("[AD2] = @AD2, ")
            If String.IsNullOrEmpty(m_Address(0).Address2) Then
                prmSql(3) = Parameter("@AD2", String.Empty)
            Else
                prmSql(3) = Parameter("@AD2", m_Address(0).Address2)
            End If

            'address 3
            strSQL.Append("[AD3] = @AD3, ")
            If String.IsNullOrEmpty(m_Address(0).Address3) Then
                prmSql(4) = Parameter("@AD3", String.Empty)
            Else
                prmSql(4) = Parameter("@AD3", m_Address(0).Address3)
            End If

            'address 4
            strSQL.Append("[AD4] = @AD4, ")
            If String.IsNullOrEmpty(m_Address(0).Address4) Then
                prmSql(5) = Parameter("@AD4", String.Empty)
            Else
                prmSql(5) = Parameter("@AD4", m_Address(0).Address4)
            End If
            ' Both branches write AD5 and Office_Num. They differ in that the first adds a comma
            ' after Office_Num and appends REP_REF, which shifts @RefNo one slot later.
            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", 0)) = 1 Then

                'postcode
                strSQL.Append("[AD5] = @AD5, ")
                If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                    prmSql(6) = Parameter("@AD5", String.Empty)
                Else
                    prmSql(6) = Parameter("@AD5", m_Address(0).Postcode)
                End If

                ''''TFS 12699: Changes to IR35 Mapping
                strSQL.Append("[Office_Num] = @OfficeNum, ")
                If String.IsNullOrEmpty(m_TaxDistrict) Then
                    prmSql(7) = Parameter("@OfficeNum", 0)
                Else
                    prmSql(7) = Parameter("@OfficeNum", CLng(m_TaxDistrict))
                End If
                ''''end of tfs 12699

                ''''''''PCMI-965:The Client ID/REP REF field should be populated in relation to the assessment that has been imported.
                strSQL.Append("[REP_REF] = @CLIENT ")
                If String.IsNullOrEmpty(m_ClientID) Then
                    prmSql(8) = Parameter("@CLIENT", String.Empty)
                Else
                    prmSql(8) = Parameter("@CLIENT", m_ClientID)
                End If

                strSQL.Append("WHERE [PERSONNO] = @RefNo")
                prmSql(9) = Parameter("@RefNo", pKey)
            Else

                'postcode
                strSQL.Append("[AD5] = @AD5, ")
                If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                    prmSql(6) = Parameter("@AD5", String.Empty)
                Else
                    prmSql(6) = Parameter("@AD5", m_Address(0).Postcode)
                End If

                ''''TFS 12699: Changes to IR35 Mapping
                strSQL.Append("[Office_Num] = @OfficeNum ")
                If String.IsNullOrEmpty(m_TaxDistrict) Then
                    prmSql(7) = Parameter("@OfficeNum", 0)
                Else
                    prmSql(7) = Parameter("@OfficeNum", CLng(m_TaxDistrict))
                End If
                ''''end of tfs 12699

                strSQL.Append("WHERE [PERSONNO] = @RefNo")
                prmSql(8) = Parameter("@RefNo", pKey)
            End If


            ' Success means only that no exception was raised; the returned value is ignored.
            ExecuteNonQueryWithReturnIdentity(pConStr, strSQL.ToString, prmSql)

            errFlag = True

        Catch ex As Exception
            errFlag = False
        End Try

        Return errFlag
    End Function

#End Region

#Region "public functions"

    ''' <summary>
    ''' Counts distinct REPID values in persons for the current product version's TaxYear or the
    ''' next one, and compares that count with the registered seat count. Registered with 5 seats: 6
    ''' or more rows give False and 0 remaining, and 4 rows give True and 1 remaining. Unregistered:
    ''' 3 or more rows give False, and 1 row gives True and 1 remaining.
    ''' </summary>
    Public Overrides Function CheckLicense(ByRef pRemaining As Long, ByRef pRegistered As Boolean, Optional ByRef pGUID As String = "", Optional pIsCharity As Boolean = False) As Boolean
        Dim dtRecs As DataTable
        Dim strSQL As New StringBuilder
        Dim lRegistered As Long
        Dim ret As Boolean = True
        Dim kdb As LanviriaDatabase
        Dim sModuleGUID As String = ""

        ' The Long result is used as a Boolean below, so any non-zero count means registered.
        lRegistered = clsClientM.IsModuleRegistered(Me, sModuleGUID)
        ' The version numbers are appended as literal text, not parameters. Version N produces "(
        ' [TaxYear] = N or [TaxYear] = N+1)".
        strSQL.Append("Select Distinct REPID from [persons] where ( [TaxYear] = ")

        '''''Depending on the assessment type and the product associated with the config settings, the right DB update must be carried out.
        Select Case m_Assessment.ToLower
            ' Unlike Launch, there's no Nothing check here, so m_Assessment must be set before
            ' this is called or ToLower throws.
            Case "900", "sa900"
                kdb = LanviriaDatabase.TRUSTS
                strSQL.Append(TRUSTSVersion)
                strSQL.Append(" or [TaxYear] = ")
                strSQL.Append(TRUSTSVersion + 1)
                strSQL.Append(")")
                dtRecs = ExecuteTable2(TRUSTSConnectionString, strSQL.ToString, kdb, Nothing)
            Case Else
                kdb = LanviriaDatabase.TAX
                strSQL.Append(TAXVersion)
                strSQL.Append(" or [TaxYear] = ")
                strSQL.Append(TAXVersion + 1)
                strSQL.Append(")")
                dtRecs = ExecuteTable2(TAXConnectionString, strSQL.ToString, kdb, Nothing)
        End Select

        If lRegistered Then '' check the number of entries in the key
            pRegistered = True
            ' At exactly lRegistered rows, pRemaining is 0 but the result is still True; only
            ' lRegistered + 1 or more rows fail.
            If dtRecs.Rows.Count >= (lRegistered + 1) Then
                ret = False ''beyond max number of licenses
                pRemaining = 0
            Else
                pRemaining = lRegistered - dtRecs.Rows.Count
            End If
        Else
            pRegistered = False
            If dtRecs.Rows.Count >= 3 Then
                pRemaining = 0
                ret = False
            Else
                ' The unregistered allowance is 2, so 2 rows give True with 0 remaining.
                pRemaining = 2 - dtRecs.Rows.Count
            End If
        End If
        ' This only drops the local reference; the table is collected later.
        dtRecs = Nothing ''release memory
        Return ret
    End Function

    ''' <summary>
    ''' Returns STATUS and TaxYear (aliased as Period) for every PERSONS row with the given RepID,
    ''' in the database chosen by m_Assessment. It returns Nothing when that connection string is
    ''' null or empty, and it rethrows any exception unchanged.
    ''' </summary>
    Public Overrides Function GetServiceStatus(pRepID As String) As DataTable
        Dim strSQL As String = String.Empty
        Dim prmStat As Common.DbParameter
        Dim dt As DataTable = Nothing

        Try
            Dim constr As String
            Dim kdb As LanviriaDatabase

            Select Case m_Assessment.ToLower
                Case "900", "sa900"
                    kdb = LanviriaDatabase.TRUSTS
                    constr = TRUSTSConnectionString
                Case Else
                    kdb = LanviriaDatabase.TAX
                    constr = TAXConnectionString
            End Select

            If Not String.IsNullOrEmpty(constr) Then

                strSQL = "SELECT STATUS, TaxYear As [Period] FROM PERSONS WHERE RepID = @RepID"
                prmStat = Parameter("@RepID", pRepID)

                ' RepID is passed as a parameter, so its text never becomes part of the SQL.
                dt = ExecuteTable2(constr, strSQL, kdb, {prmStat})

            End If
        Catch ex As Exception
            Throw
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Finds the executable path under the registry key "Tax N" or "Trusts N" (section Paths, value
    ''' Exe), joins it with "TaxN.exe" or "TrustsN.exe", and starts it without waiting. It returns
    ''' True only when that file exists. If Process.Start fails, the exception is rethrown instead
    ''' of returning False.
    ''' </summary>
    Public Overrides Function Launch(RepID As String) As Boolean
        Dim AppLaunch As String
        Dim AppKeyName As String
        Dim ProgramName As String
        Dim retFlag As Boolean = False

        Try
            ' A Nothing assessment falls back to Tax, the same as any value other than "900" or
            ' "sa900".
            If Not m_Assessment Is Nothing Then
                Select Case m_Assessment.ToLower
                    Case "900", "sa900"
                        AppKeyName = "Trusts " & TRUSTSVersion.ToString()
                        ProgramName = "Trusts" & TRUSTSVersion.ToString() & ".exe"
                    Case Else
                        AppKeyName = "Tax " & TAXVersion.ToString()
                        ProgramName = "Tax" & TAXVersion.ToString() & ".exe"
                End Select
            Else
                AppKeyName = "Tax " & TAXVersion.ToString()
                ProgramName = "Tax" & TAXVersion.ToString() & ".exe"
            End If

            AppLaunch = sCatPath(GetSetting(AppKeyName, "Paths", "Exe", ""), ProgramName)

            If My.Computer.FileSystem.FileExists(AppLaunch) Then
                retFlag = True
                ' "N/A" and an empty RepID both mean no client, so only the user code is passed.
                ' VB compares Nothing equal to "", so a Nothing RepID also takes that path. For
                ' user code AB and RepID X1, the argument is " -AB!X1".
                If RepID <> "N/A" And RepID <> "" Then
                    System.Diagnostics.Process.Start(AppLaunch, " -" & ClsUser.sUserCode & "!" & RepID)
                Else
                    System.Diagnostics.Process.Start(AppLaunch, " -" & ClsUser.sUserCode)
                End If
            End If

        Catch ex As Exception
            retFlag = False
            Throw
        End Try
        Return retFlag
    End Function

    ''' <summary>
    ''' Satisfies iImportable by forwarding to ImportSAIntoPracticeManager with the first five
    ''' arguments and rethrowing any exception.
    ''' </summary>
    Public Overloads Function ImportRecordsIntoPracticeManager(dtPMServices As DataTable,
                                                     iCurrentPMClientCount As Long,
                                                     Optional sAssessment As String = "",
                                                     Optional iMaxNumber As Long = 0,
                                                     Optional bCreateFixedDeadlines As Boolean = False,
                                                     Optional lstTypes As List(Of PMSelectedObject) = Nothing) As stcImportResults Implements iImportable.ImportRecordsIntoPracticeManager

        Try

            Return ImportSAIntoPracticeManager(dtPMServices, iCurrentPMClientCount, _
                                               sAssessment, iMaxNumber, bCreateFixedDeadlines)

        Catch ex As Exception
            Throw
        End Try

    End Function

    Public Overloads Function ValidationOfTRN1Params() As Boolean

        Dim strErrs As New System.Text.StringBuilder
        Dim retFlag As Boolean = True
        ' Cleared first so a passing run leaves no earlier message behind.
        m_ErrorString = ""

        ' However many address lines overflow, they produce one shared message.
        Dim addrOverflow As Boolean

        ''' The TRN1 import is error checking for TAX specific fields so that invalid data is not attempted
        If (Me.m_Person IsNot Nothing) And (Me.m_Company IsNot Nothing) Then
            If (Not String.IsNullOrEmpty(Me.m_Company.UTR)) AndAlso _
                (Me.m_Company.UTR.Length > 15) Then
                strErrs.Append("UTR has a max length of 15 characters in the Tax database - please amend and try again.")
            End If
            If (Not String.IsNullOrEmpty(Me.m_ClientID)) AndAlso _
                (Me.m_ClientID.Length > 50) Then
                If strErrs.Length > 0 Then strErrs.Append(vbCrLf)
                strErrs.Append("The Client ID must not be greater than 15 characters.")
            End If
            If (Not String.IsNullOrEmpty(Me.m_EmpRef)) AndAlso _
                (Me.m_EmpRef.Length > 17) Then
                If strErrs.Length > 0 Then strErrs.Append(vbCrLf)
                strErrs.Append("Employer Reference has a max length of 17 characters in the Tax database - please amend and try again.")
            End If

            ' Assumes m_Address(0) exists; a Nothing entry throws here because there's no Try.
            If (Not String.IsNullOrEmpty(Me.m_Address(0).Address1)) AndAlso _
                (Me.m_Address(0).Address1.Length > 50) Then
                addrOverflow = True
            End If

            If (Not String.IsNullOrEmpty(Me.m_Address(0).Address2)) AndAlso _
                (Me.m_Address(0).Address2.Length > 50) Then
                addrOverflow = True
            End If

            If (Not String.IsNullOrEmpty(Me.m_Address(0).Address3)) AndAlso _
                (Me.m_Address(0).Address3.Length > 50) Then
                addrOverflow = True
            End If

            If (Not String.IsNullOrEmpty(Me.m_Address(0).Address4)) AndAlso _
                (Me.m_Address(0).Address4.Length > 50) Then
                addrOverflow = True
            End If

            If (Not String.IsNullOrEmpty(Me.m_Address(0).Postcode)) AndAlso _
                (Me.m_Address(0).Postcode.Length > 50) Then
                addrOverflow = True
            End If

            If addrOverflow Then
                retFlag = True
                If strErrs.Length > 0 Then strErrs.Append(vbCrLf)
                strErrs.Append("Address lines have a max length of 50 characters in the Tax database - please amend and try again.")
            End If

            ' Assumes m_Person has at least one element.
            If (Not String.IsNullOrEmpty(Me.m_Person(0).NINO)) AndAlso _
                (Me.m_Person(0).NINO.Length > 15) Then
                If strErrs.Length > 0 Then strErrs.Append(vbCrLf)
                strErrs.Append("National Insurance Number has a max length of 15 characters in the Tax database - please amend and try again.")
            End If
        End If

        '''If errors then flag and return the string
        If strErrs.Length > 0 Then
            retFlag = False
            m_ErrorString = strErrs.ToString
        End If

        Return retFlag

    End Function

    ''' <summary>
    ''' Checks only that the client ID is at most 15 characters. m_ErrorString is written only on
    ''' failure and isn't cleared otherwise, so it should be read only after a False result.
    ''' </summary>
    Public Overloads Function ValidationOfTTRN1Params() As Boolean

        Dim strErrs As New System.Text.StringBuilder
        Dim retFlag As Boolean = True

        ''' The TRN1 import is error checking for TAX specific fields so that invalid data is not attempted
        If (Not String.IsNullOrEmpty(Me.m_ClientID)) AndAlso _
            (Me.m_ClientID.Length > 15) Then
            If strErrs.Length > 0 Then strErrs.Append(vbCrLf)
            strErrs.Append("The Client ID must not be greater than 15 characters")
            retFlag = False
        End If

        '''If errors then flag and return the string
        If strErrs.Length > 0 Then
            retFlag = False
            m_ErrorString = strErrs.ToString
        End If

        Return retFlag

    End Function
#End Region

End Class
