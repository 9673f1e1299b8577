' Reads and rewrites officer, shareholding and link rows for a company through the Dac data
' helper, keeping CVOfficers, CoShareAllotment, memberAllocation and LinkManagement in step.
' Reflect_OfficerID drives the main path. First getShareKey works out which CVOfficerID a person's
' allotments should point at. Then the person's CoShareAllotment rows are moved from the old key
' to that key, and the key returned from that step is passed on to rewrite the person's
' memberAllocation rows. The other methods are single-statement lookups and updates keyed by
' company ID, person key (OfficerRefNo) or CVOfficerID, plus a row insert that fills missing
' columns from the table's column defaults. Errors reach the caller in every method except
' InsertDataRow, which shows a message box and returns 0.
Imports ClientManager_DAL
Imports DAC_DAL
Imports System.ComponentModel.DataAnnotations
Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlTypes

''' <summary>
''' Represenation of the CVOfficersTable business layer
''' </summary>
''' <remarks></remarks>
Partial Public Class CVOfficersBLL
#Region "Constructor"
    Public Sub New()

    End Sub

#End Region

#Region "Properties"

#End Region

#Region "Methods and Functions"
    ''' <summary>
    ''' Filters only on OfficerRefNo and the joint flag, with no company or officer-type condition,
    ''' so a qualifying row in any company counts. Returns 0 when no row qualifies, otherwise one
    ''' matching CVOfficerID, converted to Long.
    ''' </summary>
    Public Function ExistsAsSingleShareholding(ByVal pPersonKey As Long) As Long
        Dim lReturn As Long = 0
        Try
            'This will return the first row of non linked shareholding where the CVOFficers row is linked to the passed
            'OfficerKey's ClientstoreRefNo.
            Dim strSQL As String = String.Format("SELECT TOP(1) CVOfficerID FROM CVOfficers WHERE OfficerRefNo = {0} AND (JointShareHolding is null or JointShareHolding = 0)", pPersonKey).ToString
            Dim dt As DataTable = Dac.ExecDataTable(strSQL)
            If dt.Rows.Count > 0 Then
                lReturn = dt.Rows(0).Item("CVOfficerID")
            End If

        Catch
            Throw
        End Try
        Return lReturn
    End Function


    ''' <summary>
    ''' This function will update CoShareAllotment and MemberAllocation to reflect chages for a non joints
    ''' N.B. Even though we are calling into the child functions we set the JointShareHolder before each call
    ''' </summary>
    ''' <param name="pCompany_ID"></param>
    ''' <param name="pPersonKey"></param>
    ''' <param name="pOfficerKey"></param>
    ''' <param name="pShareKey"></param>
    ''' <param name="pOfficerType"></param>
    ''' <param name="pJointShareHolders"></param>
    ''' <returns>a long value for the ShareCertificateHeld which may be Zero</returns>
    ''' <remarks></remarks>
    Public Function Reflect_OfficerID(ByVal pCompany_ID As Long, _
                                      ByVal pPersonKey As Long, _
                                      ByVal pOfficerKey As Long, _
                                      ByVal pShareKey As Long, _
                                      ByVal pOfficerType As Long, _
                                      ByVal pJointShareHolders As Boolean _
                                      ) As Long


        Dim pNewShareKey As Long = 0

        Try

            ' Must run first, because its result is the new key that the memberAllocation step
            ' compares against the old key and writes into the rows. Example with the debug
            ' setting off: old key 0, getShareKey gives 42 and the person is not joint.
            ' CoShareAllotment rows holding 0 or null become 42, and 42 is returned and passed on.
            pNewShareKey = Reflect_OfficerID_ToShareAllocation(pCompany_ID, pPersonKey, pOfficerKey, pShareKey, pOfficerType, pJointShareHolders)
            ' Receives the key chosen above as pNewShareKey. The caller's result comes from the
            ' share-allocation step, not from this call.
            Reflect_OfficerID_ToMemberAllocation(pCompany_ID, pPersonKey, pOfficerKey, pShareKey, pOfficerType, pJointShareHolders, pNewShareKey)

        Catch ex As Exception
            Throw
        End Try

        Return pNewShareKey

    End Function

    ''' <summary>
    ''' Moves a person's CoShareAllotment rows for the company from the old key pShareKey to the key
    ''' getShareKey derives for officer row pOfficerKey. It also writes the JointShareHolding column
    ''' and returns the key now in effect.
    ''' </summary>
    Public Function Reflect_OfficerID_ToShareAllocation(ByVal pCompany_ID As Long, _
                                                        ByVal pPersonKey As Long, _
                                                        ByVal pOfficerKey As Long, _
                                                        ByVal pShareKey As Long, _
                                                        ByVal pOfficerType As Long, _
                                                        ByVal pJointShareHolders As Boolean _
                                                        ) As Long
        ' Replaced by ThisKey once the update logic finishes without an exception. Callers
        ' therefore receive the derived key, or 0 in the detach case, rather than the incoming
        ' key.
        Dim pNewShareKey As Long = pShareKey 'Assume nothing is going to change
        Dim strSQL As New System.Text.StringBuilder
        ' Three slots, filled in the same order in every branch below: company, person, old key.
        Dim lParams(2) As System.Data.Common.DbParameter
        Dim ThisKey As Long = 0
        ' Computed outside the Try, so a failure here propagates directly. A result of 0 means the
        ' officer row was not found, or it is neither type 5 nor flagged joint.
        ThisKey = getShareKey(pCompany_ID, pOfficerKey)
        Try
            ' GetSetting reads a stored Visual Basic application setting with a default of 0. Only
            ' a value of 1 selects the branch below; any other value uses the rule in the Else
            ' branch.
            If GetSetting("cm+", "controls", "pmdebugsharesfix", 0) = 1 Then
                ' In this branch nothing is written at all when the derived key is 0.
                If ThisKey > 0 Then
                    ' Joint holders are always re-pointed to the derived key, even when it already
                    ' equals the old key.
                    If pJointShareHolders Then
                        ' Add Detail
                        lParams(0) = Dac.Parameter("@ClientNo", pCompany_ID)
                        lParams(1) = Dac.Parameter("@PersonKey", pPersonKey)
                        lParams(2) = Dac.Parameter("@OldShareKey", pShareKey)
                        ' Rows are matched on company, person and the old key, and they receive
                        ' the derived key together with the joint flag.
                        strSQL.AppendFormat("UPDATE CoShareAllotment SET Officer_No = {0}, JointShareHolding = {1} WHERE Client_No = @ClientNo AND Member_No = @PersonKey AND ", ThisKey, pJointShareHolders)
                        ' An old key of 0 also matches rows whose Officer_No is null, so unlinked
                        ' rows are handled the same as rows holding 0.
                        If pShareKey = 0 Then
                            strSQL.Append("(Officer_No = @OldShareKey or Officer_No is null)")
                        Else
                            strSQL.Append("Officer_No = @OldShareKey")
                        End If
                        Dac.ExecNonQueryParam(strSQL.ToString, lParams)

                    ElseIf pShareKey > 0 Then
                        ' A non-joint holder that had an old key is detached: resetting ThisKey to
                        ' 0 makes the rows get Officer_No 0 and makes the method return 0 instead
                        ' of the derived key. Example: old key 17, derived 42, not joint, so rows
                        ' holding 17 become 0 and 0 is returned.
                        ThisKey = 0 'There shoouldn't be one
                        ' Add Detail
                        lParams(0) = Dac.Parameter("@ClientNo", pCompany_ID)
                        lParams(1) = Dac.Parameter("@PersonKey", pPersonKey)
                        lParams(2) = Dac.Parameter("@OldShareKey", pShareKey)
                        strSQL.AppendFormat("UPDATE CoShareAllotment SET Officer_No = {0}, JointShareHolding = {1} WHERE Client_No = @ClientNo AND Member_No = @PersonKey AND ", ThisKey, pJointShareHolders)
                        If pShareKey = 0 Then
                            strSQL.Append("(Officer_No = @OldShareKey or Officer_No is null)")
                        Else
                            strSQL.Append("Officer_No = @OldShareKey")
                        End If
                        Dac.ExecNonQueryParam(strSQL.ToString, lParams)

                    End If
                End If

            Else
                ' Default rule: write when the derived key differs from the old key, or whenever
                ' the holder is joint. Example: old 42, derived 42, not joint, so no write and 42
                ' is returned. Old 0, derived 42, so rows holding 0 or null become 42.
                If pShareKey <> ThisKey OrElse pJointShareHolders Then
                    ' Add Detail
                    lParams(0) = Dac.Parameter("@ClientNo", pCompany_ID)
                    lParams(1) = Dac.Parameter("@PersonKey", pPersonKey)
                    lParams(2) = Dac.Parameter("@OldShareKey", pShareKey)
                    strSQL.AppendFormat("UPDATE CoShareAllotment SET Officer_No = {0}, JointShareHolding = {1} WHERE Client_No = @ClientNo AND Member_No = @PersonKey AND ", ThisKey, pJointShareHolders)
                    If pShareKey = 0 Then
                        strSQL.Append("(Officer_No = @OldShareKey or Officer_No is null)")
                    Else
                        strSQL.Append("Officer_No = @OldShareKey")
                    End If
                    Dac.ExecNonQueryParam(strSQL.ToString, lParams)

                End If

            End If

            ' Reached on every path that does not throw, so the result is the derived key, or 0
            ' after the detach case.
            pNewShareKey = ThisKey

        Catch ex As Exception
            Throw

        End Try

        Return pNewShareKey

    End Function


    ''' <summary>
    ''' Points the person's memberAllocation rows for the company at pNewShareKey, or sets them to 0
    ''' for a non-joint holder, and returns pNewShareKey. The rows are chosen by
    ''' GetMemberAllocationRelectionTable using the old key.
    ''' </summary>
    Public Function Reflect_OfficerID_ToMemberAllocation(ByVal pCompany_ID As Long, _
                                                        ByVal pPersonKey As Long, _
                                                        ByVal pOfficerKey As Long, _
                                                        ByVal pShareKey As Long, _
                                                        ByVal pOfficerType As Long, _
                                                        ByVal pJointShareHolders As Boolean, _
                                                        ByVal pNewShareKey As Long _
                                                        ) As Long
        Dim pReturnShareKey As Long = pShareKey  'Likely not to change!
        Dim MemberAllocationTable As DataTable
        Dim MemberAllocationRow As DataRow
        Dim strSQL As New System.Text.StringBuilder
        Dim ThisKey As Long = 0
        ThisKey = pNewShareKey
        Try
            ' Joint holders get rows whose Officer_No equals the old key. Non-joint holders get
            ' rows whose Officer_No is 0 or null.
            MemberAllocationTable = GetMemberAllocationRelectionTable(pCompany_ID, pPersonKey, pShareKey, pJointShareHolders)
            For Each MemberAllocationRow In MemberAllocationTable.Rows
                ' The builder is reused for every row, so it must be emptied before each statement
                ' is built.
                strSQL.Clear()
                ' The test does not depend on the row, so either every fetched row is updated or
                ' none is. Nothing is written when the old and new keys match.
                If pShareKey <> ThisKey Then
                    ' Add Detail
                    strSQL.Append("UPDATE memberAllocation ")
                    ' Non-joint rows always receive 0, even when pNewShareKey is non-zero. Because
                    ' the rows fetched for that case already hold 0 or null, the effect is that
                    ' null values become 0.
                    If pJointShareHolders Then
                        strSQL.AppendFormat("SET Officer_No = {0} ", ThisKey)
                    Else
                        strSQL.Append("SET Officer_No = 0 ")
                    End If
                    ' Each row is updated on its own, by the RefNo returned from the selection
                    ' query.
                    strSQL.AppendFormat("WHERE Refno = {0} ", MemberAllocationRow.Item("RefNo"))
                    Dac.ExecNonQuery(strSQL.ToString)
                End If
            Next
            ' Returned even when no row was fetched or updated.
            pReturnShareKey = ThisKey

        Catch ex As Exception
            Throw

        End Try
        Return pReturnShareKey
    End Function

    ''' <summary>
    ''' Returns only the RefNo of matching allocations. The company is checked through the joined
    ''' Dividends row (D.Client_no). P.OfficerID is compared with the person key, and P.Officer_No
    ''' with the share key.
    ''' </summary>
    Public Function GetMemberAllocationRelectionTable(ByVal pCompanyID As Long, ByVal pPersonKey As Long, ByVal pShareKey As Long, ByVal pJointShareHolder As Boolean) As DataTable
        Dim dt As DataTable
        Dim strSQL As New System.Text.StringBuilder

        Try
            strSQL.Append("SELECT P.RefNo FROM memberAllocation AS P ")
            strSQL.Append("INNER JOIN Dividends AS D ON P.DividendID = D.RefNo ")
            strSQL.AppendFormat("WHERE D.Client_no = {0} AND P.OfficerID = {1} AND ", pCompanyID, pPersonKey)
            If pJointShareHolder Then
                ' In the joint case a share key of 0 matches only rows holding 0, not rows holding
                ' null.
                strSQL.AppendFormat("P.Officer_No = {0}", pShareKey)
            Else
                strSQL.Append("(P.Officer_No = 0 or P.Officer_No is null)")
            End If

            dt = Dac.ExecuteDataTable(strSQL.ToString)

        Catch ex As Exception
            dt = Nothing
            Throw
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Counts every CVOfficers row for the person in the company, whatever its officer type. The
    ''' scalar result is converted implicitly to Long.
    ''' </summary>
    Public Function CountPersonAsOfficer(ByVal pCompanyID As Long, ByVal pPersonKey As Long) As Long
        Dim i As Long = 0
        Dim strSQL As String = String.Format("SELECT COUNT(CVOfficerID) AS Refs FROM CVOfficers WHERE CompanyID  = {0} AND OfficerRefNo = {1}", pCompanyID, pPersonKey)
        Try
            i = Dac.ExecScalar(strSQL)
        Catch ex As Exception
            Throw
        End Try
        Return i


    End Function

    ''' <summary>
    ''' Derives the CVOfficerID that a person's CoShareAllotment rows should point at for officer
    ''' row pOfficerKey. The whole company is evaluated first and then narrowed to that one officer
    ''' row.
    ''' </summary>
    Public Function getShareKey(ByVal pCompanyID As Long, ByVal pOfficerKey As Long) As Long
        Dim lReturn As Long = 0
        Dim strSQL As New System.Text.StringBuilder

        strSQL.Append("SELECT FullOfficerList.Test2, FullOfficerList.CVOfficerID, Sum(CoShareAllotment.NumberofShares) AS SumOfShares, FullOfficerList.OfficerRefno, FullOfficerList.JointShareHolding ")
        strSQL.Append("FROM ")
        strSQL.Append("( ")
        ' Test2 is the chosen key. With no MissingID it is CVOfficerID when JointShareHolding is
        ' -1, otherwise Test. With a MissingID it is CVOfficerID when UseMe is set, otherwise
        ' Test. Test is the row's own ID for type-5 rows and 0 otherwise, and MissingID only
        ' appears on type-5 rows. So Test2 comes out as the officer's own CVOfficerID for a type-5
        ' or joint-flagged row, and 0 for any other row.
        strSQL.Append("SELECT [TestJointStage1].OfficerRefno, [TestJointStage1].OfficerTypeID, [TestJointStage1].CVOfficerID, [TestJointStage1].Test, [TestJointStage1].JointShareHolding, IIf([MissingID] Is Null,IIf([JointShareHolding]=-1,[CVofficerID],[Test]),IIf([UseMe] Is Not Null,[CVOfficerID],[Test])) AS Test2, MissingOfficers.MissingID, FullAllotments.UseMe ")
        strSQL.Append("FROM ")
        strSQL.Append("( ")
        strSQL.Append("( ")
        ' MissingOfficers: type-5 officer rows whose person and company have CoShareAllotment rows
        ' with an Officer_No that matches no CVOfficers row, for example a null Officer_No.
        strSQL.Append("SELECT DISTINCT CVOfficers_1.CVOfficerID AS MissingID ")
        strSQL.Append("FROM (CoShareAllotment LEFT JOIN CVOfficers ON CoShareAllotment.Officer_No = CVOfficers.CVOfficerID) INNER JOIN CVOfficers AS CVOfficers_1 ON (CoShareAllotment.Member_no = CVOfficers_1.OfficerRefno) AND (CoShareAllotment.client_no = CVOfficers_1.CompanyID) ")
        strSQL.Append("WHERE (((CVOfficers.CVOfficerID) Is Null) AND ((CVOfficers_1.OfficerTypeID)=5)) ")
        strSQL.Append(") AS MissingOfficers ")
        strSQL.Append("RIGHT JOIN ")
        strSQL.Append("( ")
        ' TestJointStage1: every CVOfficers row of the company. The left join to the type-5 subset
        ' on the same ID sets Test to the row's own ID when it is type 5, and to 0 otherwise. The
        ' company condition sits in HAVING over the grouped columns.
        strSQL.Append("SELECT DISTINCT CVOfficers.OfficerRefno, CVOfficers_1.OfficerTypeID, CVOfficers.CVOfficerID, IIf([CVOfficers_1].[CVOfficerID] Is Null,0,[CVOfficers_1].[CVOfficerID]) AS Test, CVOfficers.JointShareHolding ")
        strSQL.Append("FROM CVOfficers LEFT JOIN (SELECT * FROM CVOfficers WHERE OfficerTypeID =5)  AS CVOfficers_1 ON CVOfficers.CVOfficerID = CVOfficers_1.CVOfficerID ")
        strSQL.Append("GROUP BY CVOfficers.OfficerRefno, CVOfficers_1.OfficerTypeID, CVOfficers.CVOfficerID, IIf([CVOfficers_1].[CVOfficerID] Is Null,0,[CVOfficers_1].[CVOfficerID]), CVOfficers.JointShareHolding, CVOfficers_1.OfficerTypeID, CVOfficers.CompanyID ")
        strSQL.AppendFormat("HAVING (((CVOfficers.CompanyID)={0})) ", pCompanyID)
        strSQL.Append(") AS TestJointStage1 ON MissingOfficers.MissingID = [TestJointStage1].CVOfficerID ")
        strSQL.Append(") ")
        strSQL.Append("LEFT JOIN ")
        strSQL.Append("( ")
        ' FullAllotments: share totals per Officer_No and member for the company. For a missing
        ' officer, UseMe is non-null only when some allotment already points at that officer's ID.
        strSQL.Append("SELECT Sum(CoShareAllotment.NumberofShares) AS SumOfNumberofShares, CoShareAllotment.Officer_No AS UseMe, CoShareAllotment.Member_no ")
        strSQL.Append("FROM CoShareAllotment ")
        strSQL.AppendFormat("WHERE (((CoShareAllotment.client_no)={0})) ", pCompanyID)
        strSQL.Append("GROUP BY CoShareAllotment.Officer_No, CoShareAllotment.Member_no ")
        strSQL.Append(") AS FullAllotments ON MissingOfficers.MissingID = FullAllotments.UseMe ")
        strSQL.Append(") AS FullOfficerList ")
        ' Joins the company's allotments on the chosen key and the person, which yields
        ' SumOfShares. Only Test2 is read back by this method.
        strSQL.AppendFormat("LEFT JOIN (SELECT * FROM CoShareAllotment WHERE Client_No = {0}) AS CoShareAllotment ON (FullOfficerList.[Test2] = CoShareAllotment.Officer_No) AND (FullOfficerList.OfficerRefno = CoShareAllotment.Member_no)", pCompanyID)
        strSQL.AppendFormat(" WHERE FullOfficerList.CVOfficerID = {0} ", pOfficerKey)
        strSQL.Append("GROUP BY FullOfficerList.Test2, FullOfficerList.CVOfficerID, FullOfficerList.OfficerRefno, FullOfficerList.JointShareHolding ")

        Dim dt As DataTable = Dac.ExecDataTable(strSQL.ToString)
        ' No row gives 0, and a null Test2 also gives 0.
        If dt.Rows.Count <> 0 Then
            Dim drv As DataRow = dt.Rows(0)
            lReturn = IIf(IsDBNull(drv.Item("Test2")), 0, drv.Item("Test2"))
        End If

        Return lReturn
    End Function
    ''' <summary>
    ''' Writes the joint flag on the one officer row identified by both the company and the
    ''' CVOfficerID.
    ''' </summary>
    Public Sub setOfficerJointShareHolding(ByVal pCompanyID As Long, ByVal pOfficerKey As Long, ByVal pJointFlag As Boolean)
        Dim strSQL As String = String.Format("UPDATE CVOfficers SET JointShareHolding = {0} WHERE CompanyID = {1} AND CVOfficerID = {2}", pJointFlag, pCompanyID, pOfficerKey)
        Dac.ExecNonQuery(strSQL)
    End Sub

    Public Function getOfficerJointShareHolding(ByVal pCompanyID As Long, ByVal pOfficerKey As Long) As Boolean

        Dim strSQL As String = String.Format("SELECT JointShareHolding FROM CVOfficers WHERE CompanyID = {0} AND CVOfficerID = {1}", pCompanyID, pOfficerKey)
        Dim oValue As Object = Dac.ExecScalar(strSQL)
        ' A null column reads as False. Any other value is converted to Boolean on return.
        If IsDBNull(oValue) Then Return False
        Return oValue
    End Function


    ''' <summary>
    ''' Checks for the Existance of the Officer association with a Company as any other CvOfficer type: returns CvoFficerID IF it exists!
    ''' </summary>
    ''' <param name="CVOfficerID">Used in checking that we are not trying to create a duplicate row!</param>
    ''' <param name="OfficerRefNo">This is the PersonKey provided by ClientStore</param>
    ''' <param name="CompanyID">This is the CompanyKey provided by ClientStore</param>
    ''' <param name="TypeID">OfficerTypeID = 5 (shareholder) looks for shareholder rows, any other value looks for non-shareholder rows</param>
    ''' <returns>Zero or the CvoffficerID of the existing Officer Row</returns>
    ''' <remarks></remarks>
    Public Function ExistsAsOther(ByVal CVOfficerID As Long, _
                                  ByVal OfficerRefNo As Long, _
                                  ByVal CompanyID As Long, _
                                  ByVal TypeID As Long, _
                                  ByVal JointShareHolding As Boolean _
                                  ) As Long
        Dim lReturn As Long = 0
        Dim strSQL As New System.Text.StringBuilder
        Dim lParams(2) As System.Data.Common.DbParameter

        strSQL.Append("SELECT CVOfficerID FROM CVOfficers WHERE CVOfficerID <> @CVOfficerID AND OfficerRefNo = @OfficerRefno AND CompanyID = @CompanyID AND OfficerTypeID ")
        lParams(0) = Dac.Parameter("@CVOfficerID", CVOfficerID)
        lParams(1) = Dac.Parameter("@OfficerRefNo", OfficerRefNo)
        lParams(2) = Dac.Parameter("@CompanyID", CompanyID)
        ' Only the exact value 5 selects type-5 rows. Every other TypeID, including 0, searches
        ' rows of any type other than 5.
        If TypeID = 5 Then
            strSQL.Append("= 5 AND ")
        Else
            strSQL.Append("<> 5 AND ")
        End If
        ' Joint rows hold -1, while non-joint covers both null and 0. A row holding any other
        ' value matches neither filter.
        If JointShareHolding Then
            strSQL.Append("JointShareHolding = -1")
        Else
            strSQL.Append("(JointShareHolding is null or JointShareHolding = 0)")
        End If

        Dim dt As DataTable = Dac.ExecuteDataTable(strSQL.ToString, lParams)
        ' Returns one matching CVOfficerID, or 0 when none exists.
        If dt.Rows.Count <> 0 Then
            lReturn = dt.Rows(0).Item("CVOfficerID")
        End If

        Return lReturn

    End Function


    ''' <summary>
    ''' This function takes into consideration the fact that the SHAREHOLDER is NOT being created as a JOITN ShAREHOLDER
    ''' </summary>
    ''' <param name="PersonKey">The Refno on ClientSTore for the CVOfficer record</param>
    ''' <param name="CompanyID">The CompanyID</param>
    ''' <returns>0 if DOES NOT EXIST ELSE the CVOfficerID</returns>
    ''' <remarks>Not a joint sharehodler if OFFICERTYPEID = 5 AND JointSHAReHolding IS NULL or JointShareHolding = 0</remarks>
    Public Function ExistsAsNonJointShareHolder(ByVal PersonKey As Long, ByVal CompanyID As Long) As Long
        Dim iReturn As Long = 0
        Dim dt As DataTable = Dac.ExecDataTable(String.Format("SELECT CVOfficerID FROM CVOfficers WHERE OFFICERTYPEID = 5 AND (JointShareHolding is null or JointShareHolding = 0) AND OfficerRefNo = {0} AND CompanyID = {1}", PersonKey, CompanyID))
        If dt.Rows.Count > 0 Then
            ' A null ID reads as 0, the same result as when no row is found.
            iReturn = IIf(dt.Rows(0).Item("CVOfficerID").Equals(DBNull.Value), 0, dt.Rows(0).Item("CVOfficerID"))
        End If
        Return iReturn
    End Function

    ''' <summary>
    ''' Sets all the Zero shareholding Officer keys for a single shareholder for the Company and Member in the SHarepairingAllotment=Table
    ''' </summary>
    ''' <param name="OfficerRefNo">This is the Rwg NO of the Ofiice auoitn Entry in CLientStore</param>
    ''' <param name="CompanyID">This is the Clientno or companyID</param>
    ''' <returns>True = OK and False = FAILED</returns>
    ''' <remarks></remarks>
    Public Function setZeroShareKeyTo(ByVal OfficerRefNo As Long, _
                                        ByVal CompanyID As Long, _
                                        ByVal NewShareKey As Long _
                                        ) As Boolean
        ' Starts True. The Catch sets False but then rethrows, so a normal return is always True,
        ' however many rows changed.
        Dim Returned As Boolean = True
        Dim iNoUp As Integer = 0       ' returned value
        Dim sSQL As New StringBuilder
        Dim lparams(2) As DbParameter
        Try
            sSQL.Append("UPDATE CoShareAllotment SET ")
            sSQL.Append("[Officer_No] = @NSK ")
            lparams(0) = Dac.Parameter("@NSK", NewShareKey)
            sSQL.Append("WHERE [Member_No] = @ORN ")
            lparams(1) = Dac.Parameter("@ORN", OfficerRefNo)
            sSQL.Append("AND [Client_No]= @CID ")
            lparams(2) = Dac.Parameter("@CID", CompanyID)
            ' Only an Officer_No of exactly 0 matches, and null rows are left alone.
            ' setZeroMemberAllocationTo differs: it also picks up null rows through
            ' GetMemberAllocationRelectionTable.
            sSQL.Append("AND [Officer_No]=0")
            iNoUp = Dac.ExecNonQueryParam(sSQL.ToString, lparams)
        Catch ex As Exception
            Returned = False
            Throw

        End Try
        Return Returned
    End Function

    ''' <summary>
    ''' Sets all the Zero shareholding Officer keys for a single shareholder for the Company and Member in the MemebrAllocation-Table
    ''' </summary>
    ''' <param name="OfficerRefNo">This is the Rwg NO of the Ofiice auoitn Entry in CLientStore</param>
    ''' <param name="CompanyID">This is the Clientno or companyID</param>
    ''' <returns>True = OK and False = FAILED</returns>
    ''' <remarks></remarks>
    Public Function setZeroMemberAllocationTo(ByVal OfficerRefNo As Long, _
                                                ByVal CompanyID As Long, _
                                                ByVal NewShareKey As Long _
                                                ) As Boolean
        Dim Returned As Boolean = True
        Dim iNoUp As Integer = 0       ' returned value
        Dim sSQL As New StringBuilder
        Dim lparams(1) As DbParameter
        Dim dt As DataTable
        Try
            ' Share key 0 with the non-joint switch selects the person's allocations in the
            ' company whose Officer_No is 0 or null.
            dt = GetMemberAllocationRelectionTable(CompanyID, OfficerRefNo, 0, False)
            If dt.Rows.Count <> 0 Then
                For Each dr As DataRow In dt.Rows
                    sSQL.Clear()
                    sSQL.Append("UPDATE MemberAllocation SET ")
                    sSQL.Append("[Officer_No] = @NSK ")
                    ' Both slots of the parameter array are refilled on every pass, so each
                    ' statement carries the current row's RefNo.
                    lparams(0) = Dac.Parameter("@NSK", NewShareKey)
                    sSQL.Append("WHERE [RefNo] = @RefNo ")
                    lparams(1) = Dac.Parameter("@RefNo", dr.Item("RefNo"))
                    iNoUp = Dac.ExecNonQueryParam(sSQL.ToString, lparams)
                Next
            End If

        Catch ex As Exception
            Returned = False
            Throw

        End Try
        Return Returned
    End Function

    ''' <summary>
    ''' Delete the Link mnaagement record
    ''' </summary>
    ''' <param name="pCVOfficerID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DeleteLinkManagement(ByVal pCVOfficerID As Long) As Boolean
        Dim Returned As Boolean = True

        Dim sSQL As String = String.Format("DELETE FROM LinkManagement WHERE CVOfficerID = {0}", pCVOfficerID)
        Try
            ' A key of 0 skips the delete and the method still returns True.
            If Not pCVOfficerID = 0 Then
                Dac.ExecNonQuery(sSQL)
            End If
        Catch ex As Exception
            Returned = False
            Throw
        End Try
        Return Returned

    End Function

    Public Function ChangeLinkManagementType(ByVal pCVOfficerID As Long, ByVal pOfficerType As String) As Boolean
        Dim Returned As Boolean = True

        Dim sSQL As String = "UPDATE LinkManagement SET DescriptionOfAss = @DESC WHERE CVOfficerID = @CVID"
        Dim lParams(1) As DbParameter
        Try
            ' A non-zero key and a non-empty description are both required. Otherwise nothing is
            ' written and True is still returned.
            If Not pCVOfficerID = 0 AndAlso Not String.IsNullOrEmpty(pOfficerType) Then
                lParams(0) = Dac.Parameter("@DESC", pOfficerType)
                lParams(1) = Dac.Parameter("@CVID", pCVOfficerID)
                Dac.ExecNonQueryParam(sSQL, lParams)
            End If
        Catch ex As Exception
            Returned = False
            Throw
        End Try
        Return Returned

    End Function
    ''' <summary>
    ''' Brute Force type change of the LinkManagement Table Description of Association by ALL Keys!
    ''' </summary>
    ''' <param name="pCompanyRefNo"></param>
    ''' <param name="pPersonKey"></param>
    ''' <param name="pOfficerKey"></param>
    ''' <param name="pOfficerDescription">This is the new One Writer Label</param>
    ''' <returns>True = Done, False = NotDone.</returns>
    ''' <remarks></remarks>
    Public Function ChangeLinkManagementTypeByAllKeys(ByVal pCompanyRefNo As Long, _
                                                      ByVal pPersonKey As Long, _
                                                      ByVal pOfficerKey As Long, _
                                                      ByVal pOfficerDescription As String) As Boolean
        Dim success As Boolean = False
        Dim stSQL As String = "UPDATE LinkManagement SET DescriptionOfAss = @DESC WHERE [ClientNo] = @CNO AND [AssosiateClientID] = @ACID AND [CVOfficerID] = @CVID"
        Dim lParams(3) As DbParameter
        Try
            ' A Nothing description is stored as an empty string rather than as null.
            lParams(0) = Dac.Parameter("@DESC", If(pOfficerDescription, ""))
            lParams(1) = Dac.Parameter("@CNO", pCompanyRefNo)
            lParams(2) = Dac.Parameter("@ACID", pPersonKey)
            lParams(3) = Dac.Parameter("@CVID", pOfficerKey)
            Dac.ExecNonQueryParam(stSQL, lParams)
            ' Set after the statement runs, whether or not any row matched all three keys.
            success = True
        Catch ex As Exception
            success = False
            Throw
        End Try
        Return success
    End Function


    Public Function getOfficerType(ByVal CVOfficerID As Long) As Long
        ' Reads the type of one officer row, and the scalar is converted implicitly to Long.
        Return Dac.ExecScalar(String.Format("SELECT OFFICERTYPEID FROM CVOfficers WHERE CVOfficerID = {0}", CVOfficerID))
    End Function
#End Region

    ''' <summary>
    ''' '''Possibility of the has Never benne a Director but only a Shareholder and hence of type 5
    ''' </summary>
    ''' <param name="pPersonKey"></param>
    ''' <returns></returns>
    Public Function GetAllOfficerChangesForPersonAsSingleRow(ByVal pPersonKey As Long) As DataRow

        Dim dRow As DataRow
        Dim pParams(0) As DbParameter
        Try
            ' Takes the minimum of each change column over every CVOfficers row for the person, in
            ' any company and of any type. A person recorded only as type 5 therefore still yields
            ' values. An aggregate query without GROUP BY returns one row of nulls when nothing
            ' matches.
            Dim strSQL As String = "SELECT Min(CVOfficers.Name_DataChanged) AS Name, Min(CVOfficers.Nationality_DataChanged) AS Nationality, " & _
                                   "Min(CVOfficers.ResAddress_DataChanged) AS ResAddress, Min(CVOfficers.CountryOfRes_DataChanged) AS CountryOfRes " & _
                                   "FROM CVOfficers " & _
                                   "WHERE CVOfficers.OfficerRefno = @RefNo"

            pParams(0) = Dac.Parameter("@RefNo", pPersonKey)
            dRow = Dac.ExecuteFirstDataRow(strSQL, pParams)
        Catch ex As Exception
            dRow = Nothing
            ' push error back to calling object
            Throw
        End Try

        Return dRow
    End Function

    ''' <summary>
    ''' Sets the consent to act of a filed appointment
    ''' </summary>
    ''' <param name="CVofficerRefNo"></param>
    ''' <returns></returns>
    Public Function ConsentToActUpdate(ByVal CVofficerRefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim sSQL As String = String.Empty
        Dim lParams(0) As DbParameter

        Try
            ' Only rows whose appointment has been filed (Appointed_Filed -1) get ConsentToAct -1.
            ' True is returned even when the filter matches nothing.
            sSQL = "UPDATE CVOfficers SET [ConsentToAct] = -1 WHERE [Appointed_Filed]=-1 AND [CVOfficerID] = @RefNo"
            lParams(0) = Dac.Parameter("@RefNo", CVofficerRefNo)

            Dim iRet As Integer = Dac.ExecNonQueryParam(sSQL, lParams)
            bReturn = True

        Catch ex As Exception
            bReturn = False
            ' push error back to calling object
            Throw

        End Try

        Return bReturn

    End Function


    Public Function GetConsentToAct(ByVal pOfficerKey As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim dRow As DataRow
        Dim sSql As String = "SELECT [ConsentToAct] FROM [CVOfficers] WHERE [CVOfficerID] = @RefNo"
        Dim lParams(0) As DbParameter

        Try

            lParams(0) = Dac.Parameter("@RefNo", pOfficerKey)
            dRow = Dac.ExecuteFirstDataRow(sSql, lParams)
            If dRow IsNot Nothing Then
                ' A missing row or a null column both give False.
                bReturn = GlobalFunctions.NzBoolean(dRow.Item("ConsentToAct"), False)
            End If

        Catch ex As Exception
            bReturn = False
            ' push error back to calling object
            Throw
        End Try
        Return bReturn
    End Function

    Public Function Update_JointShareholderName_ByPerson(ByVal PersonKey As Long, _
                                                          ByVal NewForename As String, _
                                                          ByVal NewSurname As String) As Boolean
        Dim bReturn As Boolean = False
        Dim sSQL As String = ""
        Dim lParams(2) As DbParameter

        Try
            ' run the update 
            sSQL = "UPDATE [coJointShareHoldingNames] SET [Forename] = @FN, [Surname] = @SN WHERE [FK_RefNo] = @PK"
            lParams(0) = Dac.Parameter("@FN", NewForename)
            lParams(1) = Dac.Parameter("@SN", NewSurname)
            lParams(2) = Dac.Parameter("@PK", PersonKey)

            Dim iRet As Integer = Dac.ExecNonQueryParam(sSQL, lParams)
            bReturn = True

        Catch ex As Exception
            bReturn = False
            ' push error back to calling object
            Throw
        End Try

        Return bReturn
    End Function

    Public Function Get_PSCs_RestrictionsRefNo(ByVal pPSCKey As Long, ByRef pRestrictionsRefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim dRow As DataRow
        Dim sSql As String = "SELECT [RestrictionsRefNo] FROM [CVOfficers] WHERE [CVOfficerID] = @CVID"
        Dim lParams(0) As DbParameter

        Try

            lParams(0) = Dac.Parameter("@CVID", pPSCKey)
            ' True is returned only when the officer row exists. In that case the ByRef value is
            ' set, with null becoming 0; otherwise it is left as the caller passed it.
            dRow = Dac.ExecuteFirstDataRow(sSql, lParams)
            If dRow IsNot Nothing Then
                pRestrictionsRefNo = GlobalFunctions.NzLong(dRow.Item("RestrictionsRefno"), 0)
                bReturn = True
            End If

        Catch ex As Exception
            bReturn = False
            'push error back to calling object
            Throw
        End Try
        Return bReturn
    End Function

    Public Function Update_PSCs_RestrictionsRefNo(ByVal pPSCKey As Long, ByVal pRestrictionsRefNo As Long) As Boolean
        Dim bReturn As Boolean = False
        Dim sSql As String = "UPDATE [CVOfficers] SET [RestrictionsRefNo] = @RRN WHERE [CVOfficerID] = @CVID"
        Dim lParams(1) As System.Data.Common.DbParameter
        Try
            lParams(0) = Dac.Parameter("@RRN", pRestrictionsRefNo)
            lParams(1) = Dac.Parameter("@CVID", pPSCKey)
            ' True follows once the statement runs, whether or not a row had that key.
            Dac.ExecNonQueryParam(sSql, lParams)
            bReturn = True
        Catch ex As Exception
            bReturn = False
            ' push error back to calling object
            Throw
        End Try
        Return bReturn
    End Function
    ''' <summary>
    ''' Inserts an officer row for Officers of Website WHOSE Name forename or surname ARE changed on Web
    ''' </summary>
    ''' <param name="drRow"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function InsertDataRow(ByVal drRow As DataRow) As Integer

        ' used to pass back number of rows affected
        Dim iNoUp As Integer = 0
        Dim sSQL As New StringBuilder
        Dim sSQLMid As New StringBuilder
        ' Six parameters, one per column, in the order the columns are appended. The column list
        ' and the VALUES list are built side by side and joined at the end.
        Dim lParams(5) As DbParameter

        Try
            'This gets the defsult datables and agnd the columns names found in drRow are used to put the 
            'Columns Values INTO THE INSERT STATEMENT
            Dim dtActual As DataTable = GetCVOfficersTableDefaults()

            sSQL.Append("INSERT INTO CVOfficers (")
            sSQLMid.Append(" VALUES(")

            sSQL.Append("CompanyID, ")
            ' Each of the first four fields uses the same order of preference. First comes drRow's
            ' value, with null becoming 0 or an empty string. Next comes the DefaultValue of the
            ' matching column in dtActual, and last DBNull.
            If drRow.Table.Columns.Contains("CompanyID") Then
                lParams(0) = Dac.Parameter("@CompID", GlobalFunctions.NzLong(drRow.Item("CompanyID"), 0))
            Else
                If dtActual.Columns("CompanyID").DefaultValue Is Nothing OrElse IsDBNull(dtActual.Columns("CompanyID").DefaultValue) Then
                    lParams(0) = Dac.Parameter("@CompID", DBNull.Value)
                Else
                    ' The CompanyID and OfficerRefNo defaults pass through CInt. The OfficerTypeID
                    ' and PersonName defaults are passed as they are.
                    lParams(0) = Dac.Parameter("@CompID", CInt(dtActual.Columns("CompanyID").DefaultValue))
                End If
            End If
            sSQLMid.Append("@CompID, ")

            sSQL.Append("OfficerRefNo, ")
            If drRow.Table.Columns.Contains("OfficerRefNo") Then
                lParams(1) = Dac.Parameter("@OREFNO", GlobalFunctions.NzLong(drRow.Item("OfficerRefNo"), 0))
            Else
                If dtActual.Columns("OfficerRefNo").DefaultValue Is Nothing OrElse IsDBNull(dtActual.Columns("OfficerRefNo").DefaultValue) Then
                    lParams(1) = Dac.Parameter("@OREFNO", DBNull.Value)
                Else
                    lParams(1) = Dac.Parameter("@OREFNO", CInt(dtActual.Columns("OfficerRefNo").DefaultValue))
                End If
            End If
            sSQLMid.Append("@OREFNO, ")

            sSQL.Append("OfficerTypeID, ")
            If drRow.Table.Columns.Contains("OfficerTypeID") Then
                lParams(2) = Dac.Parameter("@OTID", GlobalFunctions.NzLong(drRow.Item("OfficerTypeID"), 0))
            Else
                If dtActual.Columns("OfficerTypeID").DefaultValue Is Nothing OrElse IsDBNull(dtActual.Columns("OfficerTypeID").DefaultValue) Then
                    lParams(2) = Dac.Parameter("@OTID", DBNull.Value)
                Else
                    lParams(2) = Dac.Parameter("@OTID", dtActual.Columns("OfficerTypeID").DefaultValue)
                End If
            End If
            sSQLMid.Append("@OTID, ")

            sSQL.Append("PersonName, ")
            If drRow.Table.Columns.Contains("PersonName") Then
                lParams(3) = Dac.Parameter("@PERNAME", GlobalFunctions.NzString(drRow.Item("PersonName"), ""))

            ElseIf drRow.Table.Columns.Contains("Name") Then
                lParams(3) = Dac.Parameter("@PERNAME", GlobalFunctions.NzString(drRow.Item("Name"), ""))

            Else
                If dtActual.Columns("PersonName").DefaultValue Is Nothing OrElse IsDBNull(dtActual.Columns("PersonName").DefaultValue) Then
                    lParams(3) = Dac.Parameter("@PERNAME", DBNull.Value)
                Else
                    lParams(3) = Dac.Parameter("@PERNAME", dtActual.Columns("PersonName").DefaultValue)
                End If

            End If
            sSQLMid.Append("@PERNAME, ")


            sSQL.Append("DateOfBirth, ")
            If drRow.Table.Columns.Contains("DateOfBirth") Then
                ' DateTime.MinValue stands for a missing or null date and is written as DBNull, so
                ' only a date that differs from it is stored.
                If GlobalFunctions.NzDate(drRow.Item("DateOfBirth"), DateTime.MinValue) <> DateTime.MinValue Then
                    lParams(4) = Dac.Parameter("@DOB", GlobalFunctions.NzDate(drRow.Item("DateOfBirth"), DateTime.MinValue))
                Else
                    lParams(4) = Dac.Parameter("@DOB", DBNull.Value)
                End If
            Else
                lParams(4) = Dac.Parameter("@DOB", DBNull.Value)
            End If
            sSQLMid.Append("@DOB, ")

            ' The closing parenthesis of the column list is appended together with the last column
            ' name.
            sSQL.Append("DateAppointed) ")
            If drRow.Table.Columns.Contains("DateAppointed") Then
                If GlobalFunctions.NzDate(drRow.Item("DateAppointed"), DateTime.MinValue) <> DateTime.MinValue Then
                    lParams(5) = Dac.Parameter("@DA", GlobalFunctions.NzDate(drRow.Item("DateAppointed"), DateTime.MinValue))
                Else
                    lParams(5) = Dac.Parameter("@DA", DBNull.Value)
                End If
            Else
                lParams(5) = Dac.Parameter("@DA", DBNull.Value)
            End If
            sSQLMid.Append("@DA) ")

            sSQL.Append(sSQLMid.ToString)

            iNoUp = Dac.ExecNonQueryParam(sSQL.ToString, lParams)

        Catch ex As Exception

            ' The error is shown in a message box and not rethrown, so the caller sees 0 rows
            ' affected instead of an exception.
            MsgBox("CVOfficerBLL.Add with Row : " + ex.Message, MsgBoxStyle.Critical, "Error")

        End Try

        ' pass back number of rows affected
        Return iNoUp

    End Function

    ''' <summary>
    ''' Returns the Default Table Contents for the CVOfficers Table to get their Default Values!
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetCVOfficersTableDefaults() As DataTable
        Dim dt As DataTable
        ' Only the Columns of this result, with their DefaultValue, are used by InsertDataRow. The
        ' -1 filter is what retrieves the table's column layout.
        Dim sSql As String = "SELECT * FROM [CVOfficers] WHERE [CVOfficerID] = -1"

        Try
            dt = Dac.ExecDataTable(sSql)

        Catch ex As Exception
            dt = Nothing
            Throw
        End Try

        Return dt
    End Function

End Class
