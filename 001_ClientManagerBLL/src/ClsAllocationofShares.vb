' Reads and writes a client company's share capital classes and share allotments, by building SQL
' text for CoShareCapital, CoShareAllotment, CVOfficers and related tables and passing it to
' DAC_DAL.Dac. ConvertRowtoclass turns a full CoShareAllotment row into a ShareAllotted object,
' and the insert and update methods turn such an object back into named parameters. Both
' directions use one date convention: a null or 11/11/1918 date is read as 01/01/1700, and
' 01/01/1700 is written back as null, or as 11/11/1918 when lMethod is 2. The member lists for
' display and for transfers come from the same long nested query, which picks an officer key
' (Test2) for each officer of the company and sums the allotments recorded under that key. On
' failure some methods set a ByRef pErrored flag through clsExceptionHandler, some rethrow, and
' two show a message box.
Imports Janus.Windows.GridEX
Imports System.Text
Imports ClientManager_BLL.ClsShareAllocated

''' <summary>
''' Declares no fields, so no state is shared between methods and they can be called in any order.
''' </summary>
Public Class ClsAllocationofShares
    ''' <summary>
    ''' Returns one row per share capital class of the client, with Allotted equal to the total of
    ''' the allotments whose TypeofShare equals the class ref_no. On an exception it returns Nothing
    ''' and sets pErrored to True; it never sets pErrored back to False, so the caller must start it
    ''' at False.
    ''' </summary>
    Public Function getShareCapitalDetailsByClient(ByVal lClient As Long, Optional ByRef pErrored As Boolean = False) As DataTable
        Dim sSQL As StringBuilder = New StringBuilder
        Try
            sSQL.Append("SELECT CoShareCapital.ref_no as Ref_no, CoShareCapital.Class as Class , CoShareCapital.Share_Type as [stype], CoShareCapital.AuthSharecapital as Authorised, ")
            sSQL.Append("NominalValue, VotingRights, ")
            ' With no allotments the LEFT JOIN gives a null sum, and the IIf turns that into 0, as
            ' it does any total that is not above zero: allotments of 100 and 50 give 150, none
            ' gives 0, and a total of -10 gives 0.
            sSQL.Append("IIf(Sum([CoShareAllotment].[NumberofShares])>0,Sum([CoShareAllotment].[NumberofShares]),0) AS Allotted,[Currency] as Curr ")
            sSQL.Append("FROM CoShareCapital LEFT JOIN CoShareAllotment ON CoShareCapital.ref_no = CoShareAllotment.TypeofShare ")
            sSQL.AppendFormat("WHERE CoShareCapital.Client_no ={0}", lClient)
            ' Every column in the SELECT that is not aggregated has to appear in this GROUP BY, so
            ' a column added above must be added here as well.
            sSQL.Append(" GROUP BY CoShareCapital.ref_no, CoShareCapital.Class, CoShareCapital.Share_Type, CoShareCapital.AuthSharecapital,[Currency], NominalValue, VotingRights")

            ' The aliases Ref_no, Class, stype, Authorised, NominalValue and Curr are the names
            ' that GetExistingShareCapitals reads. DataTable column lookup ignores case, so its
            ' lower-case names still match.
            getShareCapitalDetailsByClient = DAC_DAL.Dac.ExecDataReader(sSQL.ToString, False)
        Catch ex As Exception
            getShareCapitalDetailsByClient = Nothing
            pErrored = True
            clsExceptionHandler.HandleException(ex, "ClsAllocationofShares.getShareCapitalDetailsByClient")
        Finally
            sSQL = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Loads every allotment row for the member, whatever the client, and converts each row. When
    ''' there are no rows the If is skipped and the function ends with its default value, so the
    ''' caller gets Nothing rather than an empty list.
    ''' </summary>
    Public Function GetAllocatedDetailsByMemeber(ByVal lMember As Long, ByVal lOfficer As Long) As List(Of ShareAllotted)
        Dim dt As DataTable
        Dim pLista As List(Of ShareAllotted) = New List(Of ShareAllotted)
        ' Select * is needed because ConvertRowtoclass reads Method, lLinkedmember, bfrom,
        ' Officer_No and the other raw column names.
        dt = DAC_DAL.Dac.ExecDataReader("Select * From CoShareAllotment where Member_no =" & lMember, False)
        If dt.Rows.Count >= 1 Then
            For Each drow In dt.Rows
                pLista.Add(ConvertRowtoclass(drow))
            Next
            Return pLista
        End If
    End Function

    ''' <summary>
    ''' Sums NumberOfShares over the member's allotments in the client. An lOfficer of 0 takes only
    ''' rows whose Officer_No is 0 or null; any other value takes only rows with exactly that
    ''' officer.
    ''' </summary>
    Public Function CountSharesByMemberAndClient(ByVal lMember As Long, ByVal Lclient As Long,
                                               ByVal lOfficer As Long) As Long
        'Function returns total number of shares in YOUR PROPERTY  these are shares held in our portfolio already ONLY
        'not in your portfolio this is a transfer so the number for the cert will only be see to the level of shares being transfered from here!
        Dim sSQl As String = String.Empty
        If lOfficer = 0 Then
            ' The isnull test turns the null sum of an empty match into 0, so no rows gives 0,
            ' while rows of 100 and 25 give 125.
            sSQl = String.Format("SELECT iif(isnull(Sum(NumberOfShares)) , 0,Sum(NumberOfShares)) " &
            "AS NumShares FROM CoShareAllotment WHERE (Officer_No = 0 or Officer_No is null) AND " &
            "Member_no = {0} AND client_no = {1}", lMember, Lclient)
        Else
            sSQl = String.Format("SELECT iif(isnull(Sum(NumberOfShares)) , 0,Sum(NumberOfShares)) " &
          "AS NumShares FROM CoShareAllotment WHERE Member_no = {0} AND client_no = {1} AND Officer_No = {2}", lMember, Lclient, lOfficer)

        End If
        ' Whatever value ExecScalar returns is converted to Long when it is assigned here.
        Dim result As Long = DAC_DAL.Dac.ExecScalar(sSQl)
        Return result
    End Function
    ''' <summary>
    ''' Uses the same filters as CountSharesByMemberAndClient but counts rows instead of adding
    ''' shares: three allotments of 10 shares each give 3 here and 30 there.
    ''' </summary>
    Public Function CountSharesTransactionsByMemberAndClient(ByVal lMember As Long, ByVal Lclient As Long,
                                               ByVal lOfficer As Long) As Long
        Dim sSQl As String = String.Empty
        If lOfficer = 0 Then
            sSQl = String.Format("SELECT Count(*) AS TRN FROM CoShareAllotment WHERE (Officer_No = 0 or Officer_No is null) AND Member_no = {0} AND client_no = {1}", lMember, Lclient)
        Else
            sSQl = String.Format("SELECT Count(*) AS TRN FROM CoShareAllotment WHERE Member_no = {0} AND client_no = {1} AND Officer_No = {2}", lMember, Lclient, lOfficer)
        End If
        Dim result As Long = DAC_DAL.Dac.ExecScalar(sSQl)
        Return result
    End Function

    ''' <summary>
    ''' Returns the member's allotments in the client with renamed columns (Refno, ClientNo, Ltype
    ''' and so on). These names differ from the raw ones, so ConvertRowtoclass cannot read rows from
    ''' this table. On an exception it returns Nothing and sets pErrored, which is never set back to
    ''' False.
    ''' </summary>
    Public Function GetAllocatedDetailsByMemberandClient(ByVal lMember As Long, ByVal Lclient As Long, ByVal lOfficer As Long,
                                                         ByRef pErrored As Boolean) As DataTable
        Dim sSQL As StringBuilder = New StringBuilder
        Try
            sSQL.AppendFormat("Select ref_no as Refno,Client_No as ClientNo,Member_no as MemberNo,TotalPaid as TotalPaid,TotalPayable as TotalPayable" &
                              ",DateAllocated as DateAllocated,DatePaid as DatePaid,NumberofShares as NumberofShares,AmountPayable as AmountPayable" &
                              ",TypeofShare as Ltype,LinkedRefno, BFwdDateAllocated From CoShareAllotment where Member_no ={0} and client_no = {1}", lMember, Lclient)
            If lOfficer = 0 Then
                ' This officer-0 filter is wider than the one the count methods use, because it
                ' also admits rows with JointShareHolding = 0 whatever their officer. A row with
                ' Officer_No 7 and JointShareHolding 0 is returned here but is not counted by
                ' CountSharesByMemberAndClient with lOfficer 0.
                sSQL.Append(" AND (Officer_No Is Null or Officer_No = 0 or JointShareHolding = 0) ")
            Else
                sSQL.AppendFormat(" AND Officer_No = {0}", lOfficer)
            End If

            Return DAC_DAL.Dac.ExecDataReader(sSQL.ToString(), False)
        Catch ex As Exception
            GetAllocatedDetailsByMemberandClient = Nothing
            pErrored = True
            clsExceptionHandler.HandleException(ex, "ClsAllocation.GetAllocatedDetailsByMemberandClient")
        End Try
    End Function

    ''' <summary>
    ''' Builds the list of the client's officers with their share totals, works out each officer's
    ''' share key Test2, and joins on the names from CVOfficers and CLIENTSTORE. The rows are then
    ''' pruned in code and reduced to distinct rows over the shown columns. Errors return Nothing
    ''' and set pErrored.
    ''' </summary>
    Public Function GetShareMembersandshareamounts(ByVal Lclient As Long, ByRef pErrored As Boolean) As DataTable
        'Get all members and their no of shares held in this company
        Dim sSQL As New StringBuilder
        sSQL.Append("SELECT DISTINCT [PersonName] AS Name, C.ClientID, IIf(FullOfficerListJoined.SumOfShares Is Null,0,FullOfficerListJoined.SumOfShares) AS SumOfNumberOfShares, CV.CompanyID, CV.CompanyID AS Client_No, CV.OfficerRefno, FullOfficerListJoined.Test2 AS Officer_No, FullOfficerListJoined.JointShareHolding, CV.IsCorporation,CV.OfficerTypeID, CV.DateAppointed, CV.DateResigned ")

        sSQL.Append("FROM ")
        sSQL.Append("(( ")
        sSQL.Append("SELECT FullOfficerList.Test2, FullOfficerList.CVOfficerID, Sum(CoShareAllotment.NumberofShares) AS SumOfShares, FullOfficerList.OfficerRefno, FullOfficerList.JointShareHolding ")
        sSQL.Append("FROM ")
        sSQL.Append("( ")
        ' Test2 decides which Officer_No an officer's allotments are matched on. If the officer is
        ' not in MissingOfficers, Test2 is its own CVOfficerID when JointShareHolding is -1, and
        ' otherwise Test (its own ID for OfficerTypeID 5, else 0). If the officer is in
        ' MissingOfficers, Test2 is its own ID when FullAllotments matched, else 0. For example, a
        ' non-joint officer whose type is not 5 gets Test2 0, so only its allotments with
        ' Officer_No 0 are summed.
        sSQL.Append("SELECT [TestJointStage1].OfficerRefno, [TestJointStage1].OfficerTypeID, [TestJointStage1].CVOfficerID, [TestJointStage1].Test, [TestJointStage1].JointShareHolding, IIf([MissingID] Is Null,IIf([JointShareHolding]=-1,[CVofficerID],[Test]),IIf([UseMe] Is Not Null,[CVOfficerID],0)) AS Test2, MissingOfficers.MissingID, FullAllotments.UseMe ")
        sSQL.Append("FROM ")
        sSQL.Append("( ")
        sSQL.Append("( ")
        sSQL.Append("SELECT DISTINCT CVOfficers_1.CVOfficerID AS MissingID ")
        ' MissingOfficers lists OfficerTypeID 5 officers who have an allotment under their own
        ' member number and company whose Officer_No matches no CVOfficers row.
        sSQL.Append("FROM (CoShareAllotment LEFT JOIN CVOfficers ON CoShareAllotment.Officer_No = CVOfficers.CVOfficerID) INNER JOIN CVOfficers AS CVOfficers_1 ON (CoShareAllotment.Member_no = CVOfficers_1.OfficerRefno) AND (CoShareAllotment.client_no = CVOfficers_1.CompanyID) ")
        sSQL.Append("WHERE (((CVOfficers.CVOfficerID) Is Null) AND ((CVOfficers_1.OfficerTypeID)=5)) ")

        sSQL.Append(") AS MissingOfficers ")
        sSQL.Append("RIGHT JOIN ")
        sSQL.Append("( ")
        ' TestJointStage1 lists every officer, with Test set to the officer's own ID when a type 5
        ' copy of it is joined, else 0.
        sSQL.Append("SELECT DISTINCT CVOfficers.OfficerRefno, CVOfficers_1.OfficerTypeID, CVOfficers.CVOfficerID, IIf([CVOfficers_1].[CVOfficerID] Is Null,0,[CVOfficers_1].[CVOfficerID]) AS Test, CVOfficers.JointShareHolding ")
        sSQL.Append("FROM CVOfficers LEFT JOIN (SELECT * FROM CVOfficers WHERE OfficerTypeID =5)  AS CVOfficers_1 ON CVOfficers.CVOfficerID = CVOfficers_1.CVOfficerID ")
        sSQL.Append("GROUP BY CVOfficers.OfficerRefno, CVOfficers_1.OfficerTypeID, CVOfficers.CVOfficerID, IIf([CVOfficers_1].[CVOfficerID] Is Null,0,[CVOfficers_1].[CVOfficerID]), CVOfficers.JointShareHolding, CVOfficers_1.OfficerTypeID, CVOfficers.CompanyID ")
        ' CompanyID is in the GROUP BY, so this HAVING limits the officers to the client just as a
        ' WHERE would.
        sSQL.AppendFormat("HAVING (((CVOfficers.CompanyID)={0})) ", Lclient)
        sSQL.Append(") AS TestJointStage1 ON MissingOfficers.MissingID = [TestJointStage1].CVOfficerID ")
        sSQL.Append(") ")
        sSQL.Append("LEFT JOIN ")
        sSQL.Append("( ")
        sSQL.Append("SELECT Sum(CoShareAllotment.NumberofShares) AS SumOfNumberofShares, CoShareAllotment.Officer_No AS UseMe, CoShareAllotment.Member_no ")
        sSQL.Append("FROM CoShareAllotment ")
        sSQL.AppendFormat("WHERE (((CoShareAllotment.client_no)={0})) ", Lclient)

        sSQL.Append("GROUP BY CoShareAllotment.Officer_No, CoShareAllotment.Member_no ")
        ' FullAllotments is joined on MissingID, so its UseMe is non-null only for officers in
        ' MissingOfficers, which is the only place the Test2 expression looks at it.
        sSQL.Append(") AS FullAllotments ON MissingOfficers.MissingID = FullAllotments.UseMe ")
        sSQL.Append(") AS FullOfficerList ")
        sSQL.Append("LEFT JOIN (Select * from CoShareAllotment ")
        sSQL.AppendFormat(" WHERE CoShareAllotment.client_no={0} ", Lclient)
        sSQL.Append(") as CoShareAllotment ON ")
        ' Allotments must match both the chosen key and the member number. Officers with no match
        ' keep a null SumOfShares, which the outer IIf reports as 0.
        sSQL.Append(" (FullOfficerList.[Test2] = CoShareAllotment.Officer_No) AND (FullOfficerList.OfficerRefno = CoShareAllotment.Member_no) ")
        sSQL.Append("GROUP BY FullOfficerList.Test2, FullOfficerList.CVOfficerID, FullOfficerList.OfficerRefno, FullOfficerList.JointShareHolding ")
        sSQL.Append(") AS FullOfficerListJoined ")
        sSQL.Append("LEFT JOIN ")

        sSQL.Append("CVOfficers AS CV ON FullOfficerListJoined.CVOfficerID = CV.CVOfficerID) ")

        sSQL.Append("LEFT JOIN CLIENTSTORE AS C ON CV.OfficerRefNo = C.Refno WHERE CV.OfficerTypeID<>9") 'All members
        Dim dt As DataTable
        Dim drow As DataRow
        Dim nReturn As DataTable = Nothing
        Try
            dt = DAC_DAL.Dac.ExecDataTable(sSQL.ToString)
            ' Pruning runs only when there are rows; an empty table passes straight to ToTable and
            ' comes back empty.
            If dt.Rows.Count > 0 Then
                'Loop Backward to have ability to delete while enumerating
                For q As Long = dt.Rows.Count - 1 To 0 Step -1
                    drow = dt.Rows(CInt(q))

                    'Exclude Joint and some Members skip next and delete 
                    If (drow("OFFICERTYPEID") <> 5 AndAlso drow("Officer_no") = 0) Then _
                        If Not ExistsInShareAllocation(CLng(drow("Client_No")), CLng(drow("OfficerRefNo"))) Then dt.Rows.RemoveAt(CInt(q))
                Next
            End If

            ' ToTable with True returns distinct rows over the listed columns only. OfficerTypeID,
            ' DateAppointed and DateResigned are dropped, so rows that differ only in those
            ' columns collapse into one. (The table's own view: Mono has no AsDataView.)
            nReturn = dt.DefaultView.ToTable(True, "Name", "ClientID", "SumOfNumberOfShares", _
                                                   "CompanyID", "Client_No", "OfficerRefNo", "Officer_No", _
                                                   "JointShareHolding", "IsCorporation")
        Catch ex As Exception
            nReturn = Nothing
            pErrored = True
            clsExceptionHandler.HandleException(ex, "ClsAllocationofShares.GetShareMembersandshareamounts")
        Finally
            sSQL = Nothing
            dt = Nothing
            drow = Nothing
        End Try
        Return nReturn
    End Function

    ''' <summary>
    ''' Runs one query for each row it is asked about. It matches Officer_No = 0 exactly, so
    ''' allotments whose Officer_No is null do not count as existing.
    ''' </summary>
    Private Function ExistsInShareAllocation(ByVal pCompanyID As Long, ByVal pPersonKey As Long) As Boolean
        'Only Allow into list if they have previously been allocated shares
        Dim bReturn As Boolean = False
        Dim sSQL As String = String.Format("SELECT Count(*) AS Existed FROM [coShareAllotment] WHERE [Client_no] = {0} And [Member_no] = {1} And [Officer_No] = 0", pCompanyID, pPersonKey)
        Dim Value As Long = DAC_DAL.Dac.ExecScalar(sSQL)
        If Value > 0 Then bReturn = True
        Return bReturn
    End Function
    ''' <summary>
    ''' Runs the same nested query as GetShareMembersandshareamounts, adds the officer type name,
    ''' and leaves out the pruning loop and the ToTable step. Errors are not caught here and reach
    ''' the caller.
    ''' </summary>
    Public Function GetShareMembersfortransfer(ByVal lClient As Long, ByVal lExclude As Long, ByVal lExcludeShareKey As Long) As DataTable
        'Get all members for allocation
        Dim sSQL As New StringBuilder

        ' ABS(CLng(...)) reports JointShareHolding as 1 for a stored -1 and 0 for 0.
        sSQL.Append("SELECT DISTINCT CV.PersonName AS Name, C.ClientID, IIf(FullOfficerListJoined.SumOfShares Is Null,0,FullOfficerListJoined.SumOfShares) AS SumOfNumberOfShares, CV.CompanyID, CV.CompanyID AS Client_No, CV.OfficerRefno, CVOfficerTypes.OfficerTypeName, FullOfficerListJoined.Test2 AS Officer_No, ABS(clng(FullOfficerListJoined.JointShareHolding)) AS JointShareHolding ")
        sSQL.Append("FROM ")
        ' Each join in the FROM clause is wrapped in its own parentheses, so the extra
        ' CVOfficerTypes join needs a third opening bracket. Adding another join means adding
        ' another one.
        sSQL.Append("((( ")
        sSQL.Append("SELECT FullOfficerList.Test2, FullOfficerList.CVOfficerID, Sum(CoShareAllotment.NumberofShares) AS SumOfShares, FullOfficerList.OfficerRefno, FullOfficerList.JointShareHolding ")
        sSQL.Append("FROM ")
        sSQL.Append("( ")
        sSQL.Append("SELECT [TestJointStage1].OfficerRefno, [TestJointStage1].OfficerTypeID, [TestJointStage1].CVOfficerID, [TestJointStage1].Test, [TestJointStage1].JointShareHolding, IIf([MissingID] Is Null,IIf([JointShareHolding]=-1,[CVofficerID],[Test]),IIf([UseMe] Is Not Null,[CVOfficerID],0)) AS Test2, MissingOfficers.MissingID, FullAllotments.UseMe ")
        sSQL.Append("FROM ")
        sSQL.Append("( ")
        sSQL.Append("( ")
        sSQL.Append("SELECT DISTINCT CVOfficers_1.CVOfficerID AS MissingID ")
        sSQL.Append("FROM (CoShareAllotment LEFT JOIN CVOfficers ON CoShareAllotment.Officer_No = CVOfficers.CVOfficerID) INNER JOIN CVOfficers AS CVOfficers_1 ON (CoShareAllotment.Member_no = CVOfficers_1.OfficerRefno) AND (CoShareAllotment.client_no = CVOfficers_1.CompanyID) ")
        sSQL.Append("WHERE (((CVOfficers.CVOfficerID) Is Null) AND ((CVOfficers_1.OfficerTypeID)=5)) ")

        sSQL.Append(") AS MissingOfficers ")
        sSQL.Append("RIGHT JOIN ")
        sSQL.Append("( ")
        sSQL.Append("SELECT DISTINCT CVOfficers.OfficerRefno, CVOfficers_1.OfficerTypeID, CVOfficers.CVOfficerID, IIf([CVOfficers_1].[CVOfficerID] Is Null,0,[CVOfficers_1].[CVOfficerID]) AS Test, CVOfficers.JointShareHolding ")
        sSQL.Append("FROM CVOfficers LEFT JOIN (SELECT * FROM CVOfficers WHERE OfficerTypeID =5)  AS CVOfficers_1 ON CVOfficers.CVOfficerID = CVOfficers_1.CVOfficerID ")
        sSQL.Append("GROUP BY CVOfficers.OfficerRefno, CVOfficers_1.OfficerTypeID, CVOfficers.CVOfficerID, IIf([CVOfficers_1].[CVOfficerID] Is Null,0,[CVOfficers_1].[CVOfficerID]), CVOfficers.JointShareHolding, CVOfficers_1.OfficerTypeID, CVOfficers.CompanyID ")
        sSQL.AppendFormat("HAVING (((CVOfficers.CompanyID)={0})) ", lClient)
        sSQL.Append(") AS TestJointStage1 ON MissingOfficers.MissingID = [TestJointStage1].CVOfficerID ")
        sSQL.Append(") ")
        sSQL.Append("LEFT JOIN ")
        sSQL.Append("( ")
        sSQL.Append("SELECT Sum(CoShareAllotment.NumberofShares) AS SumOfNumberofShares, CoShareAllotment.Officer_No AS UseMe, CoShareAllotment.Member_no ")
        sSQL.Append("FROM CoShareAllotment ")
        sSQL.AppendFormat("WHERE (((CoShareAllotment.client_no)={0})) ", lClient)

        sSQL.Append("GROUP BY CoShareAllotment.Officer_No, CoShareAllotment.Member_no ")
        sSQL.Append(") AS FullAllotments ON MissingOfficers.MissingID = FullAllotments.UseMe ")
        sSQL.Append(") AS FullOfficerList ")
        sSQL.Append("LEFT JOIN (Select * from CoShareAllotment ")
        sSQL.AppendFormat(" WHERE CoShareAllotment.client_no={0} ", lClient)
        sSQL.Append(") as CoShareAllotment ")
        sSQL.Append(" ON (FullOfficerList.[Test2] = CoShareAllotment.Officer_No) AND (FullOfficerList.OfficerRefno = CoShareAllotment.Member_no) ")
        sSQL.Append("GROUP BY FullOfficerList.Test2, FullOfficerList.CVOfficerID, FullOfficerList.OfficerRefno, FullOfficerList.JointShareHolding ")
        sSQL.Append(") AS FullOfficerListJoined ")
        sSQL.Append("LEFT JOIN ")

        sSQL.Append("CVOfficers AS CV ON FullOfficerListJoined.CVOfficerID = CV.CVOfficerID) ")

        sSQL.Append("LEFT JOIN CLIENTSTORE AS C ON CV.OfficerRefNo = C.Refno) ")
        sSQL.Append("LEFT JOIN CVOfficerTypes ON CV.OfficerTypeID = CVOfficerTypes.CVOfficerTypeID ")
        ' A row is dropped only when both its OfficerRefno equals lExclude and its Test2 equals
        ' lExcludeShareKey, and rows of OfficerTypeID 9 are always dropped. With lExclude 300 and
        ' key 0, person 300's row with Test2 42 stays, but the row with Test2 0 goes.
        sSQL.AppendFormat("WHERE ((CV.OfficerRefno<>{0} AND CV.OfficerTypeID<>9) OR (FullOfficerListJoined.Test2<>{1} AND CV.OfficerTypeID <>9))", lExclude, lExcludeShareKey)
        Return DAC_DAL.Dac.ExecDataReader(sSQL.ToString, False)
    End Function

    ''' <summary>
    ''' Converts the first row that matches the ref_no. When nothing matches, the If is skipped and
    ''' the function returns Nothing.
    ''' </summary>
    Public Function GetExisitingAllocationbyRefno(ByVal lrefno As Long) As ShareAllotted
        Dim dt As DataTable
        dt = DAC_DAL.Dac.ExecDataReader("Select * From CoShareAllotment where ref_no =" & lrefno, False)
        If dt.Rows.Count > 0 Then
            Dim drow = dt(0)
            Return ConvertRowtoclass(drow)
        End If
    End Function
    ''' <summary>
    ''' True when any allotment uses the share capital ref_no as its TypeofShare, which is the same
    ''' link that getShareCapitalDetailsByClient joins on.
    ''' </summary>
    Public Function Hassharetypebeenallocated(ByVal lrefno As Long) As Boolean
        Dim dt As DataTable
        dt = DAC_DAL.Dac.ExecDataReader(String.Format("Select Ref_no From CoShareAllotment where TypeofShare = {0}", lrefno), False)
        If dt.Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Same rows as GetExisitingAllocationbyRefno, but returned as an unconverted table through
    ''' ExecuteDataTable.
    ''' </summary>
    Public Function GetExisitingAllocationbyRefnotable(ByVal lrefno As Long) As DataTable
        Return DAC_DAL.Dac.ExecuteDataTable("Select * From CoShareAllotment where ref_no =" & lrefno)
    End Function
    ''' <summary>
    ''' Maps a full CoShareAllotment row to ShareAllotted, turning null numbers into 0, null flags
    ''' into False and null dates into 01/01/1700. If a column is missing or a cast fails, the empty
    ''' Catch lets the function return Nothing.
    ''' </summary>
    Private Function ConvertRowtoclass(ByVal drow As DataRow) As ShareAllotted
        Try


            Dim AllocateShares As ShareAllotted = New ShareAllotted
            AllocateShares.Refno = CLng(drow("ref_no"))
            AllocateShares.ClientNo = CLng(drow("Client_No"))
            AllocateShares.MemberNo = CLng(drow("Member_no"))
            If IsDBNull(drow("TotalPaid")) Then
                AllocateShares.TotalPaid = 0
            Else
                AllocateShares.TotalPaid = CDbl(drow("TotalPaid"))
            End If
            If IsDBNull(drow("TotalPayable")) Then
                AllocateShares.TotalPayable = 0
            Else
                AllocateShares.TotalPayable = CDbl(drow("TotalPayable"))
            End If
            ' Both null and 11/11/1918 become 01/01/1700, the value the write methods treat as "no
            ' date". A stored 1918 date with Method 2 reads as 1700, and it is written back as
            ' 1918 only while lMethod stays 2; with any other method it is written as null.
            If IsDBNull(drow("DateAllocated")) OrElse drow("DateAllocated") = #11/11/1918# Then
                AllocateShares.DateAllocated = CDate("01/01/1700")
            Else
                AllocateShares.DateAllocated = CDate(drow("DateAllocated"))
            End If
            If IsDBNull(drow("DatePaid")) Then
                AllocateShares.DatePaid = CDate("01/01/1700")
            Else
                AllocateShares.DatePaid = CDate(drow("DatePaid"))
            End If

            If IsDBNull(drow("NumberofShares")) Then
                AllocateShares.NumberofShares = 0
            Else
                AllocateShares.NumberofShares = CLng(drow("NumberofShares"))
            End If
            If IsDBNull(drow("AmountPayable")) Then
                AllocateShares.AmountPayable = 0
            Else
                AllocateShares.AmountPayable = CDbl(drow("AmountPayable"))
            End If
            If IsDBNull(drow("TypeofShare")) Then
                AllocateShares.ltype = 0
            Else
                AllocateShares.ltype = CLng(drow("TypeofShare"))
            End If
            If IsDBNull(drow("Method")) Then
                AllocateShares.lMethod = 0
            Else
                AllocateShares.lMethod = CShort(drow("Method"))
            End If
            If IsDBNull(drow("lLinkedmember")) Then
                AllocateShares.lLinkMemberNo = 0
            Else
                AllocateShares.lLinkMemberNo = CLng(drow("lLinkedmember"))
            End If
            ' The check uses "bfrom" and the read uses "bFrom"; DataRow lookup ignores case, so
            ' both refer to the same column.
            If IsDBNull(drow("bfrom")) Then
                AllocateShares.bFrom = False
            Else
                AllocateShares.bFrom = CBool(drow("bFrom"))
            End If
            If IsDBNull(drow("LinkedRefno")) Then
                AllocateShares.lLinkRefno = 0
            Else
                AllocateShares.lLinkRefno = CLng(drow("LinkedRefno"))
            End If
            If IsDBNull(drow("Officer_No")) Then
                AllocateShares.Officer_No = 0
            Else
                AllocateShares.Officer_No = CLng(drow("Officer_No"))
            End If

            If IsDBNull(drow("JointShareHolding")) Then
                AllocateShares.JointShareHolding = False
            Else : AllocateShares.JointShareHolding = CBool(drow("JointShareHolding"))
            End If

            ' Follows the same null and 11/11/1918 rule as DateAllocated, so
            ' BroughtForwardAllocatedDate round-trips the same way.
            If IsDBNull(drow("BFwdDateAllocated")) OrElse drow("BFwdDateAllocated") = #11/11/1918# Then
                AllocateShares.BroughtForwardAllocatedDate = CDate("01/01/1700")
            Else
                AllocateShares.BroughtForwardAllocatedDate = CDate(drow("BFwdDateAllocated"))
            End If

            Return AllocateShares
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Overwrites every column of the allotment with ref_no = lrefno, taking the values from cdata.
    ''' The ref_no comes from the lrefno argument, not from cdata.Refno. The parameters are created
    ''' in the same order as their placeholders appear in strsql, so keep the two in step when
    ''' adding a column.
    ''' </summary>
    Public Sub UpdateShareAllocationDetailsByRefno(ByVal cdata As ShareAllotted, ByVal lrefno As Long)
        Try
            Dim strsql As String = "UPDATE CoShareAllotment SET CoShareAllotment.TypeofShare = @TypeofShare, CoShareAllotment.client_no = @ClientID, CoShareAllotment.Member_No = @MemberNo,CoShareAllotment.AmountPayable = @AmountPayable ,CoShareAllotment.NumberofShares = @NoOfShares, CoShareAllotment.DatePaid = @DatePaid, CoShareAllotment.DateAllocated = @DateAllocated, CoShareAllotment.TotalPayable = @TotalPayable, CoShareAllotment.TotalPaid = @TotalPaid,CoShareAllotment.Method = @lmethod,CoShareAllotment.LinkedRefno =@lLinkRefno,CoShareAllotment.bfrom = @bfrom,CoShareAllotment.lLinkedmember =@llinkmember,CoShareAllotment.Officer_No = @OfficerNo, CoShareAllotment.JointShareHolding = @Joint, CoShareAllotment.BFwdDateAllocated = @BFDA WHERE (((CoShareAllotment.ref_no)=@Refno))"


            Dim pars(16) As System.Data.Common.DbParameter
            pars(0) = DAC_DAL.Dac.Parameter("@TypeofShare", cdata.ltype)
            pars(1) = DAC_DAL.Dac.Parameter("@ClientID", cdata.ClientNo)
            pars(2) = DAC_DAL.Dac.Parameter("@MemberNo", cdata.MemberNo)
            pars(3) = DAC_DAL.Dac.Parameter("@AmountPayable", cdata.AmountPayable)
            pars(4) = DAC_DAL.Dac.Parameter("@NoOfShares", cdata.NumberofShares)
            ' DatePaid has no method exception: 01/01/1700 always becomes null.
            If cdata.DatePaid = CDate("01/01/1700") Then pars(5) = DAC_DAL.Dac.Parameter("@DatePaid", DBNull.Value) Else pars(5) = DAC_DAL.Dac.Parameter("@DatePaid", cdata.DatePaid)
            ' The 01/01/1700 "no date" value becomes null, except with lMethod 2, where 11/11/1918
            ' is stored; ConvertRowtoclass reads that back as 1700 again.
            If cdata.DateAllocated = CDate("01/01/1700") Then
                If cdata.lMethod <> 2 Then
                    pars(6) = DAC_DAL.Dac.Parameter("@DateAllocated", DBNull.Value)
                Else : pars(6) = DAC_DAL.Dac.Parameter("@DateAllocated", #1918-11-11#)
                End If
            Else : pars(6) = DAC_DAL.Dac.Parameter("@DateAllocated", cdata.DateAllocated)
            End If
            pars(7) = DAC_DAL.Dac.Parameter("@TotalPayable", cdata.TotalPayable)
            pars(8) = DAC_DAL.Dac.Parameter("@TotalPaid", cdata.TotalPaid)
            pars(9) = DAC_DAL.Dac.Parameter("@lMethod", cdata.lMethod)
            pars(10) = DAC_DAL.Dac.Parameter("@lLinkRefno", cdata.lLinkRefno)
            pars(11) = DAC_DAL.Dac.Parameter("@bFrom", cdata.bFrom)
            pars(12) = DAC_DAL.Dac.Parameter("@llinkmember", cdata.lLinkMemberNo)
            pars(13) = DAC_DAL.Dac.Parameter("@OfficerNo", cdata.Officer_No)
            pars(14) = DAC_DAL.Dac.Parameter("@Joint", cdata.JointShareHolding)
            If cdata.BroughtForwardAllocatedDate = CDate("01/01/1700") Then
                If cdata.lMethod <> 2 Then
                    pars(15) = DAC_DAL.Dac.Parameter("@BFDA", DBNull.Value)
                Else : pars(15) = DAC_DAL.Dac.Parameter("@BFDA", #1918-11-11#)
                End If
            Else : pars(15) = DAC_DAL.Dac.Parameter("@BFDA", cdata.BroughtForwardAllocatedDate)
            End If

            ' Refno is the last parameter because its placeholder is in the WHERE clause at the
            ' end of the statement.
            pars(16) = DAC_DAL.Dac.Parameter("@Refno", lrefno)


            DAC_DAL.Dac.ExecNonQueryParam(strsql, pars)

        Catch ex As Exception
            ' Errors are passed on to the caller instead of being logged here.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Fills the jointshareholders text of joint allotments that do not have it yet. It first maps
    ''' each such row's ref_no to its officer_no, then for each one reads the matching
    ''' cojointshareholdingnames rows and writes the names back. Rows that already have text are
    ''' skipped by the IS null filter; rows with no name records stay null and are picked up again
    ''' on the next run.
    ''' </summary>
    Public Sub MoveJointShareholdersIntoAllotmentTable()
        Dim _SQL1 As String
        Dim _SQL2 As String
        Dim _SQLStringsWholeStruck As New System.Text.StringBuilder()
        Dim _ShareHolderNames As String
        Dim _JointShareAllotmentDataTable As DataTable
        Dim _SQLOfficerDataTable As DataTable
        Dim _DataRowJointShare As DataRow
        Dim _DataRowOfficer As DataRow
        Dim _DictionaryOfOfficerNumsAndJointShareKeys As New Dictionary(Of Int32, Int32)

        Try
            'Get all the shareAllotmet rows with Join shareholding = True and fetch the forename and surname of the  and 
            'save it to the the sharallocated table under joinmembers field
            _SQL1 = "SELECT ref_no, officer_no FROM coshareallotment WHERE jointshareholding = -1 AND jointshareholders IS null "


            _JointShareAllotmentDataTable = DAC_DAL.Dac.ExecuteDataTable(_SQL1)
            If Not _JointShareAllotmentDataTable Is Nothing AndAlso _JointShareAllotmentDataTable.Rows.Count > 0 Then
                For Each _DataRowJointShare In _JointShareAllotmentDataTable.Rows
                    ' The key is the allotment ref_no and the value is its officer_no, so a
                    ' repeated ref_no would make Add throw and end the run in the Catch.
                    _DictionaryOfOfficerNumsAndJointShareKeys.Add(CInt(_DataRowJointShare("ref_no")), CInt(_DataRowJointShare("officer_no")))
                Next
            End If

            'Fetch the joint policiyholder names
            For Each _OfficerReferenceNumber As Integer In _DictionaryOfOfficerNumsAndJointShareKeys.Keys
                ' Cleared for each allotment so that names from the previous one are not carried
                ' over.
                _SQLStringsWholeStruck.Clear()
                ' Despite its name, the loop variable holds the allotment ref_no; the officer_no
                ' it maps to is the member_no looked up here.
                _SQL2 = "SELECT * FROM cojointshareholdingnames WHERE member_no = " & _DictionaryOfOfficerNumsAndJointShareKeys(_OfficerReferenceNumber).ToString
                _SQLOfficerDataTable = DAC_DAL.Dac.ExecuteDataTable(_SQL2)
                If Not _SQLOfficerDataTable Is Nothing AndAlso _SQLOfficerDataTable.Rows.Count > 0 Then
                    For Each _DataRowOfficer In _SQLOfficerDataTable.Rows
                        ' Each name is written as forename, space, surname and a line break, so
                        ' two name rows give two lines, each ending in a line break.
                        _SQLStringsWholeStruck.Append(_DataRowOfficer("forename") + " " + _DataRowOfficer("surname") + vbNewLine)
                    Next
                    'save it to the coshare allocated under joint shareholders field
                    Dim _UpdatePars(1) As System.Data.Common.DbParameter
                    _UpdatePars(0) = DAC_DAL.Dac.Parameter("@Names", _SQLStringsWholeStruck.ToString)
                    _UpdatePars(1) = DAC_DAL.Dac.Parameter("@Refno", _OfficerReferenceNumber)
                    DAC_DAL.Dac.ExecNonQueryParam("UPDATE coshareallotment SET jointshareholders = @Names WHERE ref_no = @Refno", _UpdatePars)
                End If
            Next
        Catch ex As Exception
            ' Any error stops the loop and is shown in a message box, and the allotments not yet
            ' reached stay unfilled.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new allotment from cdata, using the same null and 11/11/1918 date rules as
    ''' UpdateShareAllocationDetailsByRefno. It returns whatever ExecNonQueryParam returns; a
    ''' failure is rethrown, so the starting value -1 is not what a failed insert produces.
    ''' </summary>
    Public Function InsertShareAllocationDetails(ByVal cdata As ShareAllotted) As Long
        Dim ret As Long = -1
        Try
            Dim pars(15) As System.Data.Common.DbParameter
            pars(0) = DAC_DAL.Dac.Parameter("@TypeofShare", cdata.ltype)
            pars(1) = DAC_DAL.Dac.Parameter("@ClientID", cdata.ClientNo)
            pars(2) = DAC_DAL.Dac.Parameter("@MemberNo", cdata.MemberNo)
            pars(3) = DAC_DAL.Dac.Parameter("@AmountPayable", cdata.AmountPayable)
            pars(4) = DAC_DAL.Dac.Parameter("@NoOfShares", cdata.NumberofShares)
            If cdata.DatePaid = CDate("01/01/1700") Then pars(5) = DAC_DAL.Dac.Parameter("@DatePaid", DBNull.Value) Else pars(5) = DAC_DAL.Dac.Parameter("@DatePaid", cdata.DatePaid)
            If cdata.DateAllocated = CDate("01/01/1700") Then
                If cdata.lMethod <> 2 Then
                    pars(6) = DAC_DAL.Dac.Parameter("@DateAllocated", DBNull.Value)
                Else : pars(6) = DAC_DAL.Dac.Parameter("@DateAllocated", #1918-11-11#)
                End If
            Else : pars(6) = DAC_DAL.Dac.Parameter("@DateAllocated", cdata.DateAllocated)
            End If
            pars(7) = DAC_DAL.Dac.Parameter("@TotalPayable", cdata.TotalPayable)
            pars(8) = DAC_DAL.Dac.Parameter("@TotalPaid", cdata.TotalPaid)
            pars(9) = DAC_DAL.Dac.Parameter("@lmethod", cdata.lMethod)
            pars(10) = DAC_DAL.Dac.Parameter("@lLinkRefno", cdata.lLinkRefno)
            pars(11) = DAC_DAL.Dac.Parameter("@bFrom", cdata.bFrom)
            pars(12) = DAC_DAL.Dac.Parameter("@llinkedmember", cdata.lLinkMemberNo)
            pars(13) = DAC_DAL.Dac.Parameter("@OfficerNo", cdata.Officer_No)
            pars(14) = DAC_DAL.Dac.Parameter("@Joint", cdata.JointShareHolding)
            If cdata.BroughtForwardAllocatedDate = CDate("01/01/1700") Then
                If cdata.lMethod <> 2 Then
                    pars(15) = DAC_DAL.Dac.Parameter("@BFDA", DBNull.Value)
                Else : pars(15) = DAC_DAL.Dac.Parameter("@BFDA", #1918-11-11#)
                End If
            Else : pars(15) = DAC_DAL.Dac.Parameter("@BFDA", cdata.BroughtForwardAllocatedDate)
            End If
            ' The column list, the values list and the pars array must keep the same order, with
            ' TypeofShare first and BFwdDateAllocated last.
            ret = DAC_DAL.Dac.ExecNonQueryParam("Insert Into CoShareAllotment (TypeofShare,client_no,Member_No,AmountPayable,NumberofShares,DatePaid,DateAllocated,TotalPayable,TotalPaid,Method,LinkedRefno,bFrom,lLinkedmember,Officer_No,JointShareHolding, BFwdDateAllocated) values( @TypeofShare,@ClientID, @MemberNo, @AmountPayable, @NoOfShares,  @DatePaid,@DateAllocated, @TotalPayable, @TotalPaid,@lmethod,@lLinkRefno,@bFrom,@llinkedmember,@OfficerNo,@Joint,@BFAD)", pars)
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Asks the user for confirmation, then deletes the allotment, and when Blinked is set also
    ''' deletes every row whose LinkedRefno points to it (the other side of a transfer). It returns
    ''' True whether the user answered Yes or No. An exception returns Nothing, which is False for a
    ''' Boolean, and by then the first delete may already have run.
    ''' </summary>
    Public Function RemoveAllocation(ByVal lRefno As Integer, ByVal sname As String, ByVal Blinked As Boolean) As Boolean
        Try
            Dim lText As String
            If Blinked = False Then
                lText = "Are you sure you want delete the Share allocation(" & sname & ")"
            Else
                lText = "Are you sure you want delete the Share allocation(" & sname & ")." & vbCrLf &
                 " The allocation is a transfer( both sides of the transfer will be removed)"
            End If
            If MsgBox(lText, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Remove Allocation") = MsgBoxResult.Yes Then
                ' The main row is deleted before the linked rows; the two statements are sent
                ' separately.
                DAC_DAL.Dac.ExecNonQuery(String.Format("Delete from CoShareAllotment where Ref_no = {0}", lRefno).ToString)
                If Blinked Then
                    DAC_DAL.Dac.ExecNonQuery(String.Format("Delete from CoShareAllotment where LinkedRefno = {0}", lRefno).ToString)
                End If
            End If
            Return True
        Catch
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Expects a table with the columns of getShareCapitalDetailsByClient (ref_no, class,
    ''' nominalvalue, authorised, stype, curr) and builds one ShareClass per row. An empty or
    ''' Nothing table gives an empty list.
    ''' </summary>
    Public Function GetExistingShareCapitals(ByVal tbl As DataTable) As List(Of ClsShareList.ShareClass)
        Dim lcapital As List(Of ClsShareList.ShareClass) = New List(Of ClsShareList.ShareClass)
        Dim _Int32 As Int32
        If (Not tbl Is Nothing) AndAlso tbl.Rows.Count > 0 Then

            For Each _Datarow As DataRow In tbl.Rows
                Dim cShare As ClsShareList.ShareClass = New ClsShareList.ShareClass
                ' Null values fall back to defaults: ref_no becomes -1, class becomes "", and
                ' numbers become 0. A null curr gives the string "0", because the 0 from the IIf
                ' is converted to String.
                Dim lRef As Long = IIf(IsDBNull(_Datarow("ref_no")) = True, -1, _Datarow("ref_no"))
                Dim sClass As String = IIf(IsDBNull(_Datarow("class")) = True, "", _Datarow("class"))
                Dim nominalCurrency As Decimal = IIf(IsDBNull(_Datarow("nominalvalue")) = True, 0.0, _Datarow("nominalvalue"))
                Dim lAuthorised As Long = IIf(IsDBNull(_Datarow("authorised")) = True, 0, _Datarow("authorised"))
                Dim stype As Integer = IIf(IsDBNull(_Datarow("stype")) = True, 0, _Datarow("stype"))
                Dim scurr As String = IIf(IsDBNull(_Datarow("curr")) = True, 0, _Datarow("curr"))

                'Get the VotingRights from the cosharecapital table
                Dim _SQL As String = "SELECT votingrights FROM cosharecapital WHERE ref_no = " & lRef.ToString
                Dim sVote As String
                Try
                    ' If there is no row, or votingrights is null, reading or assigning the value
                    ' throws, and the Catch sets sVote to "".
                    Dim dt As DataTable = DAC_DAL.Dac.ExecDataReader(_SQL, False)
                    If Not dt Is Nothing Then
                        sVote = dt(0)("votingrights")
                    End If
                Catch ex As Exception
                    sVote = ""
                End Try

                cShare.Refno = lRef
                cShare.NominalValue = nominalCurrency
                cShare.sClass = sClass
                cShare.ShareType = stype
                cShare.AuthSharecapital = lAuthorised
                cShare.sCurrency = scurr
                ' _Int32 starts at 0 and goes up by one after each item, so MatchingRowIndex
                ' equals the row's position in tbl and the item's index in the list.
                cShare.MatchingRowIndex = _Int32
                cShare.Voting = sVote
                lcapital.Add(cShare)
                _Int32 += 1
            Next
        End If


        Return lcapital
    End Function

End Class
