' Deletes one client's data for one tax year from the tax database and records a count line in
' m_sInfo for every statement that removed rows. DeleteTaxRecords works in a fixed order: numbered
' year-suffixed tables first, then fixed wizard tables, then general tables that Checktable
' accepts, then partner links and finally the persons row. When bDelClient is set, it also calls
' DeleteIFAttachments to clear attachment folders on disk. DeleteTrusts looks up the trusts linked
' to a client through SA900 service instances. It passes each of their tax records to
' DeleteTrustRecords. All statements go through clsClientM against TAXConnectionString.
Imports System.IO

Partial Public Class clsProgramTAX
    Inherits absProgram
    Implements iImportable


    ''' <summary>
    ''' The year in stTaxRec.sYear picks the tables and suffixes to use, and bCustom gates which
    ''' numbered tables exist for that year. irefno is the person number in every WHERE clause.
    ''' dtFrom is used only for the History date-limited delete. bDelClient adds attachment-folder
    ''' removal and GUID-based partner removal.
    ''' </summary>
    Friend Sub DeleteTaxRecords(ByVal stTaxRec As stTaxRecord, dtFrom As Date, bDelClient As Boolean)
        Dim iReturn As Integer
        Dim iloop As Integer
        ' Holds 37 slots and is reused for both table-name lists below; the second list fills
        ' indices 0 to 33.
        Dim aTables(36) As String
        Dim i As Integer
        Dim sSql As String
        ' Set to Nothing before use, so every statement built by concatenation runs without
        ' parameters.
        Dim pParams(1) As System.Data.Common.DbParameter
        Dim pParams1() As System.Data.Common.DbParameter
        ' Holds the numeric tax year despite its name; all the year cut-offs in the loop compare
        ' against it.
        Dim bCustom As Integer
        ' Reset here so m_sInfo only describes this call's deletions.
        m_sInfo = ""
        Try
            pParams = Nothing
            ' Convert.ToInt32 throws if sYear is not numeric, and the Catch below passes that
            ' exception on before anything is deleted.
            bCustom = Convert.ToInt32(stTaxRec.sYear)
            Dim bCurrentTaxYear As Integer = Utility.GetTaxYear(Now.Date)
            ' A requested year later than the one Utility.GetTaxYear gives for today is clamped to
            ' that year. The capped value is written back into sYear, so every table suffix built
            ' below uses it. For example, asking for 2030 when the current tax year is 2024
            ' deletes from the _2024 tables.
            If bCustom > bCurrentTaxYear Then
                bCustom = bCurrentTaxYear
                stTaxRec.sYear = bCurrentTaxYear
            End If
            ' Each pass n from 1 to 8 deletes from the tables numbered n. The nested If blocks
            ' below narrow the set as n grows, so low numbers touch the most tables.
            For iloop = 1 To 8
                ' Tables _TRN7 and _TRN8 are only touched for years after 2012. For example, year
                ' 2012 deletes _TRN1 to _TRN6, while 2013 deletes all eight.
                If Not (bCustom <= 2012 And (iloop = 7 Or iloop = 8)) Then
                    ' Str puts a leading space before a positive number and Trim removes it. So
                    ' pass 3 with year 2015 produces [_TRN3_2015].
                    sSql = "delete from [_TRN" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                    iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                    ' Only statements that actually removed rows add a line to m_sInfo, so tables
                    ' with no matching rows stay silent.
                    If iReturn > 0 Then
                        m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from _TRN" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                    End If
                End If
                ' Passes 6 and 7 delete from the PS and PF tables instead of TR. As a result, TR
                ' is only hit for numbers 1 to 5 and 8.
                If iloop = 6 Or iloop = 7 Then
                    sSql = "delete from [PS" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                    iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                    If iReturn > 0 Then
                        m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [PS" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                    End If
                    sSql = "delete from [PF" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                    iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                    If iReturn > 0 Then
                        m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [PF" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                    End If
                Else
                    sSql = "delete from [TR" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                    iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                    If iReturn > 0 Then
                        m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [TR" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                    End If
                End If
                ' The nested bounds give this coverage: _FRG and _SEF for 1 to 6; _ADD, _PTF, PT
                ' and FR for 1 to 4; _CGN and _NRD for 1 to 3; and the ten tables from _EMP to PSI
                ' for 1 and 2.
                If iloop <= 6 Then
                    sSql = "delete from [_FRG" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                    iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                    If iReturn > 0 Then
                        m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_FRG" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                    End If
                    sSql = "delete from [_SEF" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                    iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                    If iReturn > 0 Then
                        m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_SEF" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                    End If
                    If iloop <= 4 Then
                        sSql = "delete from [_ADD" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                        sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                        iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                        If iReturn > 0 Then
                            m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_ADD" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                        End If
                        sSql = "delete from [_PTF" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                        sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                        iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                        If iReturn > 0 Then
                            m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_PTF" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                        End If
                        sSql = "delete from [PT" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                        sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                        iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                        If iReturn > 0 Then
                            m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [PT" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                        End If
                        sSql = "delete from [FR" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                        sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                        iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                        If iReturn > 0 Then
                            m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [FR" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                        End If
                        If iloop <= 3 Then
                            ' _CGN3 is skipped for years before 2017, while _CGN1 and _CGN2 are
                            ' deleted for every year.
                            If Not (bCustom < 2017 And iloop = 3) Then
                                sSql = "delete from [_CGN" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_CGN" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                            End If
                            ' _NRD3 is skipped for years before 2009, while _NRD1 and _NRD2 are
                            ' deleted for every year.
                            If Not (bCustom < 2009 And iloop = 3) Then
                                sSql = "delete from [_NRD" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_NRD" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                            End If
                            If iloop <= 2 Then
                                sSql = "delete from [_EMP" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_EMP" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                sSql = "delete from [_MNS" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_MNS" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                sSql = "delete from [_PTS" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_PTS" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                sSql = "delete from [_SES" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_SES" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                sSql = "delete from [_TCS" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_TCS" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                sSql = "delete from [_TRS" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_TRS" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                sSql = "delete from [_UKP" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_UKP" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                sSql = "delete from [LP" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [LP" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                sSql = "delete from [CG" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [CG" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                sSql = "delete from [PSI" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                If iReturn > 0 Then
                                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [PSI" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                End If
                                ' _CHT1 is the only table with this cut-off. It is deleted only on
                                ' pass 1 and only for years up to 2011.
                                If iloop <= 1 AndAlso bCustom <= 2011 Then
                                    sSql = "delete from [_CHT" & Trim(Str(iloop)) & "_" & stTaxRec.sYear & "]"
                                    sSql = sSql & " where [PERSONNO] = " & stTaxRec.irefno
                                    iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                                    If iReturn > 0 Then
                                        m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [_CHT" + Trim(Str(iloop)) + "_" + stTaxRec.sYear + "]" & vbCrLf
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next

            ' These 24 names carry no year suffix and are not checked with Checktable, so each
            ' delete runs regardless of the year being removed. All of them match on [Personno].
            aTables(0) = "RDE_ADD"
            aTables(1) = "RDE_EMP"
            aTables(2) = "RDE_MNS"
            aTables(3) = "RDE_SEF"
            aTables(4) = "RDE_SES"
            aTables(5) = "RDE_TRN"

            aTables(6) = "WizTaxRelief"
            aTables(7) = "Wiz_Empr"
            aTables(8) = "Wiz_FProp"
            aTables(9) = "Wiz_Frgn"
            aTables(10) = "Wiz_Gain"
            aTables(11) = "Wiz_Genhance"
            aTables(12) = "Wiz_Header"
            aTables(13) = "Wiz_Intr"
            aTables(14) = "Wiz_Lp"
            aTables(15) = "Wiz_LPProp"
            aTables(16) = "Wiz_NIC"
            aTables(17) = "Wiz_Prop"
            aTables(18) = "Wiz_Semp"
            aTables(19) = "Wiz_Shs"
            aTables(20) = "Wiz_Trusts"
            aTables(21) = "Wiz_Veh"
            aTables(22) = "Wiz_Transactions"
            aTables(23) = "WIZ_TAXREDUCTION"
            ' The bound 23 must match the last index filled above. Adding a name means raising
            ' both the assignment index and this bound.
            For i = 0 To 23
                sSql = "Delete from [" & aTables(i) & "]"
                sSql = sSql & " where [Personno] = " & stTaxRec.irefno
                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                If iReturn > 0 Then
                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [" + aTables(i) + "]" & vbCrLf
                End If
            Next

            ' The same array is refilled, so indices 0 to 23 are overwritten and 24 to 33 are new.
            ' The loop bound of 33 below must track the last entry.
            aTables(0) = "Notes"
            aTables(1) = "Person_Diary"
            aTables(2) = "Summary"
            aTables(3) = "Attachment"
            aTables(4) = "EventGains"
            aTables(5) = "AllowTotals"
            aTables(6) = "CapAllow"
            aTables(7) = "SA303"
            aTables(8) = "AccountingPeriods"
            aTables(9) = "PaymentsOnAccount"
            aTables(10) = "PrintTable"
            ' Only the TaxCalc tables in this list take the year suffix, so they are the
            ' year-specific part of the second list.
            aTables(11) = "TaxCalcC_" + stTaxRec.sYear
            aTables(12) = "TaxCalcCa_" + stTaxRec.sYear
            aTables(13) = "TaxCalcCb_" + stTaxRec.sYear
            aTables(14) = "TaxCalcCc_" + stTaxRec.sYear
            aTables(15) = "TaxCalcCd_" + stTaxRec.sYear
            aTables(16) = "TaxCalcCaa_" + stTaxRec.sYear
            aTables(17) = "TaxCalcCe_" + stTaxRec.sYear
            aTables(18) = "ASSETS"
            aTables(19) = "CAPALLOW_POOL"
            aTables(20) = "POOL_SUMMARY"
            aTables(21) = "TCRINFO"
            aTables(22) = "STATUS"
            aTables(23) = "R64-8"
            aTables(24) = "R40"
            aTables(25) = "R40_09"
            aTables(26) = "PARTNERS"
            aTables(27) = "ADDDIVIDENDS"
            aTables(28) = "ADDDIVIDENDS_NEW"
            aTables(29) = "AIA_DETAILS"
            aTables(30) = "ReturnError"
            aTables(31) = "TransferLog"
            aTables(32) = "R40_2018"
            aTables(33) = "History"
            For i = 0 To 33
                ' A name for which Checktable returns False is skipped entirely, with no statement
                ' run and no message added.
                If Checktable(aTables(i)) Then
                    sSql = "Delete from [" & aTables(i) & "]"
                    ' The key column differs by table: Person_Diary (index 1) uses [Person_No],
                    ' ReturnError (index 30) uses [RefNo], and every other table uses [Personno].
                    ' Reordering the list means moving these index checks with it.
                    If i = 1 Then
                        sSql = sSql & " where [Person_No] = " & stTaxRec.irefno
                    ElseIf i = 30 Then
                        sSql = sSql & " where [RefNo] = " & stTaxRec.irefno
                    Else
                        sSql = sSql & " where [Personno] = " & stTaxRec.irefno
                    End If
                    iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
                    If iReturn > 0 Then
                        m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [" + aTables(i) + "]" & vbCrLf
                    End If

                    ' For History only, a second statement follows the Personno delete. It binds
                    ' the client number and dtFrom as parameters and targets rows whose [Date] is
                    ' on or before dtFrom. Its result is discarded and nothing is logged for it.
                    If i = 33 Then 'very important just leave it.
                        ReDim pParams1(1)
                        pParams1(0) = clsClientM.Parameter("@CLIENTREF", stTaxRec.irefno)
                        pParams1(1) = clsClientM.Parameter("@DELDATE", dtFrom)
                        sSql = "DELETE FROM [" & aTables(i) & "] WHERE personno = @CLIENTREF AND [Date] <= @DELDATE "
                        clsClientM.ExecuteNonQueryWithReturnIdentity(clsClientM.TAXConnectionString, sSql, pParams1)
                    End If
                End If
            Next

            ' Attachment folders on disk are only removed when the whole client is being deleted,
            ' not when just one year is cleared.
            If bDelClient Then
                DeleteIFAttachments(stTaxRec.irefno, clsClientM.TAXConnectionString)
            End If

            ' Other persons rows that hold this client's number in [2006ref] are reset to 0, so
            ' they stop referring to the persons row deleted at the end. This update is not
            ' logged.
            sSql = "Update [PERSONS] Set [2006ref] = 0 where [2006ref] = " & stTaxRec.irefno
            iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)

            ' Partners rows keyed on this person are removed here even though PARTNERS also
            ' appears in the Checktable list above. Any such rows are gone by this point, so this
            ' delete usually finds none.
            sSql = "delete from [partners] where [personno] = " & stTaxRec.irefno
            iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
            If iReturn > 0 Then
                m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [Partners]" & vbCrLf
            End If

            If bDelClient Then
                ' Delete partner from other user's database
                sSql = "delete from [partners] where [part_repid] = @PARTREPID"
                ' This delete matches the client's GUID (sGUID) in [part_repid] and binds it as a
                ' parameter, rather than matching on the person number.
                iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, New System.Data.Common.DbParameter() {clsClientM.Parameter("@PARTREPID", stTaxRec.sGUID)})
                If iReturn > 0 Then
                    m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [Partners]" & vbCrLf
                End If
            End If
            ' The persons row is removed last, after every table keyed on this person number has
            ' been cleared.
            sSql = "delete from [persons] where [refno] = " & stTaxRec.irefno
            iReturn = clsClientM.ExecuteNonQuery(clsClientM.TAXConnectionString, sSql, pParams)
            If iReturn > 0 Then
                m_sInfo = m_sInfo + iReturn.ToString() + " records deleted from [Persons]" & vbCrLf
            End If

        Catch ex As Exception
            ' Statements run as separate calls with no surrounding transaction here. A failure
            ' part-way leaves earlier deletes in place, and m_sInfo lists only those that
            ' completed.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Shared, so it needs no instance. It reads the attachment folders recorded in IF_ATTACHMENTS
    ''' for the person and clears them on disk. The IF_ATTACHMENTS rows themselves are not deleted
    ''' here.
    ''' </summary>
    Friend Shared Sub DeleteIFAttachments(ByVal iref As Integer, ByVal sConn As String)
        ' The person number is concatenated into the SQL, so the empty parameter array passed to
        ' ExecuteTable carries nothing.
        Dim sSQL As String = "SELECT attachfolder, attachfilename FROM IF_ATTACHMENTS WHERE personno = " & iref.ToString
        Dim ControlDataTable As DataTable = clsClientM.ExecuteTable(sConn, sSQL, {})
        ' A Nothing result or an empty table skips the loop, leaving nothing to delete.
        If ControlDataTable IsNot Nothing AndAlso ControlDataTable.Rows.Count > 0 Then
            For Each dr As DataRow In ControlDataTable.Rows
                ' Folders listed in the table but already missing from disk are skipped.
                If Directory.Exists(dr("attachfolder")) Then
                    ' Only PDF files in the folder are passed to Utility.DeleteFilesGDPR. Files of
                    ' other types stay behind.
                    Utility.DeleteFilesGDPR(dr("attachfolder"), "*.pdf", False)
                    Try
                        ' Directory.Delete without the recursive flag fails on a non-empty folder.
                        ' The empty Catch then swallows that failure, so a folder still holding
                        ' non-PDF files or subfolders is left in place silently.
                        Directory.Delete(dr("attachfolder"))
                    Catch ex As Exception
                    End Try
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Deletes the tax records of every trust linked to the client through its SA900 services,
    ''' passing dtFrom and bDelClient through to each record. Returns True when at least one record
    ''' has been deleted.
    ''' </summary>
    Public Function DeleteTrusts(lref As Long, dtFrom As Date, bDelClient As Boolean) As Boolean
        ' TaxRec collects each record built below but is not used once the loop ends.
        Dim TaxRec As New List(Of stTaxRecord)
        Dim lstService As Generic.List(Of clsService)
        Dim dtTaxRecords As DataTable
        Dim strRecord As stTaxRecord
        ' Holds the trust GUIDs already processed, so a trust reached through several SA900
        ' service instances is handled only once.
        Dim existingList As New List(Of String)

        ' Only service instances of type SA900 for this client are examined. A Nothing result
        ' skips everything, and the function returns its default of False.
        lstService = clsServiceManager.GetServiceInstancesByRefNo(lref, "SA900")
        If lstService IsNot Nothing Then
            For Each serv As clsService In lstService
                With serv.GUIDs
                    ' The trust's GUID is added to existingList only after one of its records has
                    ' been processed. A trust with no matching records can therefore be looked up
                    ' again when another service points at it.
                    If existingList.Contains(.Trusts) = False Then
                        ' GetTaxRecord is called with the trust GUID, the SA900 code and dtFrom.
                        ' Each returned row must supply refno, repid and taxyear.
                        dtTaxRecords = GetTaxRecord(.Trusts, "SA900", dtFrom)
                        If dtTaxRecords IsNot Nothing AndAlso dtTaxRecords.Rows.Count > 0 Then
                            For di As Integer = 0 To dtTaxRecords.Rows.Count - 1
                                Try
                                    ' strRecord is reused across rows, and all three fields are
                                    ' overwritten each time before it is passed on.
                                    strRecord.irefno = dtTaxRecords(di)("refno")
                                    strRecord.sGUID = dtTaxRecords(di)("repid").ToString
                                    strRecord.sYear = dtTaxRecords(di)("taxyear").ToString
                                    TaxRec.Add(strRecord)
                                    ' DeleteTrustRecords receives the same dtFrom and bDelClient
                                    ' values this function was given.
                                    DeleteTrustRecords(strRecord, dtFrom, bDelClient)
                                    ' Assigning to the function name sets the return value. It
                                    ' becomes True once DeleteTrustRecords has returned for one
                                    ' record and stays True.
                                    DeleteTrusts = True
                                    ' The trust GUID is appended once per record, so a trust with
                                    ' several rows appears several times. Contains only needs one
                                    ' entry to skip it later.
                                    existingList.Add(.Trusts)

                                Catch ex As Exception
                                    ' Any exception is passed on, which stops processing of the
                                    ' remaining rows and trusts. Records already handled stay
                                    ' deleted.
                                    Throw ex
                                End Try
                            Next
                        End If

                    End If

                End With

            Next
        End If
    End Function


End Class
