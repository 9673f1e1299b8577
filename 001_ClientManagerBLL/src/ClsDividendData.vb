' Reads and writes dividend declarations, and the per-member allocations that split them, through
' the Dac data layer. A dividend row is loaded into a ClsDividend.DividendPaid with null dates
' turned into the marker string 01/01/1700. The insert and update methods turn that marker back
' into a database null, so it must round-trip unchanged. GetMembersWhoHoldDividend builds the
' allocation list in three steps: it calls CalculateBaseRate for the rate per share, queries the
' qualifying holdings, then merges in any MemberAllocation rows already saved for that dividend.
' Saved rows keep their own Refno, while new ones get Refno -1 because no MemberAllocation row
' exists for them yet.
Imports System.Text
Imports DAC_DAL

Public Class ClsDividendData

    ''' <summary>
    ''' Set by each CalculateBaseRate call to the dividend's TotalRate, so it holds the value from
    ''' the most recent call only.
    ''' </summary>
    Dim dTotalAmount As Double

    ''' <summary>
    ''' Returns every Dividends row for one client; any failure is rethrown to the caller.
    ''' </summary>
    Public Function GetDividendsByClient(ByVal lRefno As Long) As DataTable

        Dim ldt As DataTable = Nothing
        Try
            ldt = Dac.ExecDataReader("Select * From Dividends where client_no =" & lRefno, False)
        Catch ex As Exception
            Throw (ex)
        End Try

        Return ldt

    End Function

    ''' <summary>
    ''' Runs the same query as the overload above, but does not throw: on failure the handler is
    ''' called, pErrored is set to True and Nothing is returned, so callers must check the flag or
    ''' the result before use.
    ''' </summary>
    Public Function GetDividendsByClient(ByVal lRefno As Long, ByRef pErrored As Boolean) As DataTable

        Dim ldt As DataTable = Nothing
        Try
            ldt = Dac.ExecDataReader("Select * From Dividends where client_no =" & lRefno, False)
            pErrored = False
        Catch ex As Exception
            ldt = Nothing
            pErrored = True
            clsExceptionHandler.HandleException(ex, "ClsDivDate.GetDividendsByClient")
        End Try

        Return ldt

    End Function


    Public Function GetSecretarysForSign(ByVal Lclient As Long) As DataTable
        ' Returns the company's officers whose OfficerTypeID is between 1 and 3 inclusive;
        ' DISTINCT collapses a person listed more than once to a single name.
        Return Dac.ExecDataReader(String.Format("SELECT DISTINCT CVOfficers.PersonName FROM CVOfficers WHERE (CVOfficers.CompanyID = {0} AND (CVOfficers.OfficerTypeID BETWEEN 1 and 3))", Lclient), False)
    End Function


    Public Function GetDividendsByRefno(ByVal lRefno As Long) As ClsDividend.DividendPaid
        ' When no row matches, this freshly created, unfilled DividendPaid is returned rather than
        ' Nothing.
        Dim cl As New ClsDividend.DividendPaid
        Dim ldr As DataRow


        Dim ldt As DataTable = Dac.ExecDataReader("Select * From Dividends where refno =" & lRefno, False)
        Try
            If ldt.Rows.Count > 0 Then
                ' Refno identifies one dividend, so only the first row is read.
                ldr = ldt(0)
                cl = ConvertRowtoclass(ldr)
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
        Return cl
    End Function
    ''' <summary>
    ''' Copies one Dividends row into a DividendPaid and replaces nulls with defaults: dates become
    ''' 01/01/1700, rates and type become 0, and text fields become empty strings. Refno and
    ''' Client_No are copied without a null check.
    ''' </summary>
    Private Function ConvertRowtoclass(ByVal drow As DataRow) As ClsDividend.DividendPaid
        Dim cdata As New ClsDividend.DividendPaid
        Try
            cdata.Refno = drow("refno")
            cdata.ClientNo = drow("Client_No")
            If IsDBNull(drow("PaymentDate")) Then
                ' When saving, the marker is compared as the exact string 01/01/1700, so it must
                ' be written in this form.
                cdata.PaymentDate = "01/01/1700"
            Else
                cdata.PaymentDate = drow("PaymentDate")
            End If
            If IsDBNull(drow("Holdersat")) Then
                cdata.Holdexdate = "01/01/1700"
            Else
                cdata.Holdexdate = drow("Holdersat")
            End If
            If IsDBNull(drow("TaxRate")) Then
                cdata.TaxRate = 0
            Else
                cdata.TaxRate = drow("TaxRate")
            End If
            If IsDBNull(drow("TotalRate")) Then
                cdata.TotalRate = 0
            Else
                cdata.TotalRate = drow("TotalRate")
            End If
            If IsDBNull(drow("DividendType")) Then
                cdata.ldivtype = 0
            Else
                cdata.ldivtype = drow("DividendType")
            End If
            If IsDBNull(drow("DescriptionofDiv")) Then
                cdata.DescriptionofDiv = ""
            Else
                cdata.DescriptionofDiv = drow("DescriptionofDiv")
            End If
            If IsDBNull(drow("Signedby")) Then
                cdata.Signedby = ""
            Else
                cdata.Signedby = drow("Signedby")
            End If
            If IsDBNull(drow("ExtraText")) Then
                cdata.ExtraText = ""
            Else
                cdata.ExtraText = drow("ExtraText")
            End If
        Catch ex As Exception
            Throw (ex)
        End Try
        Return cdata
    End Function
    Public Sub UpdateDividendAllocationDetailsByRefno(ByVal cdata As ClsDividend.DividendPaid, ByVal lrefno As Long)
        Try

            ' Ten parameters, indices 0 to 9. The array order follows the placeholder order in the
            ' UPDATE statement, so keep the two in step when adding a column.
            Dim prame(9) As Common.DbParameter
            prame(0) = Dac.Parameter("@DividendType", cdata.ldivtype)
            prame(1) = Dac.Parameter("@Client_No", cdata.ClientNo)
            prame(2) = Dac.Parameter("@TaxRate", cdata.TaxRate)
            prame(3) = Dac.Parameter("@TotalRate", cdata.TotalRate)
            ' Turns the null-date marker set by ConvertRowtoclass back into a database null, so a
            ' missing date survives a load-and-save unchanged.
            If cdata.PaymentDate = "01/01/1700" Then
                prame(4) = Dac.Parameter("@PaymentDate", DBNull.Value)
            Else
                prame(4) = Dac.Parameter("@PaymentDate", cdata.PaymentDate)
            End If
            If cdata.Holdexdate = "01/01/1700" Then
                prame(5) = Dac.Parameter("@Holdersat", DBNull.Value)
            Else
                prame(5) = Dac.Parameter("@Holdersat", cdata.Holdexdate)
            End If

            prame(6) = Dac.Parameter("@Signedby", cdata.Signedby)
            prame(7) = Dac.Parameter("@ExtraText", cdata.ExtraText)
            prame(8) = Dac.Parameter("@DescriptionofDiv", cdata.DescriptionofDiv)
            prame(9) = Dac.Parameter("@Refno", lrefno)
            ' Every listed column is overwritten, including client_no, so cdata must be fully
            ' populated before calling, for example by GetDividendsByRefno.
            Dac.ExecNonQueryParam("UPDATE Dividends SET Dividends.DividendType = @DividendType, Dividends.client_no = @Client_No, Dividends.TaxRate = @TaxRate,Dividends.TotalRate = @TotalRate ,Dividends.PaymentDate = @PaymentDate, Dividends.Holdersat = @Holdersat, Dividends.Signedby = @Signedby, Dividends.ExtraText = @ExtraText,Dividends.DescriptionofDiv = @DescriptionofDiv WHERE (((Dividends.refno)=@Refno))", prame)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new dividend from the same fields the update writes, with the same date-marker
    ''' handling, and returns whatever ExecNonQueryParam returns.
    ''' </summary>
    Public Function InsertDividendsDetails(ByVal cdata As ClsDividend.DividendPaid) As Long
        Try
            Dim prame(8) As Common.DbParameter
            prame(0) = Dac.Parameter("@DividendType", cdata.ldivtype)
            prame(1) = Dac.Parameter("@Client_No", cdata.ClientNo)
            prame(2) = Dac.Parameter("@TaxRate", cdata.TaxRate)
            prame(3) = Dac.Parameter("@TotalRate", cdata.TotalRate)
            If cdata.PaymentDate = "01/01/1700" Then
                prame(4) = Dac.Parameter("@PaymentDate", DBNull.Value)
            Else
                prame(4) = Dac.Parameter("@PaymentDate", cdata.PaymentDate)
            End If
            If cdata.Holdexdate = "01/01/1700" Then
                prame(5) = Dac.Parameter("@Holdersat", DBNull.Value)
            Else
                prame(5) = Dac.Parameter("@Holdersat", cdata.Holdexdate)
            End If

            prame(6) = Dac.Parameter("@Signedby", cdata.Signedby)
            prame(7) = Dac.Parameter("@ExtraText", cdata.ExtraText)
            prame(8) = Dac.Parameter("@DescriptionofDiv", cdata.DescriptionofDiv)

            Return Dac.ExecNonQueryParam("Insert Into Dividends (DividendType,client_no,TaxRate,TotalRate,PaymentDate,Holdersat,Signedby,ExtraText,DescriptionofDiv) values( @DividendType,@Client_No, @TaxRate,TotalRate,@PaymentDate,@Holdersat,@Signedbyk, @ExtraText,@DescriptionofDiv)", prame)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    ''' <summary>
    ''' Deletes a dividend only after the user answers Yes to a confirmation box naming sname.
    ''' Returns True only when the delete ran, and False when the user answers No.
    ''' </summary>
    Public Function RemoveDividend(ByVal lRefno As Integer, ByVal sname As String) As Boolean
        Dim bretValue As Boolean = False
        Try
            If MsgBox("Are you sure you want delete the dividend payment(" & sname & ")", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete dividend") = MsgBoxResult.Yes Then
                Dim sSql As String = String.Format("Delete from dividends where Refno = {0}", lRefno).ToString
                Dac.ExecNonQuery(sSql)
                bretValue = True
            End If
        Catch ex As Exception
            bretValue = False
            Throw (ex)
        End Try
        Return bretValue
    End Function
    ''' <summary>
    ''' Builds one ClsMemberAllocation per holder of the dividend's share class who held shares on
    ''' or before the Holdersat date.
    ''' </summary>
    Public Function GetMembersWhoHoldDividend(ByVal ldividendRefno As Long) As List(Of ClsMemberAllocation)
        Dim sSql As New StringBuilder

        Dim ldt, ldt1 As DataTable
        Dim lrow As Object
        Dim lmember As ClsMemberAllocation
        Dim blExist As Boolean
        Dim lList As New List(Of ClsMemberAllocation)
        Dim dRatePerShare As Double
        Dim oBLL As New CVOfficersBLL

        ' Computed first because every allocation below uses this rate per share; for example, a
        ' TotalRate of 500 over 1000 qualifying shares gives 0.5.
        dRatePerShare = CalculateBaseRate(ldividendRefno)

        ' First half of the UNION covers holdings not in joint names, grouped by member, with
        ' OFFICERNO fixed at 0 and JointShareHolding at 0.
        sSql.Append("SELECT First(CVOfficers.PersonName) AS FirstOfPersonName, Dividends.DescriptionofDiv, Dividends.TotalRate, Sum(CoShareAllotment.NumberofShares) AS SumOfNumberofShares, CoShareAllotment.Member_no AS OfficeNO, Dividends.refno AS DividendsID, Dividends.TaxRate,0 AS OFFICERNO,0 as JointShareHolding ")
        sSql.Append("FROM ((Dividends ")
        sSql.Append("INNER JOIN CoShareCapital ON Dividends.DividendType = CoShareCapital.ref_no) ")
        sSql.Append("INNER JOIN CoShareAllotment ON (CoShareCapital.client_no = CoShareAllotment.client_no) AND (CoShareCapital.ref_no = CoShareAllotment.TypeofShare) ) ")
        sSql.Append("INNER JOIN (Select Distinct PersonName,OfficerRefno,CompanyID from CVOfficers WHERE CVOfficers.JointShareHolding is null or CVOfficers.JointShareHolding = 0)  AS CVOfficers ON (CoShareAllotment.client_no = CVOfficers.CompanyID) AND (CoShareAllotment.Member_no = CVOfficers.OfficerRefno) ")
        ' An allotment counts if either its allocation date or its brought-forward allocation date
        ' is on or before the dividend's Holdersat date.
        sSql.AppendFormat("WHERE Dividends.Refno= {0} AND (CoShareAllotment.DateAllocated<=[dividends.Holdersat] or CoShareAllotment.BFwdDateAllocated <= [dividends.Holdersat]) and coshareallotment.jointshareholding = 0 ", ldividendRefno)
        sSql.Append("GROUP BY Dividends.DescriptionofDiv, Dividends.TotalRate, CoShareAllotment.Member_no, Dividends.refno, Dividends.TaxRate, Dividends.Holdersat ")
        ' Members whose summed holding is zero or negative are dropped.
        sSql.Append("HAVING  Sum(CoShareAllotment.NumberofShares)>0 ")
        sSql.Append("UNION ")
        ' Second half covers joint holdings. These are also matched to officers on CVOfficerID, so
        ' each joint holding keeps its own Officer_No and is tagged JointShareHolding -1.
        sSql.Append("SELECT First(CVOfficers.PersonName) AS FirstOfPersonName, Dividends.DescriptionofDiv, Dividends.TotalRate, Sum(CoShareAllotment.NumberofShares) AS SumOfNumberofShares, CoShareAllotment.Member_no AS OfficeNO, Dividends.refno AS DividendsID, Dividends.TaxRate, CoShareAllotment.Officer_No AS OFFICERNO, -1 AS JointShareHolding ")
        sSql.Append("FROM ((Dividends INNER JOIN CoShareCapital ON Dividends.DividendType = CoShareCapital.ref_no) ")
        sSql.Append("INNER JOIN CoShareAllotment ON (CoShareCapital.ref_no = CoShareAllotment.TypeofShare) AND (CoShareCapital.client_no = CoShareAllotment.client_no)) ")
        sSql.Append("INNER JOIN (Select Distinct PersonName,OfficerRefno,CVOfficerID,CompanyID from CVOfficers ")
        sSql.Append("WHERE CVOfficers.JointShareHolding =-1)  AS CVOfficers ON (CoShareAllotment.Officer_No = CVOfficers.CVOfficerID) AND (CoShareAllotment.Member_no = CVOfficers.OfficerRefno) AND (CoShareAllotment.client_no = CVOfficers.CompanyID) ")
        sSql.AppendFormat("WHERE Dividends.Refno={0} AND (CoShareAllotment.DateAllocated<=[dividends.Holdersat] or CoshareAllotment.BfwdDateAllocated <= [dividends.Holdersat]) and coshareallotment.jointshareholding = -1 ", ldividendRefno)
        sSql.Append("GROUP BY Dividends.DescriptionofDiv, Dividends.TotalRate, CoShareAllotment.Member_no, Dividends.refno, Dividends.TaxRate, CoShareAllotment.Officer_No, Dividends.Holdersat ")
        sSql.Append("HAVING  Sum(CoShareAllotment.NumberofShares)>0 ")
        ldt = Dac.ExecDataReader(sSql.ToString, False)

        ' Loads the allocations already saved for this dividend, which are used below to keep
        ' their Refno and waiver flag.
        ldt1 = Dac.ExecDataReader(String.Format("select * from memberAllocation where DividendID = {0}", ldividendRefno), False)

        For Each lrow In ldt.Rows
            Dim dTaxCreditRate As Double
            ' Gross-up factor from a fractional tax rate: TaxRate 0.1 gives 100 / (100 - 10) =
            ' 1.111, so a paid amount of 90 yields a tax credit of 90 * 1.111 - 90 = 10.
            dTaxCreditRate = 100 / (100 - (lrow("TaxRate") * 100))

            blExist = False
            For Each lrowmember As DataRow In ldt1.Rows
                ' A saved allocation matches only when both the member number and the officer
                ' number agree. A null saved Officer_no is treated as 0, which lines up with the
                ' OFFICERNO of the single-holder rows.
                If lrowmember("OfficerID") = lrow("OfficeNO") Then
                    If IIf(IsDBNull(lrowmember("Officer_no")), 0, lrowmember("Officer_No")) = lrow("OFFICERNO") Then
                        blExist = True
                        lmember = convertmembertoclass(lrowmember)
                        lmember.sName = lrow("FirstOfPersonName")
                        lmember.RatePerShare = dRatePerShare
                        lmember.NumberofShares = lrow("SumOfNumberofShares")
                        ' When a waiver is set, the paid amount and tax credit are not recomputed
                        ' here and keep whatever convertmembertoclass left in them.
                        If lmember.bwaiverset = False Then
                            If dRatePerShare <> 0 Then
                                ' FormatNumber rounds to two decimals; for example, a rate of
                                ' 0.3333 on 100 shares gives 33.33.
                                lmember.DividendPaid = FormatNumber(dRatePerShare * lrow("SumOfNumberofShares"), 2)
                                lmember.TaxCredit = lmember.DividendPaid * dTaxCreditRate - lmember.DividendPaid
                            Else
                                lmember.DividendPaid = 0.0
                                lmember.TaxCredit = 0.0
                            End If
                        End If
                        lmember.Refno = lrowmember("Refno")
                        ' For saved rows, the joint flag is looked up again through CVOfficersBLL
                        ' using the dividend's client number, which adds two queries per matched
                        ' row.
                        lmember.JointShareHolding = oBLL.getOfficerJointShareHolding(getClientNoFromDividendRefno(ldividendRefno), lrow("OFFICERNO"))
                        lList.Add(lmember)
                        ' Stops at the first match, so at most one saved row is used per holder.
                        Exit For
                    End If
                End If
            Next

            ' No saved row matched, so a new allocation is built purely from the query values.
            If blExist = False Then
                lmember = New ClsMemberAllocation
                lmember.OfficerID = lrow("OfficeNO")
                lmember.lDivdendidID = lrow("DividendsID")
                lmember.sName = lrow("FirstOfPersonName")
                lmember.RatePerShare = dRatePerShare
                lmember.TaxCredit = lrow("SumOfNumberofShares")
                lmember.NumberofShares = lrow("SumOfNumberofShares")
                lmember.Officer_No = lrow("OFFICERNO")
                If dRatePerShare <> 0 Then
                    lmember.DividendPaid = FormatNumber(dRatePerShare * lrow("SumOfNumberofShares"), 2)
                Else
                    lmember.DividendPaid = 0.0
                End If
                lmember.TaxCredit = lmember.DividendPaid * dTaxCreditRate - lmember.DividendPaid
                lmember.JointShareHolding = lrow("JointShareHolding")
                ' -1 marks an allocation that has no MemberAllocation row yet.
                lmember.Refno = -1
                lList.Add(lmember)
            End If
        Next
        Return lList
    End Function

    ''' <summary>
    ''' Returns the dividend's TotalRate divided by the total shares of its share class allotted on
    ''' or before Holdersat, and stores TotalRate in dTotalAmount as a side effect.
    ''' </summary>
    Public Function CalculateBaseRate(ByVal ldividendRefno As Long) As Double
        Dim SsqL As New StringBuilder
        SsqL.Append("SELECT top 1 Sum(CoShareAllotment.NumberofShares) AS SumOfNumberofShares FROM ")
        SsqL.Append("(Dividends INNER JOIN CoShareCapital ON Dividends.DividendType = CoShareCapital.ref_no) ")
        SsqL.Append("INNER JOIN CoShareAllotment ON CoShareCapital.ref_no = CoShareAllotment.TypeofShare WHERE ")
        SsqL.Append("(((CoShareAllotment.DateAllocated)<=[dividends.Holdersat] OR coshareAllotment.BfwdDateAllocated <= [dividends.Holdersat])) ")
        ' The refno filter sits in HAVING after grouping by refno, so only that dividend's group
        ' is summed.
        SsqL.Append("GROUP BY Dividends.refno HAVING (((Dividends.refno)= " & ldividendRefno & "))")

        Dim SumOfNumberofShares As Long
        Dim sQuery As String

        sQuery = SsqL.ToString
        SumOfNumberofShares = Dac.ExecScalarvalue(sQuery)

        sQuery = String.Format("select TotalRate from Dividends where Refno = {0}", ldividendRefno)

        dTotalAmount = Dac.ExecScalarvalue(sQuery)
        ' If either total is zero the result is 0, which also avoids dividing by a zero share
        ' count.
        If SumOfNumberofShares = 0 Or dTotalAmount = 0 Then
            Return 0.0
        End If
        Return CDbl(dTotalAmount / SumOfNumberofShares)

    End Function

    ''' <summary>
    ''' Reads only the identifying fields and the waiver flag from a MemberAllocation row, with null
    ''' ids becoming 0. Amount columns are not read; GetMembersWhoHoldDividend fills or recomputes
    ''' them.
    ''' </summary>
    Private Function convertmembertoclass(ByVal drow As DataRow) As ClsMemberAllocation
        Dim cdata As New ClsMemberAllocation
        cdata.Refno = drow("refno")
        If IsDBNull(drow("DividendID")) Then
            cdata.lDivdendidID = 0
        Else
            cdata.lDivdendidID = drow("DividendID")
        End If

        If IsDBNull(drow("OfficerID")) Then
            cdata.OfficerID = 0
        Else
            cdata.OfficerID = drow("OfficerID")
        End If

        If IsDBNull(drow("OFFICER_NO")) Then
            cdata.Officer_No = 0
        Else
            cdata.Officer_No = drow("OFFICER_NO")
        End If

        cdata.bwaiverset = drow("waiver")
        Return cdata
    End Function

    Public Function InsertMemberAllocation(ByVal cdata As ClsMemberAllocation) As Long
        Try
            ' Eight parameters, in the same order as the INSERT placeholders.
            Dim prame(7) As Common.DbParameter
            prame(0) = Dac.Parameter("@OfficerID", cdata.OfficerID)
            prame(1) = Dac.Parameter("@DividendID", cdata.lDivdendidID)
            prame(2) = Dac.Parameter("@Waiver", cdata.bwaiverset)
            prame(3) = Dac.Parameter("@RatePerShare", cdata.RatePerShare)
            prame(4) = Dac.Parameter("@TaxCredit", cdata.TaxCredit)
            prame(5) = Dac.Parameter("@NumberofShares", cdata.NumberofShares)
            prame(6) = Dac.Parameter("@DividendPaid", cdata.DividendPaid)
            prame(7) = Dac.Parameter("@OfficerNo", cdata.Officer_No)

            Return Dac.ExecNonQueryParam("Insert Into MemberAllocation (OfficerID,DividendID,Waiver,RatePerShare,TaxCredit,NumberofShares,DividendPaid,Officer_No) values(@OfficerID,@DividendID,@Waiver,@RatePerShare,@TaxCredit,@NumberofShares,@DividendPaid,@OfficerNo)", prame)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function
    Public Sub RemoveUnusedMemberAllocation(ByVal lRefno As Long)
        ' Deletes one MemberAllocation row by its own Refno, not every row of a dividend.
        Dim sSql = String.Format("Delete from memberallocation where Refno = {0}", lRefno).ToString
        Dac.ExecNonQuery(sSql)
    End Sub

    ''' <summary>
    ''' Overwrites every column of the MemberAllocation row identified by lrefno with the values in
    ''' cdata, so cdata must be complete.
    ''' </summary>
    Public Sub UpdateMemberAllocation(ByVal cdata As ClsMemberAllocation, ByVal lrefno As Long)
        Try
            Dim prame(8) As Common.DbParameter
            prame(0) = Dac.Parameter("@OfficerID", cdata.OfficerID)
            prame(1) = Dac.Parameter("@DividendID", cdata.lDivdendidID)
            prame(2) = Dac.Parameter("@Waiver", cdata.bwaiverset)
            prame(3) = Dac.Parameter("@RatePerShare", cdata.RatePerShare)
            prame(4) = Dac.Parameter("@TaxCredit", cdata.TaxCredit)
            prame(5) = Dac.Parameter("@NumberofShares", cdata.NumberofShares)
            prame(6) = Dac.Parameter("@DividendPaid", cdata.DividendPaid)
            prame(7) = Dac.Parameter("@OfficerNo", cdata.Officer_No)
            prame(8) = Dac.Parameter("@Refno", lrefno)

            Dac.ExecNonQueryParam("UPDATE MemberAllocation SET OfficerID = @OfficerID, DividendID = @DividendID,Waiver = @Waiver,RatePerShare = @RatePerShare,TaxCredit = @TaxCredit,NumberofShares = @NumberofShares,DividendPaid = @DividendPaid,Officer_No = @OfficerNo WHERE (((refno) = @Refno))", prame)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub


    ''' <summary>
    ''' Loads whole tables into one DataSet under fixed names. No table is filtered, so any
    ''' selection of a client or dividend has to happen wherever the DataSet is used.
    ''' </summary>
    Public Function CreateDatasetforPrint() As DataSet
        Dim lds As New DataSet
        Dim ldt As New DataTable
        ldt = Dac.ExecDataTable("Select * from CLIENTSTORE")
        ldt.TableName = "CLIENTSTORE"
        lds.Tables.Add(ldt)
        ' A second copy goes in under another name, because a DataSet cannot hold two tables with
        ' the same name.
        ldt = Dac.ExecDataTable("Select * from CLIENTSTORE")
        ldt.TableName = "CLIENTSTORE_1"
        lds.Tables.Add(ldt)

        ldt = Dac.ExecDataTable("Select * from DIVIDENDS")
        ldt.TableName = "DIVIDENDS"
        lds.Tables.Add(ldt)

        ldt = Dac.ExecDataTable("Select * from CoShareCapital")
        ldt.TableName = "CoShareCapital"
        lds.Tables.Add(ldt)

        ldt = Dac.ExecDataTable("Select * from CoShareAllotment")
        ldt.TableName = "CoShareAllotment"
        lds.Tables.Add(ldt)


        ldt = Dac.ExecDataTable("Select * from CVOfficers")
        ldt.TableName = "CVOfficers"
        lds.Tables.Add(ldt)


        ldt = Dac.ExecDataTable("Select * from MemberAllocation")
        ldt.TableName = "MemberAllocation"
        lds.Tables.Add(ldt)

        ldt = Dac.ExecDataTable("Select * from Contact")
        ldt.TableName = "Contact"
        lds.Tables.Add(ldt)

        'Adding extra table for the second contact
        ldt = Dac.ExecDataTable("Select * from Contact")
        ldt.TableName = "Contact_1"
        lds.Tables.Add(ldt)
        'Addint table for getting joint shareholding details
        ldt = Dac.ExecDataTable("SELECT * FROM coJointShareHoldingNames")
        ldt.TableName = "coJointShareHoldingNames"
        lds.Tables.Add(ldt)
        Return lds
    End Function
    Public Function getClientNoFromDividendRefno(ByVal lDividendRefNo As Long) As Long
        ' Looks up the owning client of a dividend; GetMembersWhoHoldDividend uses it for the
        ' joint-holding lookup.
        Return Dac.ExecScalar(String.Format("SELECT Client_No From Dividends WHERE RefNo = {0}", lDividendRefNo))
    End Function
End Class
