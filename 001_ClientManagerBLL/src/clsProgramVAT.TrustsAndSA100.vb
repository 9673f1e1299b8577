' Deletes a client's data from the year-suffixed and shared tables of the TRUSTS database, maps
' entity type text to a client type, and builds SQL for the assessment-specific row kept beside
' each person for SA100, SA800 and SA900. OtherTableName picks that table from m_Assessment and a
' year from GetYear. GetYear loads m_Year through SelectMaxYear on first use, so the table year
' stays fixed for the instance once read. SA100SpecificInsert and SA800SpecificInsert fill a
' caller-supplied parameter array by position and return INSERT text for the caller to run, while
' SA100SpecificUpdate builds and runs its UPDATE itself. Together they read m_Company,
' m_Person(0), m_Address(0), m_TaxDistrict, m_ClientID and m_EmpRef, which must be populated
' before any of them is called.
Imports System.Text
Imports System.Data.Common
Imports ClientManager_DAL
Imports System.Math
Imports ClientManager_BLL.enumEmailStatus
Imports ClientManager_BLL.clsGlobal
Imports System.Linq
Imports ClientManager_BLL.clsGlobalReports
Imports System.Net.Mail
Imports ClientManager_DAL.clsGlobalDALFuncs


Partial Public Class clsProgramVAT
    Inherits absProgram
    Implements iImportable

    'Tax Info


    Private Sub DeleteTrustRecords(ByVal stTaxRec As stTaxRecord, ByVal dtFrom As Date, ByVal bDelClient As Boolean)

        'declare variable
        Dim iTableInd As Int32
        Dim sSQLStmt As String

        Dim iArrInd As Int32
        Dim iTblsCnt As Int32
        Dim sTableName As String

        '.REV 1.1v201112261:
        Dim iCount As Int32
        Dim tblArray(31) As String
        Dim cmd As New ADODB.Command
        Dim rec As New ADODB.Recordset
        '.REV 1.5:
        Dim Params() As DbParameter
        ReDim Params(1)
        '.REV 1.7:
        Dim iTahUpperLimit As Int32
        Dim iCurrentTaxYear As Int32

        ' The requested year is capped at the current tax year before any table name is built.
        ' With sYear "2030" and a current tax year of 2024, both iCount and stTaxRec.sYear become
        ' 2024, so every suffixed table below is the _2024 one. A non-numeric sYear makes
        ' Convert.ToInt32 throw here, before the Try block is entered.
        iCount = Convert.ToInt32(stTaxRec.sYear)
        iCurrentTaxYear = Utility.GetTaxYear(Now.Date)
        If iCount > iCurrentTaxYear Then
            iCount = iCurrentTaxYear
            stTaxRec.sYear = iCurrentTaxYear
        End If

        Try
            ' Every statement in this method except the final History delete passes Nothing as its
            ' parameter array. The client number and year are concatenated straight into the SQL
            ' text instead, and the array sized just above is discarded.
            Params = Nothing
            ' Each table family has its own number of numbered tables, and each If below stops a
            ' family at its last index. _TTRN runs 1-12, _TCGN 1-8, _TFRG 1-5, _TTRD 1-4, _TPTN,
            ' _TUKP, _TNRD and _TCHT 1-2, and _TPEN only 1. For year 2016 and iTableInd 3, the
            ' loop deletes from [_TTRN3_2016], [_TTRD3_2016], [_TFRG3_2016] and [_TCGN3_2016].
            For iTableInd = 1 To 12
                ' Str gives a positive number a leading space, and Trim removes it, so index 1
                ' becomes "[_TTRN1_2016]" rather than "[_TTRN 1_2016]".
                sSQLStmt = "delete from " & _
                                    "[_TTRN" & Trim(Str(iTableInd)) & "_" & stTaxRec.sYear & "]"
                sSQLStmt = sSQLStmt & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                'Delete _TTRD Table
                If iTableInd <= 4 Then
                    sSQLStmt = "delete from " & _
                                        "[_TTRD" & Trim(Str(iTableInd)) & "_" & stTaxRec.sYear & "]"
                    sSQLStmt = sSQLStmt & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                End If
                If iTableInd <= 2 Then
                    sSQLStmt = "delete from " & _
                                    "[_TPTN" & Trim(Str(iTableInd)) & "_" & stTaxRec.sYear & "]"
                    sSQLStmt = sSQLStmt & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                End If

                If iTableInd <= 2 Then
                    sSQLStmt = "delete from " & _
                                    "[_TUKP" & Trim(Str(iTableInd)) & "_" & stTaxRec.sYear & "]"
                    sSQLStmt = sSQLStmt & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                End If
                If iTableInd <= 5 Then
                    sSQLStmt = "delete from " & _
                                        "[_TFRG" & Trim(Str(iTableInd)) & "_" & stTaxRec.sYear & "]"
                    sSQLStmt = sSQLStmt & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                End If

                'Delete from _TCGN Table
                If iTableInd <= 8 Then
                    sSQLStmt = "delete from [_TCGN" & Trim(Str(iTableInd)) & "_" & stTaxRec.sYear & "]"
                    sSQLStmt = sSQLStmt & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                End If
                If iTableInd <= 2 Then
                    sSQLStmt = "delete from [_TNRD" & Trim(Str(iTableInd)) & "_" & stTaxRec.sYear & "]"
                    sSQLStmt = sSQLStmt & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                End If
                If iTableInd <= 2 Then
                    sSQLStmt = "delete from " & _
                                    "[_TCHT" & Trim(Str(iTableInd)) & "_" & stTaxRec.sYear & "]"
                    sSQLStmt = sSQLStmt & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                End If


                If iTableInd <= 1 Then
                    sSQLStmt = "delete from " & _
                                    "[_TPEN" & Trim(Str(iTableInd)) & "_" & stTaxRec.sYear & "]"
                    sSQLStmt = sSQLStmt & " where [PERSONNO] = " & stTaxRec.irefno.ToString
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                End If

            Next


            ' These tables carry no year suffix and are cleared by client number alone. The first
            ' 14 slots of tblArray are used here and overwritten by the next batch.
            tblArray(0) = "RDE_TTRN"
            tblArray(1) = "RDE_TTRD"
            tblArray(2) = "RDE_TPEN"
            tblArray(3) = "RDE_TCHT"
            tblArray(4) = "WIZ_FPROP"
            tblArray(5) = "WIZ_FRGN"
            tblArray(6) = "TCRINFO"
            tblArray(7) = "WIZTAXRELIEF"
            tblArray(8) = "WIZ_Gain"
            tblArray(9) = "WIZ_GENHANCE"
            tblArray(10) = "WIZ_LPProp"
            tblArray(11) = "Wiz_LP"
            tblArray(12) = "RDE_Address"
            tblArray(13) = "Temp"

            For iTableInd = 0 To 13
                sSQLStmt = "Delete from [" & tblArray(iTableInd) & "]"
                sSQLStmt = sSQLStmt & " where [Personno] = " & stTaxRec.irefno.ToString
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
            Next

            ' The third batch reuses slots 0-15. Every table is matched on Personno except
            ' Person_Diary in slot 1, which the loop below matches on Person_No.
            tblArray(0) = "Notes"
            tblArray(1) = "Person_Diary"
            tblArray(2) = "PrintTable"
            tblArray(3) = "History"

            tblArray(4) = "IF_Attachments"
            tblArray(5) = "Persons_Sections"
            tblArray(6) = "R64-8"
            tblArray(7) = "Status"

            tblArray(8) = "R185"
            tblArray(9) = "R185s"
            tblArray(10) = "R185Est"
            tblArray(11) = "R185Sett"
            tblArray(12) = "ATTACHMENT"
            ' iCount holds the capped year, so the TaxCalc tables are named by it. Year 2009 uses
            ' the unsuffixed TaxCalcC and TaxCalcCa, while 2015 gives TaxCalcC_2015 and
            ' TaxCalcCa_2015.
            If iCount = 2009 Then
                tblArray(13) = "TaxCalcC"
                tblArray(14) = "TaxCalcCa"
            Else
                tblArray(13) = "TaxCalcC_" & stTaxRec.sYear
                tblArray(14) = "TaxCalcCa_" & stTaxRec.sYear
            End If
            ' History fills both slot 3 and slot 15. At slot 15 the loop runs the plain delete
            ' first and then the extra parameterised delete bounded by dtFrom.
            tblArray(15) = "History"

            ' Attachments are removed through clsProgramTAX only when the whole client is being
            ' deleted. This call runs before the loop below deletes the IF_Attachments rows.
            If bDelClient = True Then
                clsProgramTAX.DeleteIFAttachments(stTaxRec.irefno, clsClientM.TRUSTSConnectionString)
            End If

            For iTableInd = 0 To 15
                sSQLStmt = "Delete from [" & tblArray(iTableInd) & "]"
                If iTableInd = 1 Then
                    sSQLStmt = sSQLStmt & " where [Person_No] = " & stTaxRec.irefno.ToString
                Else
                    sSQLStmt = sSQLStmt & " where [Personno] = " & stTaxRec.irefno.ToString
                End If
                clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)
                If iTableInd = 15 Then
                    '.REV 2.3v201407111: 
                    Dim parms(1) As DbParameter
                    ' This is the one statement in the method that takes its values as parameters.
                    ' It deletes History rows for the client dated on or before dtFrom.
                    parms(0) = clsClientM.Parameter("@CLIENTREF", stTaxRec.irefno)
                    parms(1) = clsClientM.Parameter("@DELDATE", dtFrom)
                    sSQLStmt = "DELETE FROM [" & tblArray(iTableInd) & "] WHERE personno = @CLIENTREF AND [Date] <= @DELDATE "
                    clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, parms)
                End If
            Next


            ' set the previous link to 0
            sSQLStmt = "Update [PERSONS]" & _
               " Set [PREV_YEAR_REF] = 0" & _
               " where [PREV_YEAR_REF] = " & stTaxRec.irefno.ToString
            ' Persons rows that name this client as their previous-year record are reset to 0
            ' before the client's own row is removed. After this step, no remaining row links to
            ' the deleted refno.
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)


            'Delete from _Persons Table
            sSQLStmt = "delete from [persons] where [refno] = " & stTaxRec.irefno.ToString
            ' The persons row itself is deleted last, after all per-client tables above have been
            ' cleared.
            clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TRUSTSConnectionString, sSQLStmt, Params)

        Catch ex As System.Exception
            ' A failing statement ends the sequence at that point and the exception goes to the
            ' caller. Deletes that already ran are not undone by this method.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Returns the account type relevent to both TAX & TRUSTS database, based on the EntityType
    ''' </summary>
    ''' <param name="Type">the entity type</param>
    ''' <returns>ENUM Integer(0,1,2) based on type</returns>
    ''' <remarks>
    ''' 0 = All
    ''' 1 = Individuals (Sole Traders goes here)
    ''' 2 = Companies (Partnerships goes here)
    ''' </remarks>
    Private Function AccType(ByVal Type As String) As Int64
        Dim result As Int64 = 0
        ' Matching ignores case: "Sole Trader" becomes "sole trader" and maps to Individual, and
        ' an empty string gives 0. Any other non-empty text, such as "Partnership" or an
        ' unrecognised type, maps to Company. A Nothing Type throws on ToLower.
        Select Case Type.ToLower
            Case Is = ""
                result = 0
            Case Is = "individual", "soletrader", "sole trader"
                result = Client_Type.Individual
            Case Else
                result = Client_Type.Company
        End Select
        Return result
    End Function

    ''' <summary>
    ''' SA100 and SA800 take their year from TAXVersion, and SA900 from TRUSTSVersion. With
    ''' m_Assessment "SA100", TAXVersion 2017 and a cached m_Year of 2016, the result is
    ''' "_TRN1_2016". Any other assessment returns String.Empty, which the INSERT and UPDATE
    ''' builders place as the table name as it stands.
    ''' </summary>
    Private Function OtherTableName() As String
        Dim sRes As String = String.Empty

        Select Case m_Assessment.ToLower
            Case Is = "100", "sa100"
                sRes = "_TRN1_" & GetYear(clsClientM.TAXVersion).ToString
            Case Is = "800", "sa800"
                sRes = "TR1_" & GetYear(clsClientM.TAXVersion).ToString
            Case Is = "900", "sa900"
                sRes = "_TTRN1_" & GetYear(clsClientM.TRUSTSVersion).ToString
        End Select

        Return sRes
    End Function
    ''' <summary>
    ''' Returns checkyear when it is earlier than the cached m_Year, otherwise m_Year. With
    ''' m_Year 2016, checkyear 2015 gives 2015 and 2017 gives 2016. m_Year is loaded on first use,
    ''' before that comparison.
    ''' </summary>
    Private Function GetYear(ByVal checkyear As Int64) As Int64

        Dim iRes As Int64 = 0
        ' A zero m_Year means not yet loaded, so the lookup runs once per instance. Later changes
        ' to m_REPID or m_Assessment do not reload it.
        If m_Year = 0 Then
            m_Year = SelectMaxYear(m_REPID)
        End If
        If checkyear < m_Year Then
            iRes = checkyear
        Else
            iRes = m_Year
        End If

        Return iRes
    End Function
    Private Function SelectMaxYear(ByVal m_REPID As String) As Int64

        Dim dRow As DataRow = Nothing
        Dim iRes As Int64
        Dim parms(0) As DbParameter
        ' The parameter m_REPID shadows the field of the same name. A Nothing value is sent as an
        ' empty string, so the query then matches only rows whose Repid is empty.
        parms(0) = clsClientM.Parameter("@REPID", If(m_REPID, String.Empty))

        ' Both cases send the same query, SA100 and SA800 to the TAX database and SA900 to the
        ' TRUSTS database. Any other assessment leaves dRow Nothing, and reading it below throws.
        Select Case m_Assessment.ToLower
            Case Is = "100", "sa100", "800", "sa800"
                dRow = clsClientM.ExecuteFirstDataRow(clsClientM.TAXConnectionString, _
                                                      "Select max(TaxYear) as TAXYEAR from persons where Repid = @REPID", parms)
            Case Is = "900", "sa900"
                dRow = clsClientM.ExecuteFirstDataRow(clsClientM.TRUSTSConnectionString, _
                                                      "Select max(TaxYear) as TAXYEAR from persons where Repid = @REPID", parms)
        End Select

        ' max(TaxYear) returns NULL when no persons row matches the Repid; NzLong turns that into
        ' 0. In that case TAXVersion is used, and this fallback applies to SA900 as well.
        If GlobalFunctions.NzLong(dRow("TAXYEAR"), 0) <> 0 Then
            iRes = CLng(dRow("TAXYEAR"))
        Else
            iRes = clsClientM.TAXVersion
        End If


        Return iRes
    End Function
    Private Function SA100SpecificInsert(ByVal pNewRefNo As Int64, ByRef Params() As DbParameter) As String

        Dim sql0, sql1 As New StringBuilder


        sql0.AppendFormat("INSERT INTO {0} (", OtherTableName)
        sql1.Append(" VALUES(")

        sql0.Append("[PERSONNO], ")
        sql1.Append("@PNO, ")
        Params(0) = clsClientM.Parameter("@PNO", pNewRefNo)
        sql0.Append("[UTR], ")
        sql1.Append("@UTR, ")
        If String.IsNullOrEmpty(m_Company.UTR) Then
            Params(1) = clsClientM.Parameter("@UTR", String.Empty)
        Else
            Params(1) = clsClientM.Parameter("@UTR", m_Company.UTR)
        End If
        sql0.Append("[Tax_Ref], ")
        sql1.Append("@TaxRef, ")
        ' The person's NINO supplies both Tax_Ref here and the NINO column at the end. Missing
        ' text values are stored as empty strings rather than NULL.
        If String.IsNullOrEmpty(m_Person(0).NINO) Then
            Params(2) = clsClientM.Parameter("@TaxRef", String.Empty)
        Else
            Params(2) = clsClientM.Parameter("@TaxRef", m_Person(0).NINO)
        End If
        '["Tax_Ref"] [Office_Num] Table
        sql0.Append("[Office_Num], ")
        sql1.Append("@TaxDistrict, ")
        ' An empty tax district is stored as 0. Otherwise CLng converts the text, and non-numeric
        ' text throws InvalidCastException out of this method.
        If String.IsNullOrEmpty(m_TaxDistrict) Then
            Params(3) = clsClientM.Parameter("@TaxDistrict", 0)
        Else
            Params(3) = clsClientM.Parameter("@TaxDistrict", CLng(m_TaxDistrict))
        End If
        '"REP_REF]
        sql0.Append("[REP_REF], ")
        sql1.Append("@REPREF, ")
        If String.IsNullOrEmpty(m_ClientID) Then
            Params(4) = clsClientM.Parameter("@REPREF", String.Empty)
        Else
            Params(4) = clsClientM.Parameter("@REPREF", m_ClientID)
        End If
        '["REP_REF] [EMP_REF] Table
        sql0.Append("[EMP_REF], ")
        sql1.Append("@EMPREF, ")
        If String.IsNullOrEmpty(m_EmpRef) Then
            Params(5) = clsClientM.Parameter("@EMPREF", String.Empty)
        Else
            Params(5) = clsClientM.Parameter("@EMPREF", m_EmpRef)
        End If
        '[EMP_REF] [AD1]
        sql0.Append("[AD1], ")
        sql1.Append("@AD1, ")
        If String.IsNullOrEmpty(m_Address(0).Address1) Then
            Params(6) = clsClientM.Parameter("@AD1", String.Empty)
        Else
            Params(6) = clsClientM.Parameter("@AD1", m_Address(0).Address1)
        End If

        '[AD1] [AD2]
        sql0.Append("[AD2], ")
        sql1.Append("@AD2, ")
        If String.IsNullOrEmpty(m_Address(0).Address2) Then
            Params(7) = clsClientM.Parameter("@AD2", String.Empty)
        Else
            Params(7) = clsClientM.Parameter("@AD2", m_Address(0).Address2)
        End If
        '[AD2] [AD3]
        sql0.Append("[AD3], ")
        sql1.Append("@AD3, ")
        If String.IsNullOrEmpty(m_Address(0).Address3) Then
            Params(8) = clsClientM.Parameter("@AD3", String.Empty)
        Else
            Params(8) = clsClientM.Parameter("@AD3", m_Address(0).Address3)
        End If

        '[AD3] [AD4]
        sql0.Append("[AD4], ")
        sql1.Append("@AD4, ")
        If String.IsNullOrEmpty(m_Address(0).Address4) Then
            Params(9) = clsClientM.Parameter("@AD4", String.Empty)
        Else
            Params(9) = clsClientM.Parameter("@AD4", m_Address(0).Address4)
        End If

        '[AD4] [AD5]
        sql0.Append("[AD5], ")
        sql1.Append("@AD5, ")
        If String.IsNullOrEmpty(m_Address(0).Postcode) Then
            Params(10) = clsClientM.Parameter("@AD5", String.Empty)
        Else
            Params(10) = clsClientM.Parameter("@AD5", m_Address(0).Postcode)
        End If

        '[AD5] [NINO]
        sql0.Append("[NINO])")
        sql1.Append("@NINO)")

        If String.IsNullOrEmpty(m_Person(0).NINO) Then
            Params(11) = clsClientM.Parameter("@NINO", String.Empty)
        Else
            Params(11) = clsClientM.Parameter("@NINO", m_Person(0).NINO)
        End If

        sql0.Append(sql1.ToString)
        Return sql0.ToString

    End Function

    Private Function SA100SpecificUpdate(ByVal pKey As Int64, ByVal pConStr As String) As Boolean

        Dim SQL As New StringBuilder

        Dim Params() As DbParameter
        ' The default UPDATE binds 11 values, 0-10: nine column values, NINO and the key.
        ReDim Params(10)

        Dim IsOK As Boolean = False

        'Add in updating the primary client for partnerships and also the current client
        If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
            ' When the registry value read by GetSetting under "cm+", "controls",
            ' "pmdebugclientref" is 1, one more slot is added. REP_REF is then also set from
            ' m_ClientID. The setting defaults to 0, and the same check is repeated below to build
            ' the matching SQL.
            ReDim Preserve Params(11)
        End If

        ' Any exception inside this block is swallowed and reported only as a False result. This
        ' covers a non-numeric tax district, a missing m_Person(0) or m_Address(0), and a failed
        ' execution.
        Try
            SQL.AppendFormat("UPDATE {0} SET ", OtherTableName)
            '[UTR]
            SQL.Append("[UTR] = @UTR, ")
            If String.IsNullOrEmpty(m_Company.UTR) Then
                Params(0) = clsClientM.Parameter("@UTR", String.Empty)
            Else
                Params(0) = clsClientM.Parameter("@UTR", m_Company.UTR)
            End If

            '[Utr Tax_Ref]
            SQL.Append("[Tax_Ref] = @TaxRef, ")
            If String.IsNullOrEmpty(m_Person(0).NINO) Then
                Params(1) = clsClientM.Parameter("@TaxRef", String.Empty)
            Else
                Params(1) = clsClientM.Parameter("@TaxRef", m_Person(0).NINO)
            End If

            '[Tax_Ref Office_Num] 'Tax District
            SQL.Append("[Office_Num] = @TaxDistrict, ")
            If String.IsNullOrEmpty(m_TaxDistrict) Then
                Params(2) = clsClientM.Parameter("@TaxDistrict", 0)
            Else
                Params(2) = clsClientM.Parameter("@TaxDistrict", CLng(m_TaxDistrict))
            End If

            '[Office_Num] [EMP_REF]
            SQL.Append("[EMP_REF] = @EMPREF, ")
            If String.IsNullOrEmpty(m_EmpRef) Then
                Params(3) = clsClientM.Parameter("@EMPREF", String.Empty)
            Else
                Params(3) = clsClientM.Parameter("@EMPREF", m_EmpRef)
            End If

            'EMP_REF [AD1]
            SQL.Append("[AD1] = @AD1, ")
            If String.IsNullOrEmpty(m_Address(0).Address1) Then
                Params(4) = clsClientM.Parameter("@AD1", String.Empty)
            Else
                Params(4) = clsClientM.Parameter("@AD1", m_Address(0).Address1)
            End If

            '[AD1] [AD2]
            SQL.Append("[AD2] = @AD2, ")
            If String.IsNullOrEmpty(m_Address(0).Address2) Then
                Params(5) = clsClientM.Parameter("@AD2", String.Empty)
            Else
                Params(5) = clsClientM.Parameter("@AD2", m_Address(0).Address2)
            End If


            '[AD2] [AD3]
            SQL.Append("[AD3] = @AD3, ")
            If String.IsNullOrEmpty(m_Address(0).Address3) Then
                Params(6) = clsClientM.Parameter("@AD3", String.Empty)
            Else
                Params(6) = clsClientM.Parameter("@AD3", m_Address(0).Address3)
            End If


            '[AD3] [AD4]
            SQL.Append("[AD4] = @AD4, ")
            If String.IsNullOrEmpty(m_Address(0).Address4) Then
                Params(7) = clsClientM.Parameter("@AD4", String.Empty)
            Else
                Params(7) = clsClientM.Parameter("@AD4", m_Address(0).Address4)
            End If

            '[AD4] [AD5]
            SQL.Append("[AD5] = @AD5, ")
            If String.IsNullOrEmpty(m_Address(0).Postcode) Then
                Params(8) = clsClientM.Parameter("@AD5", String.Empty)
            Else
                Params(8) = clsClientM.Parameter("@AD5", m_Address(0).Postcode)
            End If


            '[AD5] [NINO]
            If GetSetting("cm+", "controls", "pmdebugclientref", 0) = 1 Then
                SQL.Append("[NINO] = @NINO, ")
                If String.IsNullOrEmpty(m_Person(0).NINO) Then
                    Params(9) = clsClientM.Parameter("@NINO", String.Empty)
                Else
                    Params(9) = clsClientM.Parameter("@NINO", m_Person(0).NINO)
                End If

                ' With the setting on, the statement ends "[NINO] = @NINO, [REP_REF] = @CLIENTREF
                ' WHERE [PERSONNO] = @RefNo" and uses 12 parameters. With it off, the statement
                ' ends "[NINO] = @NINO WHERE [PERSONNO] = @RefNo" and uses 11. Unlike the insert,
                ' the update leaves REP_REF untouched unless the setting is on.
                SQL.Append("[REP_REF] = @CLIENTREF ")
                If String.IsNullOrEmpty(m_ClientID) Then
                    Params(10) = clsClientM.Parameter("@CLIENTREF", String.Empty)
                Else
                    Params(10) = clsClientM.Parameter("@CLIENTREF", m_ClientID)
                End If

                SQL.Append("WHERE [PERSONNO] = @RefNo")
                Params(11) = clsClientM.Parameter("@RefNo", pKey)

            Else
                SQL.Append("[NINO] = @NINO ")
                If String.IsNullOrEmpty(m_Person(0).NINO) Then
                    Params(9) = clsClientM.Parameter("@NINO", String.Empty)
                Else
                    Params(9) = clsClientM.Parameter("@NINO", m_Person(0).NINO)
                End If

                SQL.Append("WHERE [PERSONNO] = @RefNo")
                Params(10) = clsClientM.Parameter("@RefNo", pKey)

            End If

            ' The statement runs against the connection string the caller passes in, not one
            ' chosen from m_Assessment. The caller must match that connection to the database
            ' OtherTableName's table lives in.
            clsClientM.ExecuteNonQueryWithReturnIdentity(pConStr, SQL.ToString, Params)
            IsOK = True

        Catch ex As Exception
            IsOK = False
        End Try

        Return IsOK

    End Function
    ''' <summary>
    ''' Params must hold at least 9 slots, 0-8, filled by position. The company UTR goes to TaxRef,
    ''' and the address goes to the ISS_ columns. No NINO or EMP_REF is written for this assessment.
    ''' </summary>
    Private Function SA800SpecificInsert(ByVal pNewRefNo As Int64, ByRef Params() As DbParameter) As String
        Dim sql0, sql1 As StringBuilder

        sql0 = New StringBuilder
        sql1 = New StringBuilder

        sql0.AppendFormat("INSERT INTO {0} (", OtherTableName)
        sql1.Append(" VALUES(")

        sql0.Append("[PERSONNO], ")
        sql1.Append("@PNO, ")
        Params(0) = clsClientM.Parameter("@PNO", pNewRefNo)

        '[PERSONNO] [TaxRef]
        sql0.Append("[TaxRef], ")
        sql1.Append("@TAXREF, ")
        If String.IsNullOrEmpty(m_Company.UTR) Then
            Params(1) = clsClientM.Parameter("@TAXREF", String.Empty)
        Else
            Params(1) = clsClientM.Parameter("@TAXREF", m_Company.UTR)
        End If

        '[TaxRef] [Office_Num]
        sql0.Append("[Office_Num],")

        sql1.Append("@TaxDistrict, ")
        ' As in the SA100 insert, an empty district becomes 0 and non-numeric text makes CLng
        ' throw out of this method.
        If String.IsNullOrEmpty(m_TaxDistrict) Then
            Params(2) = clsClientM.Parameter("@TaxDistrict", 0)
        Else
            Params(2) = clsClientM.Parameter("@TaxDistrict", CLng(m_TaxDistrict))
        End If

        '[Office_Num] [REF]
        sql0.Append("[REF], ")
        sql1.Append("@REF, ")
        If String.IsNullOrEmpty(m_ClientID) Then
            Params(3) = clsClientM.Parameter("@REF", String.Empty)
        Else
            Params(3) = clsClientM.Parameter("@REF", m_ClientID)
        End If

        '[REF] [ISS_AD1]
        sql0.Append("[ISS_AD1], ")
        sql1.Append("@AD1, ")
        If String.IsNullOrEmpty(m_Address(0).Address1) Then
            Params(4) = clsClientM.Parameter("@AD1", String.Empty)
        Else
            Params(4) = clsClientM.Parameter("@AD1", m_Address(0).Address1)
        End If

        '[ISS_AD1] [ISS_AD2]
        sql0.Append("[ISS_AD2], ")
        sql1.Append("@AD2, ")
        If String.IsNullOrEmpty(m_Address(0).Address2) Then
            Params(5) = clsClientM.Parameter("@AD2", String.Empty)
        Else
            Params(5) = clsClientM.Parameter("@AD2", m_Address(0).Address2)
        End If

        '[ISS_AD2] [ISS_AD3]
        sql0.Append("[ISS_AD3], ")
        sql1.Append("@AD3, ")
        If String.IsNullOrEmpty(m_Address(0).Address3) Then
            Params(6) = clsClientM.Parameter("@AD3", String.Empty)
        Else
            Params(6) = clsClientM.Parameter("@AD3", m_Address(0).Address3)
        End If

        '[ISS_AD3] [ISS_AD4]
        sql0.Append("[ISS_AD4], ")
        sql1.Append("@AD4, ")
        If String.IsNullOrEmpty(m_Address(0).Address4) Then
            Params(7) = clsClientM.Parameter("@AD4", String.Empty)
        Else
            Params(7) = clsClientM.Parameter("@AD4", m_Address(0).Address4)
        End If

        '[ISS_AD4] [ISS_PCODE]
        sql0.Append("[ISS_PCODE])")
        sql1.Append("@AD5)")
        If String.IsNullOrEmpty(m_Address(0).Postcode) Then
            Params(8) = clsClientM.Parameter("@AD5", String.Empty)
        Else
            Params(8) = clsClientM.Parameter("@AD5", m_Address(0).Postcode)
        End If

        sql0.Append(sql1.ToString)
        Return sql0.ToString

    End Function


End Class
