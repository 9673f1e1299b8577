' Removes a client's trust data from the TRUSTS database and builds the SQL that writes a client's
' reference and address details into a per-year return table for an SA100, SA800 or SA900
' assessment. OtherTableName picks that table: the prefix comes from m_Assessment and the year
' suffix from GetYear. GetYear caps the program version at the highest tax year stored for
' m_REPID, which it loads once through SelectMaxYear and caches in m_Year. The insert builders
' fill a parameter array owned by the caller and return SQL for the caller to run, while
' SA100SpecificUpdate runs its own statement.
Option Strict Off
Option Explicit On
Imports ADODB
Imports System.Text
Imports System.Data.Common

Partial Public Class clsProgramTAX
    Inherits absProgram

    ''' <summary>
    ''' Deletes every row for stTaxRec.irefno from the year-suffixed trust tables, then from a fixed
    ''' set of shared tables, and finally removes the PERSONS row itself. Child rows go first and
    ''' the PERSONS row goes last. dtFrom only limits the extra History delete, and bDelClient only
    ''' decides whether DeleteIFAttachments runs.
    ''' </summary>
    Private Sub DeleteTrustRecords(ByVal stTaxRec As stTaxRecord, ByVal dtFrom As Date, ByVal bDelClient As Boolean)

        Dim I As Integer
        Dim J As Integer
        Dim nIndex As Integer

        Dim strTblNames(31) As String

        Dim cmd As New ADODB.Command
        Dim rs As New ADODB.Recordset

        Dim sSql As String
        Dim Params(1) As DbParameter

        ' The year becomes the suffix of every per-year table name below, so it is capped at the
        ' current tax year. For example, sYear "2030" with a current tax year of 2024 gives nIndex
        ' 2024, and the tables end in "_2024".
        nIndex = Convert.ToInt32(stTaxRec.sYear)
        Dim LatestAllowedYear As Integer = Utility.GetTaxYear(Now.Date)

        If nIndex > LatestAllowedYear Then
            nIndex = LatestAllowedYear
            stTaxRec.sYear = LatestAllowedYear
        End If

        Try
            ' None of the deletes built by concatenation use parameters, so Nothing is passed for
            ' each of them.
            Params = Nothing

            For I = 1 To 12
                ' Str$ puts a leading space before a positive number, so Trim$ is needed to keep
                ' the name as "_TTRN3_" rather than "_TTRN 3_".
                sSql = "delete from [_TTRN" & Trim$(Str$(I)) & "_" & stTaxRec.sYear & "]"
                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)

                If I <= 4 Then
                    sSql = "delete from [_TTRD" & Trim$(Str$(I)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
                End If

                If I <= 2 Then
                    sSql = "delete from [_TPTN" & Trim$(Str$(I)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
                End If

                If I <= 2 Then
                    sSql = "delete from [_TUKP" & Trim$(Str$(I)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
                End If

                If I <= 5 Then
                    sSql = "delete from [_TFRG" & Trim$(Str$(I)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
                End If

                If I <= 8 Then
                    sSql = "delete from [_TCGN" & Trim$(Str$(I)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
                End If

                If I <= 2 Then
                    sSql = "delete from [_TNRD" & Trim$(Str$(I)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
                End If

                If I <= 2 Then
                    sSql = "delete from [_TCHT" & Trim$(Str$(I)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
                End If

                If I <= 1 Then
                    sSql = "delete from [_TPEN" & Trim$(Str$(I)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
                End If
            Next

            ' These fourteen tables share the Personno key column, and only slots 0 to 13 of the
            ' 32-slot array are filled and looped.
            strTblNames(0) = "RDE_TTRN"
            strTblNames(1) = "RDE_TTRD"
            strTblNames(2) = "RDE_TPEN"
            strTblNames(3) = "RDE_TCHT"
            strTblNames(4) = "WIZ_FPROP"
            strTblNames(5) = "WIZ_FRGN"
            strTblNames(6) = "TCRINFO"
            strTblNames(7) = "WIZTAXRELIEF"
            strTblNames(8) = "WIZ_Gain"
            strTblNames(9) = "WIZ_GENHANCE"
            strTblNames(10) = "WIZ_LPProp"
            strTblNames(11) = "Wiz_LP"
            strTblNames(12) = "RDE_Address"
            strTblNames(13) = "Temp"

            For J = 0 To 13
                sSql = "Delete from [" & strTblNames(J) & "]"
                sSql = sSql & " where [Personno] = " & stTaxRec.irefno.ToString
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
            Next J

            ' This second list reuses the same array with sixteen entries, slots 0 to 15. Slot 1
            ' (Person_Diary) is the only one keyed on Person_No, which the loop below handles.
            strTblNames(0) = "Notes"
            strTblNames(1) = "Person_Diary"
            strTblNames(2) = "PrintTable"
            strTblNames(3) = "History"
            strTblNames(4) = "IF_Attachments"
            strTblNames(5) = "Persons_Sections"
            strTblNames(6) = "R64-8"
            strTblNames(7) = "Status"
            strTblNames(8) = "R185"
            strTblNames(9) = "R185s"
            strTblNames(10) = "R185Est"
            strTblNames(11) = "R185Sett"
            strTblNames(12) = "ATTACHMENT"
            ' For 2009 the tax calculation tables have no year suffix, and every other year uses
            ' "TaxCalcC_<year>" and "TaxCalcCa_<year>".
            If nIndex = 2009 Then
                strTblNames(13) = "TaxCalcC"
                strTblNames(14) = "TaxCalcCa"
            Else
                strTblNames(13) = "TaxCalcC_" & stTaxRec.sYear
                strTblNames(14) = "TaxCalcCa_" & stTaxRec.sYear
            End If
            strTblNames(15) = "History"

            ' This runs before the loop that deletes the IF_Attachments rows for the client.
            If bDelClient = True Then
                DeleteIFAttachments(stTaxRec.irefno, clsClientM.TRUSTSConnectionString)
            End If

            For J = 0 To 15
                sSql = "Delete from [" & strTblNames(J) & "]"
                If J = 1 Then
                    sSql = sSql & " where [Person_No] = " & stTaxRec.irefno.ToString
                Else
                    sSql = sSql & " where [Personno] = " & stTaxRec.irefno.ToString
                End If

                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
                ' The last list entry also gets a parameterised delete limited to rows dated on or
                ' before dtFrom. This is the only place dtFrom is used.
                If J = 15 Then
                    Dim DelParams(1) As DbParameter
                    DelParams(0) = clsClientM.Parameter("@CLIENTREF", stTaxRec.irefno)
                    DelParams(1) = clsClientM.Parameter("@DELDATE", dtFrom)
                    sSql = "DELETE FROM [" & strTblNames(J) & "] WHERE personno = @CLIENTREF AND [Date] <= @DELDATE "
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, DelParams)
                End If
            Next J

            ' Other persons rows whose PREV_YEAR_REF points at this client are reset to 0 before
            ' the client's own row is deleted, so none of them are left pointing at the removed
            ' refno.
            sSql = "Update [PERSONS] Set [PREV_YEAR_REF] = 0 where [PREV_YEAR_REF] = " & stTaxRec.irefno.ToString
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)
            sSql = "delete from [persons] where [refno] = " & stTaxRec.irefno.ToString
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSql, Params)

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Maps an account type description to a code, ignoring letter case: an empty string gives 0;
    ''' "individual", "soletrader" or "sole trader" gives 1; and any other text, such as
    ''' "Partnership", gives 2. Type must not be Nothing, because ToLower is called on it.
    ''' </summary>
    Private Function AccType(ByVal Type As String) As Long

        AccType = 0
        Select Case Type.ToLower
            Case "" : AccType = 0
            Case "individual", "soletrader", "sole trader" : AccType = 1
            Case Else : AccType = 2
        End Select

    End Function

    ''' <summary>
    ''' Returns the per-year table that the SA-specific insert and update statements target. For
    ''' example, with m_Assessment "SA100", TAXVersion 2024 and a cached m_Year of 2023, the result
    ''' is "_TRN1_2023". SA900 takes its year from TRUSTSVersion instead. Any other assessment code
    ''' returns an empty string.
    ''' </summary>
    Private Function OtherTableName() As String

        Dim sTableName As String = String.Empty

        Select Case m_Assessment.ToLower
            Case "100", "sa100"
                sTableName = "_TRN1_" & GetYear(clsClientM.TAXVersion).ToString
            Case "800", "sa800"
                sTableName = "TR1_" & GetYear(clsClientM.TAXVersion).ToString
            Case "900", "sa900"
                sTableName = "_TTRN1_" & GetYear(clsClientM.TRUSTSVersion).ToString
        End Select

        Return sTableName
    End Function

    ''' <summary>
    ''' Returns the smaller of checkyear and m_Year. On the first call m_Year is 0, so it is loaded
    ''' from SelectMaxYear and kept for later calls. For example, checkyear 2024 with a stored
    ''' maximum of 2023 returns 2023, and checkyear 2022 returns 2022.
    ''' </summary>
    Private Function GetYear(ByVal checkyear As Long) As Long
        Dim result As Long = 0
        If m_Year = 0 Then
            m_Year = SelectMaxYear(m_REPID)
        End If
        If checkyear < m_Year Then
            result = checkyear
        Else
            result = m_Year
        End If
        Return result
    End Function

    ''' <summary>
    ''' Reads the highest TaxYear among persons rows for the given REPID. The m_REPID parameter here
    ''' hides the field of the same name.
    ''' </summary>
    Private Function SelectMaxYear(ByVal m_REPID As String) As Long
        Dim DR_MaxYear As DataRow = Nothing
        Dim result As Long
        Dim RepParams(0) As DbParameter
        RepParams(0) = clsClientM.Parameter("@REPID", m_REPID)
        ' SA100 and SA800 read the persons table on the TAX connection, SA900 on the TRUSTS one.
        ' An assessment outside these six codes leaves DR_MaxYear as Nothing, and the read below
        ' then fails.
        Select Case m_Assessment.ToLower
            Case "100", "sa100"
                DR_MaxYear = clsClientM.ExecuteFirstDataRow(clsClientM.TAXConnectionString, "Select max(TaxYear) as TAXYEAR from persons where Repid = @REPID", RepParams)
            Case "800", "sa800"
                DR_MaxYear = clsClientM.ExecuteFirstDataRow(clsClientM.TAXConnectionString, "Select max(TaxYear) as TAXYEAR from persons where Repid = @REPID", RepParams)
            Case "900", "sa900"
                DR_MaxYear = clsClientM.ExecuteFirstDataRow(clsClientM.TRUSTSConnectionString, "Select max(TaxYear) as TAXYEAR from persons where Repid = @REPID", RepParams)
        End Select
        ' When TAXYEAR converts to 0 through NzLong, the TAX version is returned instead, even for
        ' an SA900 assessment.
        If GlobalFunctions.NzLong(DR_MaxYear("TAXYEAR"), 0) <> 0 Then
            result = CLng(DR_MaxYear("TAXYEAR"))
        Else
            result = clsClientM.TAXVersion
        End If
        Return result
    End Function

    Private Function SA100SpecificInsert(ByVal pNewRefNo As Long, ByRef Params() As DbParameter) As String
        Dim sSQLIns As New StringBuilder
        Dim Vals As New StringBuilder
        sSQLIns.AppendFormat("INSERT INTO {0} (", OtherTableName)
        Vals.Append(" VALUES(")
        sSQLIns.Append("[PERSONNO], ")
        Vals.Append("@PNO, ")
        Params(0) = clsClientM.Parameter("@PNO", pNewRefNo)
        sSQLIns.Append("[UTR], ")
        Vals.Append("@UTR, ")
        ' Each optional value that is Nothing or empty is sent as String.Empty, so no string
        ' parameter carries Nothing.
        If String.IsNullOrEmpty(m_Company.UTR) Then
            Params(1) = clsClientM.Parameter("@UTR", String.Empty)
        Else
            Params(1) = clsClientM.Parameter("@UTR", m_Company.UTR)
        End If
        sSQLIns.Append("[Tax_Ref], ")
        Vals.Append("@TaxRef, ")
        ' The first person's NINO fills both Tax_Ref here and the NINO column at the end.
        If String.IsNullOrEmpty(m_Person(0).NINO) Then
            Params(2) = clsClientM.Parameter("@TaxRef", String.Empty)
        Else
            Params(2) = clsClientM.Parameter("@TaxRef", m_Person(0).NINO)
        End If
        sSQLIns.Append("[Office_Num], ")
        Vals.Append("@TaxDistrict, ")
        ' An empty tax district is stored as 0. Any other value goes through CLng, so non-numeric
        ' text raises an InvalidCastException before any SQL is built.
        If String.IsNullOrEmpty(m_TaxDistrict) Then
            Params(3) = clsClientM.Parameter("@TaxDistrict", 0)
        Else
            Params(3) = clsClientM.Parameter("@TaxDistrict", CLng(m_TaxDistrict))
        End If
        sSQLIns.Append("[REP_REF], ")
        Vals.Append("@REPREF, ")
        If String.IsNullOrEmpty(m_ClientID) Then
            Params(4) = clsClientM.Parameter("@REPREF", String.Empty)
        Else
            Params(4) = clsClientM.Parameter("@REPREF", m_ClientID)
        End If
        sSQLIns.Append("[EMP_REF], ")
        Vals.Append("@EMPREF, ")
        If String.IsNullOrEmpty(m_EmpRef) Then
            Params(5) = clsClientM.Parameter("@EMPREF", String.Empty)
        Else
            Params(5) = clsClientM.Parameter("@EMPREF", m_EmpRef)
        End If
        sSQLIns.Append("[AD1], ")
        Vals.Append("@AD1, ")
        ' The address fields come from the first address entry. The postcode is written to the AD5
        ' column.
        If String.IsNullOrEmpty(m_Address(0).Address1) Then
            Params(6) = clsClientM.Parameter("@AD1", String.Empty)
        Else
            Params(6) = clsClientM.Parameter("@AD1", m_Address(0).Address1)
        End If
        sSQLIns.Append("[AD2], ")
        Vals.Append("@AD2, ")
        If String.IsNullOrEmpty(m_Address(0).Address2) Then
            Params(7) = clsClientM.Parameter("@AD2", String.Empty)
        Else
            Params(7) = clsClientM.Parameter("@AD2", m_Address(0).Address2)
        End If
        sSQLIns.Append("[AD3], ")
        Vals.Append("@AD3, ")
        If String.IsNullOrEmpty(m_Address(0).Address3) Then
            Params(8) = clsClientM.Parameter("@AD3", String.Empty)
        Else
            Params(8) = clsClientM.Parameter("@AD3", m_Address(0).Address3)
        End If
        sSQLIns.Append("[AD4], ")
        Vals.Append("@AD4, ")
        If String.IsNullOrEmpty(m_Address(0).Address4) Then
            Params(9) = clsClientM.Parameter("@AD4", String.Empty)
        Else
            Params(9) = clsClientM.Parameter("@AD4", m_Address(0).Address4)
        End If
        sSQLIns.Append("[AD5], ")
        Vals.Append("@AD5, ")
        If String.IsNullOrEmpty(m_Address(0).Postcode) Then
            Params(10) = clsClientM.Parameter("@AD5", String.Empty)
        Else
            Params(10) = clsClientM.Parameter("@AD5", m_Address(0).Postcode)
        End If
        ' The last column and placeholder close their lists with ")" instead of ", ", which keeps
        ' both lists well formed.
        sSQLIns.Append("[NINO])")
        Vals.Append("@NINO)")
        If String.IsNullOrEmpty(m_Person(0).NINO) Then
            Params(11) = clsClientM.Parameter("@NINO", String.Empty)
        Else
            Params(11) = clsClientM.Parameter("@NINO", m_Person(0).NINO)
        End If
        sSQLIns.Append(Vals.ToString)
        Return sSQLIns.ToString

    End Function

    ''' <summary>
    ''' Updates the SA100 row keyed by pKey on the given connection and returns True on success. Any
    ''' exception is caught and reported only as False.
    ''' </summary>
    Private Function SA100SpecificUpdate(ByVal pKey As Long, ByVal pConStr As String) As Boolean
        Dim SQLUpd As New StringBuilder
        ' The array has slots 0 to 10, enough for the normal path, where @RefNo sits in slot 10.
        Dim Params(10) As DbParameter
        Dim bOk As Boolean = False
        ' GetSetting reads the pmdebugclientref value from the VB program settings store under
        ' "cm+", with 0 as the default. When it is 1, the array grows to twelve slots because
        ' REP_REF is also updated.
        If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
            ReDim Preserve Params(11)
        End If
        Try
            SQLUpd.AppendFormat("UPDATE {0} SET ", OtherTableName)
            SQLUpd.Append("[UTR] = @UTR, ")
            If String.IsNullOrEmpty(m_Company.UTR) Then
                Params(0) = clsClientM.Parameter("@UTR", String.Empty)
            Else
                Params(0) = clsClientM.Parameter("@UTR", m_Company.UTR)
            End If
            SQLUpd.Append("[Tax_Ref] = @TaxRef, ")
            If String.IsNullOrEmpty(m_Person(0).NINO) Then
                Params(1) = clsClientM.Parameter("@TaxRef", String.Empty)
            Else
                Params(1) = clsClientM.Parameter("@TaxRef", m_Person(0).NINO)
            End If
            SQLUpd.Append("[Office_Num] = @TaxDistrict, ")
            If String.IsNullOrEmpty(m_TaxDistrict) Then
                Params(2) = clsClientM.Parameter("@TaxDistrict", 0)
            Else
                Params(2) = clsClientM.Parameter("@TaxDistrict", CLng(m_TaxDistrict))
            End If
            SQLUpd.Append("[EMP_REF] = @EMPREF, ")
            If String.IsNullOrEmpty(m_EmpRef) Then
                Params(3) = clsClientM.Parameter("@EMPREF", String.Empty)
            Else
                Params(3) = clsClientM.Parameter("@EMPREF", m_EmpRef)
            End If
            SQLUpd.Append("[AD1] = @AD1, ")
            If String.IsNullOrEmpty(m_Address(0).Address1) Then
                Params(4) = clsClientM.Parameter("@AD1", String.Empty)
            Else
                Params(4) = clsClientM.Parameter("@AD1", m_Address(0).Address1)
            End If
            SQLUpd.Append("[AD2] = @AD2, ")
            If String.IsNullOrEmpty(m_Address(0).Address2) Then
                Params(5) = clsClientM.Parameter("@AD2", String.Empty)
            Else
                Params(5) = clsClientM.Parameter("@AD2", m_Address(0).Address2)
            End If
            SQLUpd.Append("[AD3] = @AD3, ")
            If String.IsNullOrEmpty(m_Address(0).Address3) Then
                Params(6) = clsClientM.Parameter("@AD3", String.Empty)
            Else
                Params(6) = clsClientM.Parameter("@AD3", m_Address(0).Address3)
            End If
            SQLUpd.Append("[AD4] = @AD4, ")
            If String.IsNullOrEmpty(m_Address(0).Address4) Then
                Params(7) = clsClientM.Parameter("@AD4", String.Empty)
            Else
                Params(7) = clsClientM.Parameter("@AD4", m_Address(0).Address4)
            End If
            SQLUpd.Append("[AD5] = @AD5, ")
            If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                Params(8) = clsClientM.Parameter("@AD5", String.Empty)
            Else
                Params(8) = clsClientM.Parameter("@AD5", m_Address(0).Postcode)
            End If
            ' This setting is read a second time here and must agree with the earlier resize. With
            ' the setting on, @CLIENTREF takes slot 10 and @RefNo moves to slot 11.
            If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                SQLUpd.Append("[NINO] = @NINO, ")
                If String.IsNullOrEmpty(m_Person(0).NINO) Then
                    Params(9) = clsClientM.Parameter("@NINO", String.Empty)
                Else
                    Params(9) = clsClientM.Parameter("@NINO", m_Person(0).NINO)
                End If
                ' The last assignment ends with a space instead of a comma, so WHERE follows a
                ' valid SET list on either path.
                SQLUpd.Append("[REP_REF] = @CLIENTREF ")
                If String.IsNullOrEmpty(m_ClientID) Then
                    Params(10) = clsClientM.Parameter("@CLIENTREF", String.Empty)
                Else
                    Params(10) = clsClientM.Parameter("@CLIENTREF", m_ClientID)
                End If
                SQLUpd.Append("WHERE [PERSONNO] = @RefNo")
                Params(11) = clsClientM.Parameter("@RefNo", pKey)
            Else
                SQLUpd.Append("[NINO] = @NINO ")
                If String.IsNullOrEmpty(m_Person(0).NINO) Then
                    Params(9) = clsClientM.Parameter("@NINO", String.Empty)
                Else
                    Params(9) = clsClientM.Parameter("@NINO", m_Person(0).NINO)
                End If
                SQLUpd.Append("WHERE [PERSONNO] = @RefNo")
                Params(10) = clsClientM.Parameter("@RefNo", pKey)
            End If
            clsClientM.ExecuteNonQueryWithReturnIdentity(pConStr, SQLUpd.ToString, Params)
            bOk = True
        Catch ex As Exception
            bOk = False
        End Try
        Return bOk

    End Function

    ''' <summary>
    ''' Builds the SA800 insert in the same paired-list way as the SA100 builder, but with SA800
    ''' column names and no NINO or EMP_REF. It fills Params slots 0 to 8, so the caller's array
    ''' needs at least nine elements.
    ''' </summary>
    Private Function SA800SpecificInsert(ByVal pNewRefNo As Long, ByRef Params() As DbParameter) As String
        Dim sSqlIns As New StringBuilder
        Dim Vals As New StringBuilder
        sSqlIns.AppendFormat("INSERT INTO {0} (", OtherTableName)
        Vals.Append(" VALUES(")
        sSqlIns.Append("[PERSONNO], ")
        Vals.Append("@PNO, ")
        Params(0) = clsClientM.Parameter("@PNO", pNewRefNo)

        ' SA800 stores the company UTR in its TaxRef column.
        sSqlIns.Append("[TaxRef], ")
        Vals.Append("@TAXREF, ")
        If String.IsNullOrEmpty(m_Company.UTR) Then
            Params(1) = clsClientM.Parameter("@TAXREF", String.Empty)
        Else
            Params(1) = clsClientM.Parameter("@TAXREF", m_Company.UTR)
        End If

        sSqlIns.Append("[Office_Num],")
        Vals.Append("@TaxDistrict, ")
        If String.IsNullOrEmpty(m_TaxDistrict) Then
            Params(2) = clsClientM.Parameter("@TaxDistrict", 0)
        Else
            Params(2) = clsClientM.Parameter("@TaxDistrict", CLng(m_TaxDistrict))
        End If

        ' The client ID goes into REF, where the SA100 table uses REP_REF.
        sSqlIns.Append("[REF], ")
        Vals.Append("@REPREF, ")
        If String.IsNullOrEmpty(m_ClientID) Then
            Params(3) = clsClientM.Parameter("@REPREF", String.Empty)
        Else
            Params(3) = clsClientM.Parameter("@REPREF", m_ClientID)
        End If

        ' The first address entry fills the ISS_ address columns.
        sSqlIns.Append("[ISS_AD1], ")
        Vals.Append("@AD1, ")
        If String.IsNullOrEmpty(m_Address(0).Address1) Then
            Params(4) = clsClientM.Parameter("@AD1", String.Empty)
        Else
            Params(4) = clsClientM.Parameter("@AD1", m_Address(0).Address1)
        End If

        sSqlIns.Append("[ISS_AD2], ")
        Vals.Append("@AD2, ")
        If String.IsNullOrEmpty(m_Address(0).Address2) Then
            Params(5) = clsClientM.Parameter("@AD2", String.Empty)
        Else
            Params(5) = clsClientM.Parameter("@AD2", m_Address(0).Address2)
        End If

        sSqlIns.Append("[ISS_AD3], ")
        Vals.Append("@AD3, ")
        If String.IsNullOrEmpty(m_Address(0).Address3) Then
            Params(6) = clsClientM.Parameter("@AD3", String.Empty)
        Else
            Params(6) = clsClientM.Parameter("@AD3", m_Address(0).Address3)
        End If

        sSqlIns.Append("[ISS_AD4], ")
        Vals.Append("@AD4, ")
        If String.IsNullOrEmpty(m_Address(0).Address4) Then
            Params(7) = clsClientM.Parameter("@AD4", String.Empty)
        Else
            Params(7) = clsClientM.Parameter("@AD4", m_Address(0).Address4)
        End If

        ' The postcode ends the column list, so ")" closes it before the VALUES clause is
        ' appended.
        sSqlIns.Append("[ISS_PCODE])")
        Vals.Append("@AD5)")
        If String.IsNullOrEmpty(m_Address(0).Postcode) Then
            Params(8) = clsClientM.Parameter("@AD5", String.Empty)
        Else
            Params(8) = clsClientM.Parameter("@AD5", m_Address(0).Postcode)
        End If
        sSqlIns.Append(Vals.ToString)

        Return sSqlIns.ToString
    End Function

End Class
