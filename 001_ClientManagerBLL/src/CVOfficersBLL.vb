Imports ClientManager_DAL
Imports DAC_DAL
Imports System.ComponentModel.DataAnnotations
Imports System.Text
Imports System.Data.Common
Imports System.Data.SqlTypes


Partial Public Class CVOfficersBLL

    ''' <summary>
    ''' The CVOfficers.OfficerTypeID values (CVOfficerTypes) the company type checks look at;
    ''' Other_Officer stands for a row with no type.
    ''' </summary>
    Public Enum OfficerType
        ''' <summary>
        ''' Zero is the default of any enum variable in VB, so an OfficerType that is declared but
        ''' never assigned reads as Other_Officer, the same as a row with no type.
        ''' </summary>
        Other_Officer = 0
        Secretary = 1
        Director = 2
        ''' <summary>
        ''' The values jump from 2 to 7, so OfficerTypeIDs 3 to 6 and 8 upwards have no name here;
        ''' converting such an ID to this enum still succeeds but gives a value equal to none of the
        ''' members. The shareholder (5) and PSC (9) types used further down are written as plain
        ''' numbers in the SQL.
        ''' </summary>
        Designated_Member = 7
    End Enum


    ''' <summary>
    ''' This counts every row in CVOfficers with no company filter, so one officer of any company
    ''' makes it True.
    ''' </summary>
    Public Function AreThereOfficersPresent() As Boolean
        Dim lRecSet As DataTable
        Dim sSQL As String = ""
        Dim strBuild As New System.Text.StringBuilder
        Dim iCount As Integer = 0

        ' build SQL string
        strBuild.Append("Select Count(CVOfficerID) as NofOfficers from CVOfficers")

        ' COUNT over a named column skips rows where that column is null, unlike COUNT(*); the
        ' query has no WHERE, so the result is the table-wide count of rows with an ID.
        sSQL = strBuild.ToString

        Try
            ' The scalar is stored in an Integer before the test. If ExecScalar throws, iCount
            ' keeps 0, but the Throw below means the caller gets the exception and no Boolean at
            ' all.
            iCount = Dac.ExecScalar(sSQL)

            If iCount > 0 Then
                ' there are Officers present from the company
                Return True

            Else
                Return False

            End If
        Catch ex As Exception

            ' push error back to calling function
            Throw

        End Try

    End Function


    ''' <summary>
    ''' Flags the changed person columns on the other officer rows of this person
    ''' </summary>
    ''' <param name="PersonID_In"></param>
    ''' <param name="ColumnsChanged_In"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function bo_Update_PersonChanges(ByVal PersonID_In As Integer, _
                                            ByVal ColumnsChanged_In As String, _
                                            ByVal lThisofficerID As Integer _
                                            ) As Integer
        ' This propagates person-level changes to the person's other officer rows. Each named
        ' field is set to DataChanged True and Filed False on those rows. The row lThisofficerID
        ' keeps its own flags.
        Dim iNoUp As Integer = 0
        Dim sSQL As String = ""
        Dim strBuild As New System.Text.StringBuilder
        Dim strbuildCols As New System.Text.StringBuilder

        ' build SQL string
        strBuild.Append("UPDATE CVOfficers ")

        ' SET goes in now, but the assignments are collected in strbuildCols so the trailing comma
        ' of the last one can be cut before they are joined to this prefix. Each assignment
        ' carries a leading space and a trailing comma, so any number of them can be appended in a
        ' row.
        strBuild.Append(" SET ")


        ' Matching is by substring and is case-sensitive, so the names can be joined in any form:
        ' "Name,ResAddress" flags both. ServiceAddress, Occupation, Appointed and Resigned are not
        ' propagated here, apart from the service-address case under ResAddress.
        If ColumnsChanged_In.Contains("Name") Then

            ' Example: "Name,Nationality" yields ' CVOfficers.Name_DataChanged = True,
            ' CVOfficers.Name_Filed = False, CVOfficers.Nationality_DataChanged = True,
            ' CVOfficers.Nationality_Filed = False,' and the final comma is then cut. Any value
            ' that contains Name, such as PersonName, also sets this pair.
            strbuildCols.Append(" CVOfficers.Name_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.Name_Filed = False,")

        End If

        ' The tests are independent Ifs, not ElseIf, so every name found adds its pair. The SET
        ' list follows the order of these tests, not the order in which the names appear in the
        ' input string.
        If ColumnsChanged_In.Contains("RegOffice") Then

            ' True and False are written as bare words in the SQL text, so the database has to
            ' accept them as boolean values; the NoFile methods write 0 instead.
            strbuildCols.Append(" CVOfficers.RegOffice_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.RegOffice_Filed = False,")

        End If

        ' ResAddress is the one name that also reaches the service address columns, through
        ' UpdateServiceAddressFiledChange called with the same person and the same excluded row.
        If ColumnsChanged_In.Contains("ResAddress") Then

            strbuildCols.Append(" CVOfficers.ResAddress_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.ResAddress_Filed = False,")

            ' This runs its own update at once, before the main statement is built or run. If the
            ' main update then fails, the service-address flags have already been written.
            UpdateServiceAddressFiledChange(PersonID_In, lThisofficerID)

        End If

        If ColumnsChanged_In.Contains("CountryOfRes") Then

            strbuildCols.Append(" CVOfficers.CountryOfRes_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.CountryOfRes_Filed = False,")

        End If

        If ColumnsChanged_In.Contains("PlaceOfReg") Then

            strbuildCols.Append(" CVOfficers.PlaceOfReg_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.PlaceOfReg_Filed = False,")

        End If

        If ColumnsChanged_In.Contains("Nationality") Then

            strbuildCols.Append(" CVOfficers.Nationality_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.Nationality_Filed = False,")

        End If

        If ColumnsChanged_In.Contains("RegNo") Then

            strbuildCols.Append(" CVOfficers.RegNo_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.RegNo_Filed = False,")

        End If

        If ColumnsChanged_In.Contains("LegalForm") Then

            strbuildCols.Append(" CVOfficers.LegalForm_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.LegalForm_Filed = False,")

        End If

        If ColumnsChanged_In.Contains("GovLaw") Then

            strbuildCols.Append(" CVOfficers.GovLaw_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.GovLaw_Filed = False,")

        End If

        ' A longer name that contains this one, such as LLPMemberStatCorp, also sets this pair,
        ' because the test is Contains and not equality.
        If ColumnsChanged_In.Contains("LLPMemberStat") Then

            strbuildCols.Append(" CVOfficers.LLPMemberStat_DataChanged = True,")
            strbuildCols.Append(" CVOfficers.LLPMemberStat_Filed = False,")

        End If

        Dim sSQLMid As String
        sSQLMid = strbuildCols.ToString
        ' This removes the trailing comma. If no recognised name was passed, the builder is empty
        ' and Remove(-1) throws ArgumentOutOfRangeException, so no statement runs. Callers must
        ' pass at least one known name. A Nothing ColumnsChanged_In throws on the first Contains.
        sSQLMid = sSQLMid.Remove(sSQLMid.Length - 1)

        ' sSQLMid now holds the assignments without the last comma; appending it gives 'UPDATE
        ' CVOfficers  SET ' followed by the list, and the WHERE clause comes after.
        strBuild.Append(sSQLMid)

        ' There is no company filter, so the person's rows in every company are flagged.
        strBuild.AppendFormat(" WHERE CVOfficers.OfficerRefno = {0}", PersonID_In)


        ' The edited row is left out by its CVOfficerID. An ID that belongs to none of the
        ' person's rows leaves nothing out, and then every row of the person is flagged.
        strBuild.AppendFormat(" and CVOfficers.CVOfficerID <> {0}", lThisofficerID)

        sSQL = strBuild.ToString

        Try

            ' If ExecNonQuery throws, the Throw passes the exception on and iNoUp is never
            ' returned; on a normal return the caller gets whatever ExecNonQuery reports for the
            ' statement.
            iNoUp = Dac.ExecNonQuery(sSQL)

        Catch ex As Exception

            ' push error back to calling function
            Throw

        End Try

        Return iNoUp

    End Function

    ''' <summary>
    ''' This flags the service address as changed and unfiled on the person's other rows whose
    ''' OfficerAddressType is RES. Rows already flagged are skipped, so they keep their current
    ''' Filed value.
    ''' </summary>
    Private Sub UpdateServiceAddressFiledChange(ByVal pID As Integer, ByVal oID As Integer)

        Dim sSQL As String = ""
        Dim strBuild As New System.Text.StringBuilder


        ' The SET list here is fixed, so there is no trailing comma to trim and no case in which
        ' there is nothing to set.
        strBuild.Append("UPDATE CVOfficers SET")

        strBuild.Append(" CVOfficers.ServiceAddress_DataChanged = True,")
        strBuild.Append(" CVOfficers.ServiceAddress_Filed = False")

        strBuild.AppendFormat(" WHERE CVOfficers.OfficerRefno = {0}", pID)
        ' Excluding oID mirrors the WHERE of the main update in bo_Update_PersonChanges, so both
        ' statements leave the edited row alone and touch only the person's other rows.
        strBuild.AppendFormat(" and CVOfficers.CVOfficerID <> {0}", oID)
        ' AppendFormat with no placeholder in its text just appends it, so 'RES' is matched
        ' exactly as written here.
        strBuild.AppendFormat(" and CVOfficers.OfficerAddressType = 'RES'")
        strBuild.AppendFormat(" and CVOfficers.ServiceAddress_DataChanged = False")
        sSQL = strBuild.ToString

        Try
            ' The count of flagged rows is discarded, so the caller cannot tell whether any
            ' service address was flagged; an error still goes back through the Throw.
            Dac.ExecNonQuery(sSQL)
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' This marks the named fields of one officer row as filed: DataChanged False, Filed True and
    ''' DateFiled set to now. Unlike bo_Update_PersonChanges, it also covers ServiceAddress,
    ''' Occupation, Appointed and Resigned.
    ''' </summary>
    Public Function bo_Update_OfficerChanges(ByVal CVOfficerId_In As Integer, _
                                             ByVal ColumnsChanged_In As String _
                                             ) As Integer
        Dim iNoUp As Integer = 0
        Dim sSQL As String = ""
        Dim strBuild As New System.Text.StringBuilder
        Dim strDbuild As New System.Text.StringBuilder
        Dim strFBuild As New StringBuilder

        ' build SQL string
        strBuild.Append("UPDATE CVOfficers ")

        ' The assignments go into strDbuild first, for the same reason as in
        ' bo_Update_PersonChanges: the last comma can only be cut once all names have been
        ' checked.
        strBuild.Append(" SET ")


        ' Names match by case-sensitive substring, as in bo_Update_PersonChanges.
        If ColumnsChanged_In.Contains("Name") Then

            ' The flags move the other way from bo_Update_PersonChanges: DataChanged becomes False
            ' and Filed True, and the field's DateFiled is set in the same statement.
            strDbuild.Append(" CVOfficers.Name_DataChanged = False,")
            strDbuild.Append(" CVOfficers.Name_Filed = True,")
            ' Each field filed takes the one time given as the parameter @DateFiled.
            strDbuild.Append(" CVOfficers.Name_DateFiled  = @DateFiled")
            ' Each block ends with exactly one comma appended on its own, so the final Remove only
            ' ever has to cut a single character.
            strDbuild.Append(",")

        End If

        ' ServiceAddress has its own name here. Passing ResAddress alone does not mark the service
        ' address filed, even though bo_Update_PersonChanges flags the service address under
        ' ResAddress.
        If ColumnsChanged_In.Contains("ServiceAddress") Then

            strDbuild.Append(" CVOfficers.ServiceAddress_DataChanged = False,")
            strDbuild.Append(" CVOfficers.ServiceAddress_Filed = True,")
            strDbuild.Append(" CVOfficers.ServiceAddress_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        ' Example: "Occupation,Resigned" produces six assignments, three for each field, and both
        ' DateFiled columns take the same @DateFiled value, so they record the same moment.
        If ColumnsChanged_In.Contains("Occupation") Then

            strDbuild.Append(" CVOfficers.Occupation_DataChanged = False,")
            strDbuild.Append(" CVOfficers.Occupation_Filed = True,")
            strDbuild.Append(" CVOfficers.Occupation_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        ' Appointed and Resigned refer to the Appointed_ and Resigned_ triples; DateAppointedFiled
        ' and DateResignedFiled are separate columns and are not touched by this method.
        If ColumnsChanged_In.Contains("Appointed") Then

            strDbuild.Append(" CVOfficers.Appointed_DataChanged = False,")
            strDbuild.Append(" CVOfficers.Appointed_Filed = True,")
            strDbuild.Append(" CVOfficers.Appointed_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("Resigned") Then

            strDbuild.Append(" CVOfficers.Resigned_DataChanged = False,")
            strDbuild.Append(" CVOfficers.Resigned_Filed = True,")
            strDbuild.Append(" CVOfficers.Resigned_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("RegOffice") Then

            strDbuild.Append(" CVOfficers.RegOffice_DataChanged  = False,")
            strDbuild.Append(" CVOfficers.RegOffice_Filed = True,")
            strDbuild.Append(" CVOfficers.RegOffice_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("ResAddress") Then

            strDbuild.Append(" CVOfficers.ResAddress_DataChanged  = False,")
            strDbuild.Append(" CVOfficers.ResAddress_Filed = True,")
            strDbuild.Append(" CVOfficers.ResAddress_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("CountryOfRes") Then

            strDbuild.Append(" CVOfficers.CountryOfRes_DataChanged  = False,")
            strDbuild.Append(" CVOfficers.CountryOfRes_Filed  = True,")
            strDbuild.Append(" CVOfficers.CountryOfRes_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("PlaceOfReg") Then

            strDbuild.Append(" CVOfficers.PlaceOfReg_DataChanged  = False,")
            strDbuild.Append(" CVOfficers.PlaceOfReg_Filed  = True,")
            strDbuild.Append(" CVOfficers.PlaceOfReg_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("Nationality") Then

            strDbuild.Append(" CVOfficers.Nationality_DataChanged  = False,")
            strDbuild.Append(" CVOfficers.Nationality_Filed  = True,")
            strDbuild.Append(" CVOfficers.Nationality_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("RegNo") Then

            strDbuild.Append(" CVOfficers.RegNo_DataChanged  = False,")
            strDbuild.Append(" CVOfficers.RegNo_Filed = True,")
            strDbuild.Append(" CVOfficers.RegNo_DateFiled = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("LegalForm") Then

            strDbuild.Append(" CVOfficers.LegalForm_DataChanged = False,")
            strDbuild.Append(" CVOfficers.LegalForm_Filed  = True,")
            strDbuild.Append(" CVOfficers.LegalForm_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("GovLaw") Then

            strDbuild.Append(" CVOfficers.GovLaw_DataChanged  = False,")
            strDbuild.Append(" CVOfficers.GovLaw_Filed  = True,")
            strDbuild.Append(" CVOfficers.GovLaw_DateFiled   = @DateFiled")
            strDbuild.Append(",")

        End If

        If ColumnsChanged_In.Contains("LLPMemberStat") Then

            strDbuild.Append(" CVOfficers.LLPMemberStat_DataChanged = False,")
            strDbuild.Append(" CVOfficers.LLPMemberStat_Filed  = True,")
            strDbuild.Append(" CVOfficers.LLPMemberStat_DateFiled  = @DateFiled")
            strDbuild.Append(",")

        End If


        Dim sSQLMid As String
        sSQLMid = strDbuild.ToString
        ' -10 means no recognised name was passed and nothing ran. Otherwise the result is
        ' Dac.ExecNonQueryParam's (the last new identity, 0 after an update).
        If String.IsNullOrEmpty(sSQLMid) Then

            iNoUp = -10

            Return iNoUp

        End If
        ' The empty case has already returned, so the string has at least one character and
        ' Remove(Length - 1) cuts exactly the final comma.
        sSQLMid = sSQLMid.Remove(sSQLMid.Length - 1)

        strBuild.Append(sSQLMid)
        ' The row is chosen by CVOfficerId alone; company and person are not checked, and an ID
        ' with no row leaves the table unchanged.
        strBuild.AppendFormat(" WHERE CVOfficers.CVOfficerId = {0}", CVOfficerId_In)

        sSQL = strBuild.ToString

        Try

            ' Now is read once, in local time, and a single parameter named @DateFiled is
            ' supplied, so every @DateFiled placeholder in the statement has to resolve to it by
            ' name.
            iNoUp = Dac.ExecNonQueryParam(sSQL, New DbParameter() {Dac.Parameter("@DateFiled", Now)})

        Catch ex As Exception

            ' push error back to calling function
            Throw
        End Try

        Return iNoUp

    End Function
    ''' <summary>
    '''     NON Document PRODUCING 
    ''' </summary>
    ''' <param name="CVOfficerId_In"></param>
    ''' <param name="ColumnsChanged_In"></param>
    ''' <param name="SessCngs"> THis is a list of changes which will be modified as we process the closing </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function bo_Update_OfficerChanges_NoFile(ByVal CVOfficerId_In As Integer, _
                                             Optional ByVal ColumnsChanged_In As String = "", _
                                             Optional ByVal SessCngs As List(Of String) = Nothing _
                                             ) As Integer
        ' This clears DataChanged on one row and leaves Filed and DateFiled alone, so the flag
        ' goes without any filing being recorded. ColumnsChanged_In is not read; the keys come
        ' from SessCngs. A call with only an ID and a list binds to the PSC overload below, so
        ' this overload is reached only when the string argument is given, even as an empty
        ' string.
        Dim iNoUp As Integer = 0
        Dim sSQL As String = ""
        Dim strBuild As New System.Text.StringBuilder
        Dim strDbuild As New System.Text.StringBuilder


        ' build SQL string
        strBuild.Append("UPDATE CVOfficers ")

        ' The assignments are collected in strDbuild as in bo_Update_OfficerChanges, so SET is
        ' only followed by text when at least one key matched.
        strBuild.Append(" SET ")


        ' SessCngs must not be Nothing despite its default, or Contains throws
        ' NullReferenceException. Keys must match exactly, case included. Two examples are
        ' cb_CountryOfres_DataChanged with a lower-case r, and cb_LLPMemberStatCorp_DataChanged
        ' for the LLP status flag.
        If SessCngs.Contains("cb_Name_DataChanged") Then

            ' Example: a list holding "cb_Name_DataChanged" and "cb_RegNo_DataChanged" builds '
            ' CVOfficers.Name_DataChanged = 0, CVOfficers.RegNo_DataChanged  = 0' once the last
            ' comma is cut. Entries that match none of the keys are ignored, so the list can hold
            ' other values too.
            strDbuild.Append(" CVOfficers.Name_DataChanged = 0,")

        End If

        If SessCngs.Contains("cb_ServiceAddress_DataChanged") Then

            ' These methods write 0 where the filing methods write False, and each key sets one
            ' DataChanged column only.
            strDbuild.Append(" CVOfficers.ServiceAddress_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_Occupation_DataChanged") Then

            strDbuild.Append(" CVOfficers.Occupation_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_Appointed_DataChanged") Then

            strDbuild.Append(" CVOfficers.Appointed_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_Resigned_DataChanged") Then

            strDbuild.Append(" CVOfficers.Resigned_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_RegOffice_DataChanged") Then

            strDbuild.Append(" CVOfficers.RegOffice_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_ResAddress_DataChanged") Then

            strDbuild.Append(" CVOfficers.ResAddress_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_CountryOfres_DataChanged") Then

            strDbuild.Append(" CVOfficers.CountryOfRes_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_PlaceOfReg_DataChanged") Then

            strDbuild.Append(" CVOfficers.PlaceOfReg_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_Nationality_DataChanged") Then

            strDbuild.Append(" CVOfficers.Nationality_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_RegNo_DataChanged") Then

            strDbuild.Append(" CVOfficers.RegNo_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_LegalForm_DataChanged") Then

            strDbuild.Append(" CVOfficers.LegalForm_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_GovLaw_DataChanged") Then

            strDbuild.Append(" CVOfficers.GovLaw_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_LLPMemberStatCorp_DataChanged") Then

            strDbuild.Append(" CVOfficers.LLPMemberStat_DataChanged = 0,")


        End If

        Dim sSQLMid As String
        sSQLMid = strDbuild.ToString

        If String.IsNullOrEmpty(sSQLMid) Then

            ' -10 means no key in SessCngs matched and nothing ran.
            iNoUp = -10
            Return iNoUp

        End If
        ' The empty case has already returned, so Remove cuts exactly the last comma.
        sSQLMid = sSQLMid.Remove(sSQLMid.Length - 1)

        strBuild.Append(sSQLMid)
        ' As in bo_Update_OfficerChanges, CVOfficerId alone picks the row, with no company or
        ' person check.
        strBuild.AppendFormat(" WHERE CVOfficers.CVOfficerId = {0}", CVOfficerId_In)

        sSQL = strBuild.ToString

        Try

            ' The values are constants and the ID is formatted into the text, so no parameters are
            ' needed and ExecNonQuery is called rather than ExecNonQueryParam.
            iNoUp = Dac.ExecNonQuery(sSQL)

        Catch ex As Exception

            ' push error back to calling function
            Throw

        End Try

        Return iNoUp

    End Function


    'psc 
    Public Function bo_Update_OfficerChanges_NoFile(ByVal CVOfficerId_In As Integer, _
                                          ByVal SessCngs As List(Of String) _
                                          ) As Integer
        ' This is the PSC counterpart of the overload above, with its own key names.
        ' cb_Nature_DataChanged clears Occupation_DataChanged, and cb_PSCEvent_DataChanged clears
        ' LLPMemberStat_DataChanged. Filed and DateFiled are not touched.
        Dim iNoUp As Integer = 0
        Dim sSQL As String = ""
        Dim strBuild As New System.Text.StringBuilder
        Dim strDbuild As New System.Text.StringBuilder
        Dim strFBuild As New StringBuilder

        ' build SQL string
        strBuild.Append("UPDATE CVOfficers ")

        strBuild.Append(" SET ")


        ' SessCngs must not be Nothing. Keys are matched exactly, case included.
        If SessCngs.Contains("cb_Name_DataChangedPSC") Then

            ' Every key here differs from those of the other overload, so a list built for one
            ' overload matches nothing in the other and gets -10 there. For example,
            ' "cb_Name_DataChanged" without the PSC suffix does nothing in this method.
            strDbuild.Append(" CVOfficers.Name_DataChanged = 0,")

        End If

        If SessCngs.Contains("cb_ServiceAddress_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.ServiceAddress_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_Nature_DataChanged") Then

            ' Example: a list holding "cb_Nature_DataChanged" and "cb_Resigned_DataChangedPSC"
            ' clears Occupation_DataChanged and Resigned_DataChanged on the one row and nothing
            ' else.
            strDbuild.Append(" CVOfficers.Occupation_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_Appointed_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.Appointed_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_Resigned_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.Resigned_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_RegOffice_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.RegOffice_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_ResAddress_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.ResAddress_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_CountryOfres_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.CountryOfRes_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_PlaceOfReg_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.PlaceOfReg_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_Nationality_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.Nationality_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_RegNo_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.RegNo_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_LegalForm_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.LegalForm_DataChanged = 0,")


        End If

        If SessCngs.Contains("cb_GovLaw_DataChangedPSC") Then

            strDbuild.Append(" CVOfficers.GovLaw_DataChanged  = 0,")


        End If

        If SessCngs.Contains("cb_PSCEvent_DataChanged") Then

            strDbuild.Append(" CVOfficers.LLPMemberStat_DataChanged = 0,")

        End If

        Dim sSQLMid As String
        sSQLMid = strDbuild.ToString

        If String.IsNullOrEmpty(sSQLMid) Then

            ' -10 means no key in SessCngs matched and nothing ran.
            iNoUp = -10
            Return iNoUp

        End If
        sSQLMid = sSQLMid.Remove(sSQLMid.Length - 1)

        strBuild.Append(sSQLMid)
        strBuild.AppendFormat(" WHERE CVOfficers.CVOfficerId = {0}", CVOfficerId_In)

        sSQL = strBuild.ToString

        Try

            iNoUp = Dac.ExecNonQuery(sSQL)

        Catch ex As Exception

            ' push error back to calling function
            Throw

        End Try

        Return iNoUp

    End Function



    ''' <summary>
    ''' Changes the officer name on every officer row of this person
    ''' </summary>
    ''' <param name="pPersonKey"></param>
    ''' <param name="pNewName"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function bo_JustChangeAllOfficerNamesForThisClient(ByVal pPersonKey As Long, _
                                                              ByVal pNewName As String) As Boolean
        ' This renames the person on every officer row, in every company, without setting
        ' Name_DataChanged. It returns True even if no row matched. Failures are rethrown, so
        ' False is never returned.
        Dim bReturn As Boolean = False
        Dim sSQL As String = ""
        ' Two slots, indexes 0 and 1, one for each named parameter in the statement below.
        Dim lParams(1) As DbParameter

        Try
            ' run the update 
            sSQL = "UPDATE CVOfficers SET PersonName = @NewName WHERE OfficerRefNo = @ORef"
            lParams(0) = Dac.Parameter("@NewName", pNewName)
            ' pPersonKey is bound as a parameter and compared with OfficerRefNo, the same column
            ' bo_Update_PersonChanges filters on. PersonName is the only column written, so the
            ' name's Filed and DateFiled columns keep their values too.
            lParams(1) = Dac.Parameter("@ORef", pPersonKey)

            ' iRet is not part of the result, which is why a match on no rows still gives True.
            Dim iRet As Integer = Dac.ExecNonQueryParam(sSQL, lParams)
            bReturn = True

        Catch ex As Exception
            bReturn = False
            Throw

        End Try

        Return bReturn
    End Function


#Region "Load DataSet"
    ''' <summary>
    ''' The adapter is created on first use and shared by every Fill By method of this instance. The
    ''' where clause lives on this shared adapter, so each method sets its own just before calling
    ''' GetData.
    ''' </summary>
    Private _CVOfficersTableAdapter As ClientManager_DAL.ds_ClientManagerTableAdapters.CVOfficersTableAdapter
    Private ReadOnly Property Adapter() As ClientManager_DAL.ds_ClientManagerTableAdapters.CVOfficersTableAdapter
        Get
            If _CVOfficersTableAdapter Is Nothing Then
                _CVOfficersTableAdapter = New ClientManager_DAL.ds_ClientManagerTableAdapters.CVOfficersTableAdapter
            End If
            Return _CVOfficersTableAdapter
        End Get
    End Property
#End Region


#Region " Fill By "
    ''' <summary>
    ''' The ID goes into the where clause as a number, for example CVOfficerID = 42, and the typed
    ''' table from GetData is returned as it comes.
    ''' </summary>
    Public Function GetBy_CVOfficerID(ByVal CVOfficerID_In As Integer) As ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        Dim wc As New StringBuilder

        wc.AppendFormat("CVOfficerID = {0}", CVOfficerID_In)

        Adapter.SetWhereClause(wc.ToString)

        ' The new table created here is replaced by GetData's result, so only its type matters to
        ' the method.
        Dim tb As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        Try
            tb = Adapter.GetData()

            Return tb

        Catch ex As Exception

            ' push error back to calling function
            Throw

        Finally
            ' Finally runs after the Return has taken the table, so the caller still gets it while
            ' the adapter is disposed on the way out; on an error the exception also passes
            ' through here before reaching the caller.
            Adapter.Dispose()

        End Try

    End Function

#End Region

#Region " Fill By "
    ''' <summary>
    ''' Every officer row of the company is returned, of every type, including the shareholder (5)
    ''' and PSC (9) rows that GetBy_CompanyIDNoShares leaves out. Errors here are rethrown, not
    ''' reported through a flag.
    ''' </summary>
    Public Function GetBy_CompanyID(ByVal CompanyID_In As Integer) As ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        Dim wc As New StringBuilder

        wc.AppendFormat("CompanyID = {0}", CompanyID_In)

        Adapter.SetWhereClause(wc.ToString)

        Dim tb As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        Try
            tb = Adapter.GetData()

            Return tb

        Catch ex As Exception

            ' push error back to calling function
            Throw

        Finally
            Adapter.Dispose()

        End Try

    End Function

#End Region

#Region " Fill By "
    Public Function GetBy_CompanyIDNoShares(ByVal CompanyID_In As Integer, ByRef pErrored As Boolean) As ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        Dim wc As New StringBuilder

        wc.AppendFormat("CompanyID = {0}", CompanyID_In)
        ' This leaves out types 5 and 9, which ExistsAsOther and ChangeOfficerType treat as
        ' shareholder and PSC.
        wc.Append(" AND  OFFICERTYPEID <> 5 AND OFFICERTYPEID <> 9")

        ' A row with a null OFFICERTYPEID fails both <> tests in SQL, so untyped rows are left out
        ' as well as types 5 and 9.
        Adapter.SetWhereClause(wc.ToString)

        Dim tb As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable
        Try
            tb = Adapter.GetData()

            Return tb

        Catch ex As Exception
            ' Errors are handled here: pErrored is set and Nothing is returned. pErrored is only
            ' ever set to True, so the caller must start it at False. The same holds for the other
            ' methods that take pErrored.
            pErrored = True
            tb = Nothing
            clsExceptionHandler.HandleException(ex, "CVOfficersBLL.GetBy_CompanyIDNoShares")

        Finally
            Adapter.Dispose()
            ' Setting wc to Nothing only drops this local reference; the clause text has already
            ' been handed to the adapter.
            wc = Nothing

        End Try

    End Function

    ''' <summary>
    ''' pOfficerKey is a CVOfficerID. The join goes from that officer row to ClientStore through
    ''' OfficerRefNo = RefNo, so the number returned belongs to the person and is the same for all
    ''' of that person's officer rows.
    ''' </summary>
    Public Function Get_RegisteredNumber(ByVal pOfficerKey As Long) As String
        Dim sRegistrationNo As String = String.Empty
        ' The number comes from the person's ClientStore record. An empty string means no such
        ' officer, or no number stored.
        Dim strSQL As String = String.Format("SELECT CS.RegisteredNo FROM CVOfficers AS CV INNER JOIN ClientStore as CS ON CS.RefNo = CV.OfficerRefNo WHERE CV.CVOfficerID = {0}", pOfficerKey)
        Dim dRow As DataRow = Nothing

        Try
            ' Nothing is passed as the parameter list because the key is already formatted into
            ' the text; when no row comes back, the empty default stays in place.
            dRow = Dac.ExecuteFirstDataRow(strSQL, Nothing)
            If dRow IsNot Nothing Then
                sRegistrationNo = GlobalFunctions.NzString(dRow.Item("RegisteredNo"), "")
            End If

        Catch ex As Exception
            sRegistrationNo = String.Empty
            ' The exception goes back to the caller, so on failure no value is returned at all.
            Throw

        End Try
        Return sRegistrationNo
    End Function

    ''' <summary>
    ''' The company is matched on CVOfficers.CompanyID, but the name is compared with
    ''' ClientStore.Name, not with the PersonName stored on the officer row. A rename through
    ''' bo_JustChangeAllOfficerNamesForThisClient therefore does not change what this finds.
    ''' </summary>
    Public Function GetPSCBy_CompanyIDAndName(ByVal pCompanyRefNo As Long, _
                                              ByVal pName As String, _
                                              ByRef pErrored As Boolean _
                                              ) As DataRow

        Dim dRow As DataRow = Nothing
        Dim dTable As DataTable = Nothing
        ' Two slots, indexes 0 and 1, for @NAME and @CREF.
        Dim pParams(1) As DbParameter

        Try
            ' A null name is sent as an empty string. Names must match exactly. Only the first
            ' matching PSC is returned, and Nothing when none matches or on error.
            pParams(0) = Dac.Parameter("@NAME", If(pName, ""))
            pParams(1) = Dac.Parameter("@CREF", pCompanyRefNo)
            ' There is no ORDER BY, so when several PSCs of the company share the name, which row
            ' comes first is left to the database.
            dTable = Dac.ExecuteDataTable("SELECT CV.* FROM [CVOfficers] AS CV INNER JOIN [CLIENTSTORE] AS CS ON CV.[OfficerRefno] = CS.[RefNo] " & _
                                          "WHERE CV.[OFFICERTYPEID] = 9 AND CS.[Name] = @NAME AND CV.[CompanyID] = @CREF", pParams)
            ' An empty table falls through as well as a missing one, and either way dRow stays
            ' Nothing.
            If dTable IsNot Nothing AndAlso dTable.Rows.Count > 0 Then
                dRow = dTable(0)
            End If
        Catch ex As Exception
            ' pErrored is the only way to tell a failed query from a name that matched no PSC,
            ' since both return Nothing.
            pErrored = True
            dRow = Nothing
            clsExceptionHandler.HandleException(ex, "CVOfficersBLL.GetPSCBy_CompanyIDAndName")

        End Try

        Return dRow

    End Function

    ''' <summary>
    ''' Both the name and the registered number must match on the ClientStore record, besides the
    ''' company and type 9; as in the name lookup, only the first row found is returned.
    ''' </summary>
    Public Function GetPSCBy_CompanyID_NameAndRegNo(ByVal pCompanyRefNo As Long, _
                                              ByVal pName As String, _
                                              ByVal pRegNo As String, _
                                              ByRef pErrored As Boolean _
                                              ) As DataRow

        Dim dRow As DataRow = Nothing
        Dim dTable As DataTable = Nothing
        ' Four slots, indexes 0 to 3, one per placeholder: @NAME, @REG, @REG0 and @CREF.
        Dim pParams(3) As DbParameter

        Try
            pParams(0) = Dac.Parameter("@NAME", If(pName, ""))
            ' A Nothing pRegNo becomes "" here, while "0" & Nothing below gives "0", so a missing
            ' number looks for a stored "" or "0".
            pParams(1) = Dac.Parameter("@REG", If(pRegNo, ""))
            ' The number also matches with one leading zero added, so 1234567 finds a stored
            ' 01234567. A number stored exactly as given is found by @REG.
            pParams(2) = Dac.Parameter("@REG0", "0" & pRegNo)
            pParams(3) = Dac.Parameter("@CREF", pCompanyRefNo)
            ' Only one leading zero is tried: 1234567 also finds 01234567, but 123456 does not
            ' find 00123456.
            dTable = Dac.ExecuteDataTable("SELECT CV.* FROM [CVOfficers] AS CV INNER JOIN [CLIENTSTORE] AS CS ON CV.[OfficerRefno] = CS.[RefNo] " & _
                                          "WHERE CV.[OFFICERTYPEID] = 9 AND CS.[Name] = @NAME AND (CS.[RegisteredNo] = @REG OR CS.[RegisteredNo] = @REG0) AND CV.[CompanyID] = @CREF", pParams)
            If dTable IsNot Nothing AndAlso dTable.Rows.Count > 0 Then
                dRow = dTable(0)
            End If
        Catch ex As Exception
            pErrored = True
            dRow = Nothing
            ' The handler is given the label GetPSCBy_CompanyIDAndName, so errors from this method
            ' are reported under that name.
            clsExceptionHandler.HandleException(ex, "CVOfficersBLL.GetPSCBy_CompanyIDAndName")

        End Try

        Return dRow

    End Function

    ''' <summary>
    ''' Only the registered number identifies the PSC here and the name plays no part; several PSCs
    ''' with the same number still give just the first row.
    ''' </summary>
    Public Function GetPSCBy_CompanyIDAndRegNo(ByVal pCompanyRefNo As Long, _
                                              ByVal pRegNo As String, _
                                              ByRef pErrored As Boolean _
                                              ) As DataRow

        Dim dRow As DataRow = Nothing
        Dim dTable As DataTable = Nothing
        Dim pParams(1) As DbParameter

        Try
            ' Only the exact number is matched; unlike the name-and-number lookup, no leading-zero
            ' form is tried.
            pParams(0) = Dac.Parameter("@REG", If(pRegNo, ""))
            pParams(1) = Dac.Parameter("@CREF", pCompanyRefNo)
            dTable = Dac.ExecuteDataTable("SELECT CV.* FROM [CVOfficers] AS CV INNER JOIN [CLIENTSTORE] AS CS ON CV.[OfficerRefno] = CS.[RefNo] " & _
                                          "WHERE CV.[OFFICERTYPEID] = 9 AND CS.[RegisteredNo] = @REG AND CV.[CompanyID] = @CREF", pParams)
            If dTable IsNot Nothing AndAlso dTable.Rows.Count > 0 Then
                dRow = dTable(0)
            End If
        Catch ex As Exception
            pErrored = True
            dRow = Nothing
            ' Errors here are also reported under the label GetPSCBy_CompanyIDAndName.
            clsExceptionHandler.HandleException(ex, "CVOfficersBLL.GetPSCBy_CompanyIDAndName")

        End Try

        Return dRow

    End Function

    ''' <summary>
    ''' pDOBMonth is compared with SQL Month(), which yields 1 to 12, so a month outside that range
    ''' matches nothing.
    ''' </summary>
    Public Function GetPSCBy_CompanyIDForenameSurnameAndDOB(ByVal pCompanyRefNo As Long, _
                                                            ByVal pForename As String, _
                                                            ByVal pSurname As String, _
                                                            ByVal pDOBMonth As Long, _
                                                            ByVal pDOBYear As Long, _
                                                            ByRef pErrored As Boolean _
                                                            ) As DataRow
        Dim dRow As DataRow = Nothing
        Dim dTable As DataTable
        Dim pParams(4) As DbParameter


        Try
            ' The forename is a prefix match, and the birth date is compared on month and year
            ' only. For example, forename Jo with month 3 and year 1970 matches a stored John born
            ' on any day in March 1970. A % or _ in the forename also acts as a wildcard.
            Dim strSQL As String = "SELECT CV.* FROM [CVOfficers] AS CV INNER JOIN [CLIENTSTORE] AS CS ON CV.[OfficerRefno] = CS.[RefNo] " & _
                                    "WHERE CV.[OFFICERTYPEID] = 9 AND CS.[Forename] LIKE @FORE AND CS.[Surname] = @SUR " & _
                                    "AND Month(CS.[DateofBirth]) = @MB AND Year(cs.[DateOfBirth]) = @YB " & _
                                    "AND CV.[CompanyID] = @CREF"

            ' In VB, Nothing & "%" gives "%", so a missing forename matches every forename that
            ' goes with the surname.
            pParams(0) = Dac.Parameter("@FORE", pForename & "%")
            ' Unlike the forename, the surname is compared exactly, with no wildcard added.
            pParams(1) = Dac.Parameter("@SUR", pSurname)
            ' A null DateOfBirth makes Month() and Year() null, and a null never equals @MB or
            ' @YB, so a PSC with no stored birth date is never found here.
            pParams(2) = Dac.Parameter("@MB", pDOBMonth)
            pParams(3) = Dac.Parameter("@YB", pDOBYear)
            pParams(4) = Dac.Parameter("@CREF", pCompanyRefNo)

            ' The parameters are in the order @FORE, @SUR, @MB, @YB, @CREF, the same order in
            ' which the placeholders appear in strSQL.
            dTable = Dac.ExecuteDataTable(strSQL, pParams)
            If dTable IsNot Nothing AndAlso dTable.Rows.Count > 0 Then
                dRow = dTable(0)
            End If
        Catch ex As Exception
            pErrored = True
            dRow = Nothing
            clsExceptionHandler.HandleException(ex, "CVOfficersBLL.GetPSCBy_CompanyIDForenameSurnameAndDOB")

        End Try

        Return dRow

    End Function
#End Region

#Region " Fill By "
    ''' <summary>
    ''' All type 9 rows of the company are returned through the shared adapter; on error pErrored is
    ''' set and Nothing is returned, as in GetBy_CompanyIDNoShares.
    ''' </summary>
    Public Function GetPSCBy_CompanyID(ByVal CompanyID_In As Integer, ByRef pErrored As Boolean) As ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        Dim wc As New StringBuilder
        wc.AppendFormat("CompanyID = {0}", CompanyID_In)
        wc.Append(" AND  OFFICERTYPEID = 9")

        Adapter.SetWhereClause(wc.ToString)

        Dim tb As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable
        Try
            tb = Adapter.GetData()

            Return tb

        Catch ex As Exception
            pErrored = True
            tb = Nothing
            clsExceptionHandler.HandleException(ex, "CVOfficersBLL.GetPSCBy_CompanyID")

        Finally
            Adapter.Dispose()
            wc = Nothing

        End Try

    End Function
#End Region

#Region " Fill By "
    ''' <summary>
    ''' ClientStoreRefNo is matched against OfficerRefno, the column that ties officer rows to
    ''' ClientStore in the joins above. Errors are rethrown here, not flagged.
    ''' </summary>
    Public Function GetPSCBy_CompanyAndClientstoreRefNos(ByVal CompanyRefNo As Integer, ByVal ClientStoreRefNo As Integer) As ClientManager_DAL.ds_ClientManager.CVOfficersRow

        Dim wc As New StringBuilder

        ' Example: CompanyRefNo 12 and ClientStoreRefNo 345 give CompanyID = 12 AND OfficerRefno =
        ' 345 AND OfficerTypeID = 9.
        wc.AppendFormat("CompanyID = {0} AND OfficerRefno = {1} AND OfficerTypeID = 9", CompanyRefNo, ClientStoreRefNo)

        Adapter.SetWhereClause(wc.ToString)

        Dim tb As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        Dim trow As ClientManager_DAL.ds_ClientManager.CVOfficersRow = Nothing
        Try
            tb = Adapter.GetData()
            ' A row is returned only when exactly one matches; none or several both give Nothing.
            If tb IsNot Nothing AndAlso tb.Rows.Count = 1 Then
                ' tb(0) uses the typed table's indexer, so the row comes back already typed as
                ' CVOfficersRow.
                trow = tb(0)
            End If

            Return trow

        Catch ex As Exception

            ' push error back to calling function
            Throw

        Finally
            ' As in the other adapter methods, Dispose runs after the row has been taken, so the
            ' returned row is unaffected.
            Adapter.Dispose()

        End Try

    End Function
#End Region

#Region " Fill By "
    ''' <summary>
    ''' Returns a DataTable containing Relevant Information for r_PSCs_Statements and other linked documents
    ''' </summary>
    ''' <param name="pCompanyRefNo"></param>
    ''' <param name="pErrored"></param>
    ''' <returns>The PSC related parts of the FIllBy command of the Adapter</returns>
    ''' <remarks></remarks>
    Public Function GetPSCAndStatementsCombined(ByVal pCompanyRefNo As Long, ByRef pErrored As Boolean) As DataTable

        Dim dTable As DataTable = Nothing
        Dim strSQL As StringBuilder = New StringBuilder

        Try
            ' This returns the company's PSC rows followed by its current statement log entries,
            ' shaped as rows of the same table. UNION ALL pairs columns by position. Both SELECTs
            ' must therefore list the same number of columns in the same order, and any new column
            ' needs a placeholder at the same place below.
            strSQL.Append("SELECT [CVOfficerID], [OfficerRefNo], [OfficerTypeID], ")
            ' Of the DataChanged flags, every one except Name_DataChanged is selected; the
            ' placeholders in the second half mirror exactly this list.
            strSQL.Append("[PersonName], [IsCorporation], [DateOfBirth] , [DateAppointed], [DateResigned], ")
            strSQL.Append("[RegOffice_DataChanged], [ServiceAddress_DataChanged], [ResAddress_DataChanged], ")
            strSQL.Append("[CountryOfRes_DataChanged], [PlaceOfReg_DataChanged], [Nationality_DataChanged], ")
            strSQL.Append("[RegNo_DataChanged], [LegalForm_DataChanged], [GovLaw_DataChanged],")
            strSQL.Append("[Appointed_DataChanged], [Resigned_DataChanged], [JointShareHolding], ")
            ' PSCType in the output is a text label, 'PSCNote' or 'PSCStatement'. The PSCType
            ' filtered on in the second half is a numeric column of the log table.
            strSQL.Append("[PSCStatus],0 AS [LogRef], [PSCCondition1],[PSCCondition2],[PSCCondition3],[PSCCondition4],[PSCCondition5], 'PSCNote' AS PSCType,  OfficerAddressType, ")
            strSQL.Append("[Occupation_DataChanged], [LLPMemberStat_DataChanged] ")
            strSQL.Append("FROM [CVOfficers]")
            ' No space comes before WHERE; the closing bracket is what separates the table name
            ' from it.
            strSQL.AppendFormat("WHERE [CompanyID] = {0} AND [OfficerTypeID] = 9 ", pCompanyRefNo)


            ' UNION ALL keeps every row of both halves without removing duplicates; with no ORDER
            ' BY, the order of the output rows is left to the database.
            strSQL.Append("UNION ALL ")

            ' Statement rows carry CVOfficerID 0, PSCStatus 999, the log RefNo in LogRef, and
            ' PSCType 'PSCStatement'. Officer rows carry LogRef 0 and 'PSCNote', which is how the
            ' two kinds can be told apart.
            strSQL.Append("SELECT 0 AS [CVOfficerID], 0 AS [OfficerRefNo], 9 AS [OfficerTypeID], ")
            ' The statement text goes into PersonName, so a reader that shows PersonName shows the
            ' short statement on statement rows.
            strSQL.Append("[PQS].[ShortStatement] AS [PersonName], 0 AS [IsCorporation], Null AS [DateOfBirth] , Null AS [DateAppointed], Null AS [DateResigned], ")
            strSQL.Append("0 AS [RegOffice_DataChanged], 0 AS [ServiceAddress_DataChanged], 0 AS [ResAddress_DataChanged], ")
            strSQL.Append("0 AS [CountryOfRes_DataChanged], 0 AS [PlaceOfReg_DataChanged], 0 AS [Nationality_DataChanged], ")
            strSQL.Append("0 AS [RegNo_DataChanged], 0 AS [LegalForm_DataChanged], 0 AS [GovLaw_DataChanged],")
            strSQL.Append("0 AS [Appointed_DataChanged], 0 AS [Resigned_DataChanged], 0 AS [JointShareHolding], ")
            ' Each literal placeholder (0, Null, '') must convert to the type of the officer
            ' column at the same position, because UNION takes each output column's type from both
            ' halves together.
            strSQL.Append("999 AS [PSCStatus], [PQSL].[RefNo] AS [LogRef], 0 AS PSCCondition1, 0 AS PSCCondition2, 0 AS PSCCondition3, 0 AS PSCCondition4, 0 AS PSCCondition5, 'PSCStatement' As PSCType,  '' As OfficerAddressType, ")
            strSQL.Append("0 As [Occupation_DataChanged], 0 AS [LLPMemberStat_DataChanged] ")
            strSQL.Append("FROM PSC_QuantificationStatementLog  AS PQSL INNER JOIN PSC_QuantificationStatements AS PQS ON ")
            ' The inner join on all four key columns drops any log row whose combination has no
            ' statement text.
            strSQL.Append("(PQSL.StatementOrdinal = PQS.StatementOrdinal) AND (PQSL.ConditionOrdinal = PQS.ConditionOrdinal) AND (PQSL.ConditionType = PQS.ConditionType) AND (PQSL.PSCType = PQS.PSCType)")
            ' As in the first half, the closing parenthesis of the join condition is what
            ' separates it from WHERE.
            strSQL.AppendFormat("WHERE [PQSL].[CompanyRefNo] = {0} ", pCompanyRefNo)
            ' Only log entries for this one combination of PSC type, condition type and ordinals
            ' are taken. They must also be current: Active = -1 and DateTo null.
            strSQL.Append(" AND [PQSL].[PSCType] = 4 AND [PQSL].[ConditionType] = 3 ")
            strSQL.Append("AND [PQSL].[ConditionOrdinal] = 6 AND [PQSL].[StatementOrdinal] = 1 ")
            strSQL.Append("AND [PQSL].[Active] = -1 AND [PQSL].[DateTo] Is Null")

            ' ExecDataTable is given no parameter list, so the company number is formatted into
            ' both halves of the text.
            dTable = Dac.ExecDataTable(strSQL.ToString)

        Catch ex As Exception
            pErrored = True
            dTable = Nothing
            clsExceptionHandler.HandleException(ex, "CVOfficersBLL.GetPSCAndStatementsCombined")

        Finally
            ' Clear runs after dTable has been set, so the returned table is unaffected.
            strSQL.Clear()
            strSQL = Nothing

        End Try

        Return dTable

    End Function
#End Region

#Region " Fill By "
    ''' <summary>
    ''' Adding the two results gives the number of the company's PSCs whose status is not null.
    ''' Example: statuses 57, 12 and null give 1 when Confirmed and 1 when not.
    ''' </summary>
    Public Function GetPSC_Count(ByVal pCompanyRefno As Long, _
                                 ByVal Confirmed As Boolean, _
                                 ByRef pErrored As Boolean) As Long

        Dim lNoPSC As Long = 0L

        Try

            ' PSCStatus 57 counts as confirmed. A null PSCStatus matches neither = 57 nor <> 57,
            ' so such rows appear in neither count.
            Dim strSQL As String = String.Format("SELECT Count(*) AS NoPSCs FROM [CVOfficers] WHERE [OFFICERTYPEID] = 9 AND [CompanyID] = {0}", pCompanyRefno)
            If Confirmed Then
                strSQL += " AND [PSCStatus] = 57"
            Else
                strSQL += " AND [PSCStatus] <> 57"
            End If
            lNoPSC = Dac.ExecScalar(strSQL)

        Catch ex As Exception
            pErrored = True
            ' An error returns 0 with pErrored set, which is the same count as no PSCs.
            lNoPSC = 0L
            clsExceptionHandler.HandleException(ex, "CVOfficersBLL.GetPSC_Count")

        End Try

        Return lNoPSC

    End Function
#End Region

    ''' <summary>
    ''' A non-zero iType limits the rows to that OfficerTypeID, for example 9 for PSC rows only.
    ''' Rows of type 0 cannot be asked for on their own, since 0 means every type.
    ''' </summary>
    Public Function GetCVOfficers_ByOfficerRefno(ByVal iOfficerRefno As Integer, Optional ByVal iType As Integer = 0) As DataTable
        Dim strSQL As String
        Dim dt As New DataTable

        ' An iType of 0 returns every type of officer row for the person, in all companies.
        If iType = 0 Then
            ' Both numbers are converted with ToString and joined into the text, so the clause
            ' reads for example officerrefno = 345 AND officertypeid = 9.
            strSQL = "SELECT * FROM CVOfficers WHERE officerrefno = " & iOfficerRefno.ToString
        Else
            strSQL = "SELECT * FROM CVOfficers WHERE officerrefno = " & iOfficerRefno.ToString & " AND officertypeid = " & iType.ToString
        End If

        Try
            dt = Dac.ExecDataReader(strSQL, False)

        Catch ex As Exception
            ' Throw ex rethrows the same exception object but starts its stack trace here, unlike
            ' the bare Throw used by most other methods.
            Throw ex
        End Try
        Return dt
    End Function

#Region " Fill By "
    ''' <summary>
    ''' RepId is text, so it is quoted inside the clause, unlike the numeric keys of the other Fill
    ''' By methods.
    ''' </summary>
    Public Function GetBy_RepId(ByVal RepId_In As String) As ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        Dim wc As New StringBuilder

        ' Single quotes are doubled so that a value such as O'Neil stays inside the literal as
        ' 'O''Neil'. Nothing becomes an empty RepId.
        wc.AppendFormat("RepId = '{0}'", If(RepId_In, "").Replace("'", "''"))

        Adapter.SetWhereClause(wc.ToString)

        Dim tb As New ClientManager_DAL.ds_ClientManager.CVOfficersDataTable

        Try
            tb = Adapter.GetData()

            Return tb

        Catch ex As Exception

            ' push error back to calling function
            Throw

        Finally
            Adapter.Dispose()

        End Try

    End Function

#End Region


#Region " Add "


    Public Function Add(ByVal tbIn As ClientManager_DAL.ds_ClientManager.CVOfficersDataTable) As Integer

        ' used to pass back number of rows affected
        Dim iNoUp As Integer = 0

        Dim r_CVOfficers As ClientManager_DAL.ds_ClientManager.CVOfficersRow
        ' Only the first row of the table is inserted. An empty table throws here, before the Try,
        ' straight to the caller.
        r_CVOfficers = tbIn.Item(0)


        Try


            ' Add(row) handles its own errors and returns 0, so a failed insert shows up here as
            ' 0.
            iNoUp = Add(r_CVOfficers)


        Catch ex As Exception

            ' This Catch only sees exceptions that escape Add(row), which catches its own errors,
            ' so a failed insert does not bring up a second message.
            MsgBox("CVOfficerBLL.Add with Table : " + ex.Message, MsgBoxStyle.Critical, "Error")

        End Try

        ' pass back number of rows affected
        Return iNoUp

    End Function

    Public Function Add(ByVal tbIn As ClientManager_DAL.ds_ClientManager.CVOfficersRow) As Integer

        ' used to pass back number of rows affected
        Dim iNoUp As Integer = 0
        Dim sSQL As New StringBuilder
        Dim sSQLMid As New StringBuilder
        ' Every column except CVOfficerID is inserted; the database assigns the ID. The column
        ' list and the VALUES list are built in step, pair by pair, and lParams holds 75 entries,
        ' 0 to 74, in the same order. A new column needs a place in all three and a larger array.
        Dim lParams(74) As DbParameter

        Try
            ' Two builders run side by side: sSQL collects the column names and sSQLMid the
            ' placeholders, and they are joined only after PSCStatus closes both lists.
            sSQL.Append("INSERT INTO CVOfficers (")
            sSQLMid.Append(" VALUES(")
            sSQL.Append("CompanyID, ")
            If Not tbIn.IsCompanyIDNull Then
                ' Example: a CompanyID of 12 is sent as @CompID = 12, and a null CompanyID as
                ' DBNull.Value, so the column is stored as null.
                lParams(0) = Dac.Parameter("@CompID", tbIn.CompanyID)
            Else
                lParams(0) = Dac.Parameter("@CompID", DBNull.Value)
            End If
            sSQLMid.Append("@CompID, ")
            sSQL.Append("OfficerRefNo, ")
            If Not tbIn.IsOfficerRefnoNull Then
                lParams(1) = Dac.Parameter("@OREFNO", tbIn.OfficerRefno)
            Else
                lParams(1) = Dac.Parameter("@OREFNO", DBNull.Value)
            End If
            sSQLMid.Append("@OREFNO, ")
            sSQL.Append("OfficerTypeID, ")
            If Not tbIn.IsOfficerTypeIDNull Then
                lParams(2) = Dac.Parameter("@OTID", tbIn.OfficerTypeID)
            Else
                lParams(2) = Dac.Parameter("@OTID", DBNull.Value)
            End If
            sSQLMid.Append("@OTID, ")
            sSQL.Append("PersonName, ")
            If Not tbIn.IsPersonNameNull Then
                lParams(3) = Dac.Parameter("@PERNAME", tbIn.PersonName)
            Else
                lParams(3) = Dac.Parameter("@PERNAME", DBNull.Value)
            End If
            sSQLMid.Append("@PERNAME, ")
            sSQL.Append("PersonCode, ")
            If Not tbIn.IsPersonCodeNull Then
                lParams(4) = Dac.Parameter("@PERCODE", tbIn.PersonCode)
            Else
                lParams(4) = Dac.Parameter("@PERCODE", DBNull.Value)
            End If
            sSQLMid.Append("@PERCODE, ")
            ' A null IsCorporation is sent as DBNull, not False; the False default for nulls
            ' starts with LLP_DesignatedMember.
            sSQL.Append("IsCorporation, ")
            If Not tbIn.IsIsCorporationNull Then
                lParams(5) = Dac.Parameter("@ISCORP", tbIn.IsCorporation)
            Else
                lParams(5) = Dac.Parameter("@ISCORP", DBNull.Value)
            End If
            sSQLMid.Append("@ISCORP, ")
            sSQL.Append("Nationality, ")
            If Not tbIn.IsNationalityNull Then
                lParams(6) = Dac.Parameter("@Nation", tbIn.Nationality)
            Else
                lParams(6) = Dac.Parameter("@Nation", DBNull.Value)
            End If
            sSQLMid.Append("@Nation, ")
            sSQL.Append("DateOfBirth, ")
            If Not tbIn.IsDateOfBirthNull Then
                lParams(7) = Dac.Parameter("@DOB", tbIn.DateOfBirth)
            Else
                lParams(7) = Dac.Parameter("@DOB", DBNull.Value)
            End If
            sSQLMid.Append("@DOB, ")
            ' The space before the comma after Occupation has no effect on the SQL.
            sSQL.Append("Occupation , ")
            If Not tbIn.IsOccupationNull Then
                lParams(8) = Dac.Parameter("@OCC", tbIn.Occupation)
            Else
                lParams(8) = Dac.Parameter("@OCC", DBNull.Value)
            End If
            sSQLMid.Append("@OCC, ")
            sSQL.Append("OfficerAddressType, ")
            ' OfficerAddressType is the column UpdateServiceAddressFiledChange tests for 'RES'; a
            ' null here keeps the row out of that update.
            If Not tbIn.IsOfficerAddressTypeNull Then
                lParams(9) = Dac.Parameter("@OAT", tbIn.OfficerAddressType)
            Else
                lParams(9) = Dac.Parameter("@OAT", DBNull.Value)
            End If
            sSQLMid.Append("@OAT, ")
            sSQL.Append("DateAppointed, ")
            If Not tbIn.IsDateAppointedNull Then
                lParams(10) = Dac.Parameter("@DA", tbIn.DateAppointed)
            Else
                lParams(10) = Dac.Parameter("@DA", DBNull.Value)
            End If
            sSQLMid.Append("@DA, ")
            sSQL.Append("DateAppointedFiled, ")
            ' DateAppointedFiled and DateResignedFiled are separate from the Appointed_DateFiled
            ' and Resigned_DateFiled columns further down; each is copied from the row as given.
            If Not tbIn.IsDateAppointedFiledNull Then
                lParams(11) = Dac.Parameter("@DAF", tbIn.DateAppointedFiled)
            Else
                lParams(11) = Dac.Parameter("@DAF", DBNull.Value)
            End If
            sSQLMid.Append("@DAF, ")
            sSQL.Append("DateResigned, ")
            If Not tbIn.IsDateResignedNull Then
                lParams(12) = Dac.Parameter("@DR", tbIn.DateResigned)
            Else
                lParams(12) = Dac.Parameter("@DR", DBNull.Value)
            End If
            sSQLMid.Append("@DR, ")
            sSQL.Append("DateResignedFiled, ")
            If Not tbIn.IsDateResignedFiledNull Then
                lParams(13) = Dac.Parameter("@DRF", tbIn.DateResignedFiled)
            Else
                lParams(13) = Dac.Parameter("@DRF", DBNull.Value)
            End If
            sSQLMid.Append("@DRF, ")
            ' The SQL column is spelled LLP_CH_Member_RefNo while the row property is
            ' LLP_CH_Member_Refno; only the SQL spelling reaches the database.
            sSQL.Append("LLP_CH_Member_RefNo, ")
            If Not tbIn.IsLLP_CH_Member_RefnoNull Then
                lParams(14) = Dac.Parameter("@LLPCHMRN", tbIn.LLP_CH_Member_Refno)
            Else
                lParams(14) = Dac.Parameter("@LLPCHMRN", DBNull.Value)
            End If
            sSQLMid.Append("@LLPCHMRN, ")
            sSQL.Append("LLP_DesignatedMember, ")
            If Not tbIn.IsLLP_DesignatedMemberNull Then
                lParams(15) = Dac.Parameter("@DESMEM", tbIn.LLP_DesignatedMember)
            Else
                ' Null flags are stored as False rather than null. Null text and dates stay null.
                lParams(15) = Dac.Parameter("@DESMEM", False)
            End If
            sSQLMid.Append("@DESMEM, ")
            sSQL.Append("UseDefaultAuth, ")
            If Not tbIn.IsUseDefaultAuthNull Then
                lParams(16) = Dac.Parameter("@UDA", tbIn.UseDefaultAuth)
            Else
                lParams(16) = Dac.Parameter("@UDA", False)
            End If
            sSQLMid.Append("@UDA, ")
            sSQL.Append("Auth1_Text, ")
            If Not tbIn.IsAuth1_TextNull Then
                lParams(17) = Dac.Parameter("@AT1", tbIn.Auth1_Text)
            Else
                lParams(17) = Dac.Parameter("@AT1", DBNull.Value)
            End If
            sSQLMid.Append("@AT1, ")
            sSQL.Append("Auth1_Value, ")
            If Not tbIn.IsAuth1_ValueNull Then
                lParams(18) = Dac.Parameter("@AV1", tbIn.Auth1_Value)
            Else
                lParams(18) = Dac.Parameter("@AV1", DBNull.Value)
            End If
            sSQLMid.Append("@AV1, ")
            sSQL.Append("Auth2_Text, ")
            If Not tbIn.IsAuth2_TextNull Then
                lParams(19) = Dac.Parameter("@AT2", tbIn.Auth2_Text)
            Else
                lParams(19) = Dac.Parameter("@AT2", DBNull.Value)
            End If
            sSQLMid.Append("@AT2, ")
            sSQL.Append("Auth2_Value, ")
            If Not tbIn.IsAuth2_ValueNull Then
                lParams(20) = Dac.Parameter("@AV2", tbIn.Auth2_Value)
            Else
                lParams(20) = Dac.Parameter("@AV2", DBNull.Value)
            End If
            sSQLMid.Append("@AV2, ")
            sSQL.Append("Auth3_Text, ")
            If Not tbIn.IsAuth3_TextNull Then
                lParams(21) = Dac.Parameter("@AT3", tbIn.Auth3_Text)
            Else
                lParams(21) = Dac.Parameter("@AT3", DBNull.Value)
            End If
            sSQLMid.Append("@AT3, ")
            sSQL.Append("Auth3_Value, ")
            If Not tbIn.IsAuth3_ValueNull Then
                lParams(22) = Dac.Parameter("@AV3", tbIn.Auth3_Value)
            Else
                lParams(22) = Dac.Parameter("@AV3", DBNull.Value)
            End If
            sSQLMid.Append("@AV3, ")
            sSQL.Append("RepID, ")
            ' RepId is the column GetBy_RepId searches on, so a row inserted with a null RepId
            ' cannot be found by that lookup.
            If Not tbIn.IsRepIdNull Then
                lParams(23) = Dac.Parameter("@RepID", tbIn.RepId)
            Else
                lParams(23) = Dac.Parameter("@RepID", DBNull.Value)
            End If
            sSQLMid.Append("@RepID, ")
            sSQL.Append("RegOffice_DataChanged, ")
            ' From here the tracked fields come as triples of DataChanged, Filed and DateFiled,
            ' the same columns that the bo_Update methods set by name.
            If Not tbIn.IsRegOffice_DataChangedNull Then
                lParams(24) = Dac.Parameter("@RODC", tbIn.RegOffice_DataChanged)
            Else
                lParams(24) = Dac.Parameter("@RODC", False)
            End If
            sSQLMid.Append("@RODC, ")
            sSQL.Append("RegOffice_Filed, ")
            If Not tbIn.IsRegOffice_FiledNull Then
                lParams(25) = Dac.Parameter("@ROF", tbIn.RegOffice_Filed)
            Else
                lParams(25) = Dac.Parameter("@ROF", False)
            End If
            sSQLMid.Append("@ROF, ")
            sSQL.Append("RegOffice_DateFiled, ")
            If Not tbIn.IsRegOffice_DateFiledNull Then
                lParams(26) = Dac.Parameter("@RODF", tbIn.RegOffice_DateFiled)
            Else
                lParams(26) = Dac.Parameter("@RODF", DBNull.Value)
            End If
            sSQLMid.Append("@RODF, ")
            sSQL.Append("Name_DataChanged, ")
            If Not tbIn.IsName_DataChangedNull Then
                lParams(27) = Dac.Parameter("@NDC", tbIn.Name_DataChanged)
            Else
                lParams(27) = Dac.Parameter("@NDC", False)
            End If
            sSQLMid.Append("@NDC, ")
            sSQL.Append("Name_Filed, ")
            If Not tbIn.IsName_FiledNull Then
                lParams(28) = Dac.Parameter("@NF", tbIn.Name_Filed)
            Else
                lParams(28) = Dac.Parameter("@NF", False)
            End If
            sSQLMid.Append("@NF, ")
            sSQL.Append("Name_DateFiled, ")
            If Not tbIn.IsName_DateFiledNull Then
                lParams(29) = Dac.Parameter("@NDF", tbIn.Name_DateFiled)
            Else
                lParams(29) = Dac.Parameter("@NDF", DBNull.Value)
            End If
            sSQLMid.Append("@NDF, ")
            sSQL.Append("ServiceAddress_DataChanged, ")
            If Not tbIn.IsServiceAddress_DataChangedNull Then
                lParams(30) = Dac.Parameter("@SADC", tbIn.ServiceAddress_DataChanged)
            Else
                lParams(30) = Dac.Parameter("@SADC", False)
            End If
            sSQLMid.Append("@SADC, ")
            sSQL.Append("ServiceAddress_Filed, ")
            If Not tbIn.IsServiceAddress_FiledNull Then
                lParams(31) = Dac.Parameter("@SAF", tbIn.ServiceAddress_Filed)
            Else
                lParams(31) = Dac.Parameter("@SAF", False)
            End If
            sSQLMid.Append("@SAF, ")
            sSQL.Append("ServiceAddress_DateFiled, ")
            If Not tbIn.IsServiceAddress_DateFiledNull Then
                lParams(32) = Dac.Parameter("@SADF", tbIn.ServiceAddress_DateFiled)
            Else
                lParams(32) = Dac.Parameter("@SADF", DBNull.Value)
            End If
            sSQLMid.Append("@SADF, ")
            sSQL.Append("ResAddress_DataChanged, ")
            If Not tbIn.IsResAddress_DataChangedNull Then
                lParams(33) = Dac.Parameter("@RADC", tbIn.ResAddress_DataChanged)
            Else
                lParams(33) = Dac.Parameter("@RADC", False)
            End If
            sSQLMid.Append("@RADC, ")
            sSQL.Append("ResAddress_Filed, ")
            If Not tbIn.IsResAddress_FiledNull Then
                lParams(34) = Dac.Parameter("@RAF", tbIn.ResAddress_Filed)
            Else
                lParams(34) = Dac.Parameter("@RAF", False)
            End If
            sSQLMid.Append("@RAF, ")
            sSQL.Append("ResAddress_DateFiled, ")
            If Not tbIn.IsResAddress_DateFiledNull Then
                lParams(35) = Dac.Parameter("@RADF", tbIn.ResAddress_DateFiled)
            Else
                lParams(35) = Dac.Parameter("@RADF", DBNull.Value)
            End If
            sSQLMid.Append("@RADF, ")
            sSQL.Append("CountryOfRes_DataChanged, ")
            If Not tbIn.IsCountryOfRes_DataChangedNull Then
                lParams(36) = Dac.Parameter("@CORDC", tbIn.CountryOfRes_DataChanged)
            Else
                lParams(36) = Dac.Parameter("@CORDC", False)
            End If
            sSQLMid.Append("@CORDC, ")
            sSQL.Append("CountryOfRes_Filed, ")
            If Not tbIn.IsCountryOfRes_FiledNull Then
                lParams(37) = Dac.Parameter("@CORF", tbIn.CountryOfRes_Filed)
            Else
                lParams(37) = Dac.Parameter("@CORF", False)
            End If
            sSQLMid.Append("@CORF, ")
            sSQL.Append("CountryOfRes_DateFiled, ")
            If Not tbIn.IsCountryOfRes_DateFiledNull Then
                lParams(38) = Dac.Parameter("@CORDF", tbIn.CountryOfRes_DateFiled)
            Else
                lParams(38) = Dac.Parameter("@CORDF", DBNull.Value)
            End If
            sSQLMid.Append("@CORDF, ")
            sSQL.Append("PlaceOfReg_DataChanged, ")
            If Not tbIn.IsPlaceOfReg_DataChangedNull Then
                lParams(39) = Dac.Parameter("@PORDC", tbIn.PlaceOfReg_DataChanged)
            Else
                lParams(39) = Dac.Parameter("@PORDC", False)
            End If
            sSQLMid.Append("@PORDC, ")
            sSQL.Append("PlaceOfReg_Filed, ")
            If Not tbIn.IsPlaceOfReg_FiledNull Then
                lParams(40) = Dac.Parameter("@PORF", tbIn.PlaceOfReg_Filed)
            Else
                lParams(40) = Dac.Parameter("@PORF", False)
            End If
            sSQLMid.Append("@PORF, ")
            sSQL.Append("PlaceOfReg_DateFiled, ")
            If Not tbIn.IsPlaceOfReg_DateFiledNull Then
                lParams(41) = Dac.Parameter("@PORDF", tbIn.PlaceOfReg_DateFiled)
            Else
                lParams(41) = Dac.Parameter("@PORDF", DBNull.Value)
            End If
            sSQLMid.Append("@PORDF, ")
            sSQL.Append("Occupation_DataChanged, ")
            If Not tbIn.IsOccupation_DataChangedNull Then
                lParams(42) = Dac.Parameter("@ODC", tbIn.Occupation_DataChanged)
            Else
                lParams(42) = Dac.Parameter("@ODC", False)
            End If
            sSQLMid.Append("@ODC, ")
            sSQL.Append("Occupation_Filed, ")
            If Not tbIn.IsOccupation_FiledNull Then
                lParams(43) = Dac.Parameter("@OF", tbIn.Occupation_Filed)
            Else
                lParams(43) = Dac.Parameter("@OF", False)
            End If
            sSQLMid.Append("@OF, ")
            sSQL.Append("Occupation_DateFiled, ")
            If Not tbIn.IsOccupation_DateFiledNull Then
                lParams(44) = Dac.Parameter("@ODF", tbIn.Occupation_DateFiled)
            Else
                lParams(44) = Dac.Parameter("@ODF", DBNull.Value)
            End If
            sSQLMid.Append("@ODF, ")
            sSQL.Append("Nationality_DataChanged, ")
            If Not tbIn.IsNationality_DataChangedNull Then
                lParams(45) = Dac.Parameter("@NADC", tbIn.Nationality_DataChanged)
            Else
                lParams(45) = Dac.Parameter("@NADC", False)
            End If
            sSQLMid.Append("@NADC, ")
            sSQL.Append("Nationality_Filed, ")
            If Not tbIn.IsNationality_FiledNull Then
                lParams(46) = Dac.Parameter("@NAF", tbIn.Nationality_Filed)
            Else
                lParams(46) = Dac.Parameter("@NAF", False)
            End If
            sSQLMid.Append("@NAF, ")
            sSQL.Append("Nationality_DateFiled, ")
            If Not tbIn.IsNationality_DateFiledNull Then
                lParams(47) = Dac.Parameter("@NADF", tbIn.Nationality_DateFiled)
            Else
                lParams(47) = Dac.Parameter("@NADF", DBNull.Value)
            End If
            sSQLMid.Append("@NADF, ")
            sSQL.Append("RegNo_DataChanged, ")
            If Not tbIn.IsRegNo_DataChangedNull Then
                lParams(48) = Dac.Parameter("@RNDC", tbIn.RegNo_DataChanged)
            Else
                lParams(48) = Dac.Parameter("@RNDC", False)
            End If
            sSQLMid.Append("@RNDC, ")
            sSQL.Append("RegNo_Filed, ")
            If Not tbIn.IsRegNo_FiledNull Then
                lParams(49) = Dac.Parameter("@RNF", tbIn.RegNo_Filed)
            Else
                lParams(49) = Dac.Parameter("@RNF", False)
            End If
            sSQLMid.Append("@RNF, ")
            sSQL.Append("RegNo_DateFiled, ")
            If Not tbIn.IsRegNo_DateFiledNull Then
                lParams(50) = Dac.Parameter("@RNDF", tbIn.RegNo_DateFiled)
            Else
                lParams(50) = Dac.Parameter("@RNDF", DBNull.Value)
            End If
            sSQLMid.Append("@RNDF, ")
            sSQL.Append("LegalForm_DataChanged, ")
            If Not tbIn.IsLegalForm_DataChangedNull Then
                lParams(51) = Dac.Parameter("@LFDC", tbIn.LegalForm_DataChanged)
            Else
                lParams(51) = Dac.Parameter("@LFDC", False)
            End If
            sSQLMid.Append("@LFDC, ")
            sSQL.Append("LegalForm_Filed, ")
            If Not tbIn.IsLegalForm_FiledNull Then
                lParams(52) = Dac.Parameter("@LFNF", tbIn.LegalForm_Filed)
            Else
                lParams(52) = Dac.Parameter("@LFNF", False)
            End If
            sSQLMid.Append("@LFNF, ")
            sSQL.Append("LegalForm_DateFiled, ")
            If Not tbIn.IsLegalForm_DateFiledNull Then
                lParams(53) = Dac.Parameter("@LFDF", tbIn.LegalForm_DateFiled)
            Else
                lParams(53) = Dac.Parameter("@LFDF", DBNull.Value)
            End If
            sSQLMid.Append("@LFDF, ")
            sSQL.Append("GovLaw_DataChanged, ")
            If Not tbIn.IsGovLaw_DataChangedNull Then
                lParams(54) = Dac.Parameter("@GLDC", tbIn.GovLaw_DataChanged)
            Else
                lParams(54) = Dac.Parameter("@GLDC", False)
            End If
            sSQLMid.Append("@GLDC, ")
            sSQL.Append("GovLaw_Filed, ")
            If Not tbIn.IsGovLaw_FiledNull Then
                lParams(55) = Dac.Parameter("@GLNF", tbIn.GovLaw_Filed)
            Else
                lParams(55) = Dac.Parameter("@GLNF", False)
            End If
            sSQLMid.Append("@GLNF, ")
            sSQL.Append("GovLaw_DateFiled, ")
            If Not tbIn.IsGovLaw_DateFiledNull Then
                lParams(56) = Dac.Parameter("@GLDF", tbIn.GovLaw_DateFiled)
            Else
                lParams(56) = Dac.Parameter("@GLDF", DBNull.Value)
            End If
            sSQLMid.Append("@GLDF, ")
            sSQL.Append("LLPMemberStat_DataChanged, ")
            If Not tbIn.IsLLPMemberStat_DataChangedNull Then
                lParams(57) = Dac.Parameter("@LMSDC", tbIn.LLPMemberStat_DataChanged)
            Else
                lParams(57) = Dac.Parameter("@LMSDC", False)
            End If
            sSQLMid.Append("@LMSDC, ")
            sSQL.Append("LLPMemberStat_Filed, ")
            If Not tbIn.IsLLPMemberStat_FiledNull Then
                lParams(58) = Dac.Parameter("@LMSNF", tbIn.LLPMemberStat_Filed)
            Else
                lParams(58) = Dac.Parameter("@LMSNF", False)
            End If
            sSQLMid.Append("@LMSNF, ")
            sSQL.Append("LLPMemberStat_DateFiled, ")
            If Not tbIn.IsLLPMemberStat_DateFiledNull Then
                lParams(59) = Dac.Parameter("@LMSDF", tbIn.LLPMemberStat_DateFiled)
            Else
                lParams(59) = Dac.Parameter("@LMSDF", DBNull.Value)
            End If
            sSQLMid.Append("@LMSDF, ")
            sSQL.Append("Appointed_DataChanged, ")
            If Not tbIn.IsAppointed_DataChangedNull Then
                lParams(60) = Dac.Parameter("@ADC", tbIn.Appointed_DataChanged)
            Else
                lParams(60) = Dac.Parameter("@ADC", False)
            End If
            sSQLMid.Append("@ADC, ")
            sSQL.Append("Appointed_Filed, ")
            If Not tbIn.IsAppointed_FiledNull Then
                lParams(61) = Dac.Parameter("@AF", tbIn.Appointed_Filed)
            Else
                lParams(61) = Dac.Parameter("@AF", False)
            End If
            sSQLMid.Append("@AF, ")
            sSQL.Append("Appointed_DateFiled, ")
            If Not tbIn.IsAppointed_DateFiledNull Then
                lParams(62) = Dac.Parameter("@ADF", tbIn.Appointed_DateFiled)
            Else
                lParams(62) = Dac.Parameter("@ADF", DBNull.Value)
            End If
            sSQLMid.Append("@ADF, ")
            sSQL.Append("Resigned_DataChanged, ")
            If Not tbIn.IsResigned_DataChangedNull Then
                lParams(63) = Dac.Parameter("@RDDC", tbIn.Resigned_DataChanged)
            Else
                lParams(63) = Dac.Parameter("@RDDC", False)
            End If
            sSQLMid.Append("@RDDC, ")
            sSQL.Append("Resigned_Filed, ")
            If Not tbIn.IsResigned_FiledNull Then
                ' Parameter names need only be distinct within the statement; @RDDF carries
                ' Resigned_Filed, not a date.
                lParams(64) = Dac.Parameter("@RDDF", tbIn.Resigned_Filed)
            Else
                lParams(64) = Dac.Parameter("@RDDF", False)
            End If
            sSQLMid.Append("@RDDF, ")
            sSQL.Append("[Resigned_DateFiled], ")
            If Not tbIn.IsResigned_DateFiledNull Then
                lParams(65) = Dac.Parameter("@RDDDF", tbIn.Resigned_DateFiled)
            Else
                lParams(65) = Dac.Parameter("@RDDDF", DBNull.Value)
            End If
            sSQLMid.Append("@RDDDF, ")
            sSQL.Append("[ConsentToAct], ")
            If Not tbIn.IsConsentToActNull Then
                lParams(66) = Dac.Parameter("@CONTOACT", tbIn.ConsentToAct)
            Else
                lParams(66) = Dac.Parameter("@CONTOACT", False)
            End If
            sSQLMid.Append("@CONTOACT, ")
            sSQL.Append("JointShareHolding, ")
            If Not tbIn.IsJointShareHoldingNull Then
                lParams(67) = Dac.Parameter("@JSH", tbIn.JointShareHolding)
            Else
                lParams(67) = Dac.Parameter("@JSH", False)
            End If
            ' From JointShareHolding on, the placeholders have no space after the comma; SQL
            ' ignores the difference.
            sSQLMid.Append("@JSH,")
            sSQL.Append("PSCCondition1, ")
            If Not tbIn.IsPSCCondition1Null Then
                lParams(68) = Dac.Parameter("@PSCC1", tbIn.PSCCondition1)
            Else
                lParams(68) = Dac.Parameter("@PSCC1", False)
            End If
            sSQLMid.Append("@PSCC1,")
            sSQL.Append("PSCCondition2, ")
            If Not tbIn.IsPSCCondition2Null Then
                lParams(69) = Dac.Parameter("@PSCC2", tbIn.PSCCondition2)
            Else
                lParams(69) = Dac.Parameter("@PSCC2", False)
            End If
            sSQLMid.Append("@PSCC2,")
            sSQL.Append("PSCCondition3, ")
            If Not tbIn.IsPSCCondition3Null Then
                lParams(70) = Dac.Parameter("@PSCC3", tbIn.PSCCondition3)
            Else
                lParams(70) = Dac.Parameter("@PSCC3", False)
            End If
            sSQLMid.Append("@PSCC3,")
            sSQL.Append("PSCCondition4, ")
            If Not tbIn.IsPSCCondition4Null Then
                lParams(71) = Dac.Parameter("@PSCC4", tbIn.PSCCondition4)
            Else
                lParams(71) = Dac.Parameter("@PSCC4", False)
            End If
            sSQLMid.Append("@PSCC4,")
            sSQL.Append("PSCCondition5, ")
            If Not tbIn.IsPSCCondition5Null Then
                lParams(72) = Dac.Parameter("@PSCC5", tbIn.PSCCondition5)
            Else
                lParams(72) = Dac.Parameter("@PSCC5", False)
            End If
            sSQLMid.Append("@PSCC5,")
            sSQL.Append("PSCDateChanged, ")
            ' PSCDateChanged, like the other dates, stays null when the row has no value.
            If Not tbIn.IsPSCDateChangedNull Then
                lParams(73) = Dac.Parameter("@PSCDC", tbIn.PSCDateChanged)
            Else
                lParams(73) = Dac.Parameter("@PSCDC", DBNull.Value)
            End If
            sSQLMid.Append("@PSCDC,")
            ' PSCStatus closes the column list here and @PSCSTATE closes the VALUES list below,
            ' each with its parenthesis, so a new column must go before these last appends.
            sSQL.Append("PSCStatus) ")
            ' Since 0 <> 57, a PSC inserted without a status is counted by GetPSC_Count as not
            ' confirmed.
            If Not tbIn.IsPSCStatusNull Then
                lParams(74) = Dac.Parameter("@PSCSTATE", tbIn.PSCStatus)
            Else
                ' A null PSCStatus is stored as 0 on insert, where Update stores null.
                lParams(74) = Dac.Parameter("@PSCSTATE", 0)
            End If
            sSQLMid.Append("@PSCSTATE)")
            ' The VALUES part is appended once, after the column list is closed, giving INSERT
            ' INTO CVOfficers (...) VALUES(...).
            sSQL.Append(sSQLMid.ToString)
            ' The names and the order of lParams both match the placeholders, so binding by name
            ' or by position gives the same result.
            iNoUp = Dac.ExecNonQueryParam(sSQL.ToString, lParams)


        Catch ex As Exception

            ' Errors are shown in a message box and 0 is returned, not rethrown.
            MsgBox("CVOfficerBLL.Add with Row : " + ex.Message, MsgBoxStyle.Critical, "Error")

        End Try

        ' pass back number of rows affected
        Return iNoUp

    End Function


#End Region

#Region " Update "
    ''' <summary>
    ''' Whether the row was changed is not checked; every call writes every column except
    ''' CVOfficerID from the row's current values.
    ''' </summary>
    Public Function Update(ByVal tbIn As ClientManager_DAL.ds_ClientManager.CVOfficersRow) As Integer

        Dim iNoUp As Integer = 0
        Dim sSQL As New StringBuilder


        ' Every column of the row is written back. The placeholders follow the same order as the
        ' 75 parameters.
        Dim lParams(74) As DbParameter

        Try

            ' pass in datatable
            sSQL.Append("UPDATE CVOfficers SET ")
            ' Each assignment carries its own placeholder in the same string, so only the SET list
            ' and the parameter array must stay in step.
            sSQL.Append("CompanyID = @CompID, ")
            If Not tbIn.IsCompanyIDNull Then
                lParams(0) = Dac.Parameter("@CompID", tbIn.CompanyID)
            Else
                lParams(0) = Dac.Parameter("@CompID", DBNull.Value)
            End If
            ' The key columns are written too, so changing CompanyID, OfficerRefno or
            ' OfficerTypeID on the row moves it to another company, person or type in the
            ' database.
            sSQL.Append("OfficerRefNo = @OREFNO, ")
            If Not tbIn.IsOfficerRefnoNull Then
                lParams(1) = Dac.Parameter("@OREFNO", tbIn.OfficerRefno)
            Else
                lParams(1) = Dac.Parameter("@OREFNO", DBNull.Value)
            End If
            sSQL.Append("OfficerTypeID = @OTID, ")
            If Not tbIn.IsOfficerTypeIDNull Then
                lParams(2) = Dac.Parameter("@OTID", tbIn.OfficerTypeID)
            Else
                lParams(2) = Dac.Parameter("@OTID", DBNull.Value)
            End If
            sSQL.Append("PersonName = @PERNAME, ")
            If Not tbIn.IsPersonNameNull Then
                lParams(3) = Dac.Parameter("@PERNAME", tbIn.PersonName)
            Else
                lParams(3) = Dac.Parameter("@PERNAME", DBNull.Value)
            End If
            sSQL.Append("PersonCode = @PERCODE, ")
            If Not tbIn.IsPersonCodeNull Then
                lParams(4) = Dac.Parameter("@PERCODE", tbIn.PersonCode)
            Else
                lParams(4) = Dac.Parameter("@PERCODE", DBNull.Value)
            End If
            sSQL.Append("IsCorporation = @ISCORP, ")
            If Not tbIn.IsIsCorporationNull Then
                lParams(5) = Dac.Parameter("@ISCORP", tbIn.IsCorporation)
            Else
                lParams(5) = Dac.Parameter("@ISCORP", DBNull.Value)
            End If
            sSQL.Append("Nationality = @Nation, ")
            If Not tbIn.IsNationalityNull Then
                lParams(6) = Dac.Parameter("@Nation", tbIn.Nationality)
            Else
                lParams(6) = Dac.Parameter("@Nation", DBNull.Value)
            End If
            sSQL.Append("DateOfBirth = @DOB, ")
            If Not tbIn.IsDateOfBirthNull Then
                lParams(7) = Dac.Parameter("@DOB", tbIn.DateOfBirth)
            Else
                lParams(7) = Dac.Parameter("@DOB", DBNull.Value)
            End If
            sSQL.Append("Occupation = @OCC, ")
            If Not tbIn.IsOccupationNull Then
                lParams(8) = Dac.Parameter("@OCC", tbIn.Occupation)
            Else
                lParams(8) = Dac.Parameter("@OCC", DBNull.Value)
            End If
            sSQL.Append("OfficerAddressType = @OAT, ")
            If Not tbIn.IsOfficerAddressTypeNull Then
                lParams(9) = Dac.Parameter("@OAT", tbIn.OfficerAddressType)
            Else
                lParams(9) = Dac.Parameter("@OAT", DBNull.Value)
            End If
            sSQL.Append("DateAppointed = @DA, ")
            If Not tbIn.IsDateAppointedNull Then
                lParams(10) = Dac.Parameter("@DA", tbIn.DateAppointed)
            Else
                lParams(10) = Dac.Parameter("@DA", DBNull.Value)
            End If
            sSQL.Append("DateAppointedFiled = @DAF, ")
            If Not tbIn.IsDateAppointedFiledNull Then
                lParams(11) = Dac.Parameter("@DAF", tbIn.DateAppointedFiled)
            Else
                lParams(11) = Dac.Parameter("@DAF", DBNull.Value)
            End If
            sSQL.Append("DateResigned = @DR, ")
            If Not tbIn.IsDateResignedNull Then
                lParams(12) = Dac.Parameter("@DR", tbIn.DateResigned)
            Else
                lParams(12) = Dac.Parameter("@DR", DBNull.Value)
            End If
            sSQL.Append("DateResignedFiled = @DRF, ")
            If Not tbIn.IsDateResignedFiledNull Then
                lParams(13) = Dac.Parameter("@DRF", tbIn.DateResignedFiled)
            Else
                lParams(13) = Dac.Parameter("@DRF", DBNull.Value)
            End If
            sSQL.Append("LLP_CH_Member_RefNo = @LLPCHMRN, ")
            If Not tbIn.IsLLP_CH_Member_RefnoNull Then
                lParams(14) = Dac.Parameter("@LLPCHMRN", tbIn.LLP_CH_Member_Refno)
            Else
                lParams(14) = Dac.Parameter("@LLPCHMRN", DBNull.Value)
            End If
            sSQL.Append("LLP_DesignatedMember = @DESMEM, ")
            If Not tbIn.IsLLP_DesignatedMemberNull Then
                lParams(15) = Dac.Parameter("@DESMEM", tbIn.LLP_DesignatedMember)
            Else
                ' As in Add, null True/False columns from here on are written as False, up to the
                ' PSC conditions.
                lParams(15) = Dac.Parameter("@DESMEM", False)
            End If
            sSQL.Append("UseDefaultAuth = @UDA, ")
            If Not tbIn.IsUseDefaultAuthNull Then
                lParams(16) = Dac.Parameter("@UDA", tbIn.UseDefaultAuth)
            Else
                lParams(16) = Dac.Parameter("@UDA", False)
            End If
            sSQL.Append("Auth1_Text = @AT1, ")
            If Not tbIn.IsAuth1_TextNull Then
                lParams(17) = Dac.Parameter("@AT1", tbIn.Auth1_Text)
            Else
                lParams(17) = Dac.Parameter("@AT1", DBNull.Value)
            End If
            sSQL.Append("Auth1_Value = @AV1, ")
            If Not tbIn.IsAuth1_ValueNull Then
                lParams(18) = Dac.Parameter("@AV1", tbIn.Auth1_Value)
            Else
                lParams(18) = Dac.Parameter("@AV1", DBNull.Value)
            End If
            sSQL.Append("Auth2_Text = @AT2, ")
            If Not tbIn.IsAuth2_TextNull Then
                lParams(19) = Dac.Parameter("@AT2", tbIn.Auth2_Text)
            Else
                lParams(19) = Dac.Parameter("@AT2", DBNull.Value)
            End If
            sSQL.Append("Auth2_Value = @AV2, ")
            If Not tbIn.IsAuth2_ValueNull Then
                lParams(20) = Dac.Parameter("@AV2", tbIn.Auth2_Value)
            Else
                lParams(20) = Dac.Parameter("@AV2", DBNull.Value)
            End If
            sSQL.Append("Auth3_Text = @AT3, ")
            If Not tbIn.IsAuth3_TextNull Then
                lParams(21) = Dac.Parameter("@AT3", tbIn.Auth3_Text)
            Else
                lParams(21) = Dac.Parameter("@AT3", DBNull.Value)
            End If
            sSQL.Append("Auth3_Value = @AV3, ")
            If Not tbIn.IsAuth3_ValueNull Then
                lParams(22) = Dac.Parameter("@AV3", tbIn.Auth3_Value)
            Else
                lParams(22) = Dac.Parameter("@AV3", DBNull.Value)
            End If
            sSQL.Append("RepID = @RepID, ")
            If Not tbIn.IsRepIdNull Then
                lParams(23) = Dac.Parameter("@RepID", tbIn.RepId)
            Else
                lParams(23) = Dac.Parameter("@RepID", DBNull.Value)
            End If
            sSQL.Append("RegOffice_DataChanged = @RODC, ")
            If Not tbIn.IsRegOffice_DataChangedNull Then
                lParams(24) = Dac.Parameter("@RODC", tbIn.RegOffice_DataChanged)
            Else
                lParams(24) = Dac.Parameter("@RODC", False)
            End If
            sSQL.Append("RegOffice_Filed = @ROF, ")
            If Not tbIn.IsRegOffice_FiledNull Then
                lParams(25) = Dac.Parameter("@ROF", tbIn.RegOffice_Filed)
            Else
                lParams(25) = Dac.Parameter("@ROF", False)
            End If
            sSQL.Append("RegOffice_DateFiled = @RODF, ")
            If Not tbIn.IsRegOffice_DateFiledNull Then
                lParams(26) = Dac.Parameter("@RODF", tbIn.RegOffice_DateFiled)
            Else
                lParams(26) = Dac.Parameter("@RODF", DBNull.Value)
            End If
            sSQL.Append("Name_DataChanged = @NDC, ")
            If Not tbIn.IsName_DataChangedNull Then
                lParams(27) = Dac.Parameter("@NDC", tbIn.Name_DataChanged)
            Else
                lParams(27) = Dac.Parameter("@NDC", False)
            End If
            sSQL.Append("Name_Filed = @NF, ")
            If Not tbIn.IsName_FiledNull Then
                lParams(28) = Dac.Parameter("@NF", tbIn.Name_Filed)
            Else
                lParams(28) = Dac.Parameter("@NF", False)
            End If
            sSQL.Append("Name_DateFiled = @NDF, ")
            If Not tbIn.IsName_DateFiledNull Then
                lParams(29) = Dac.Parameter("@NDF", tbIn.Name_DateFiled)
            Else
                lParams(29) = Dac.Parameter("@NDF", DBNull.Value)
            End If
            sSQL.Append("ServiceAddress_DataChanged = @SADC, ")
            If Not tbIn.IsServiceAddress_DataChangedNull Then
                lParams(30) = Dac.Parameter("@SADC", tbIn.ServiceAddress_DataChanged)
            Else
                lParams(30) = Dac.Parameter("@SADC", False)
            End If
            sSQL.Append("ServiceAddress_Filed = @SAF, ")
            If Not tbIn.IsServiceAddress_FiledNull Then
                lParams(31) = Dac.Parameter("@SAF", tbIn.ServiceAddress_Filed)
            Else
                lParams(31) = Dac.Parameter("@SAF", False)
            End If
            sSQL.Append("ServiceAddress_DateFiled = @SADF, ")
            If Not tbIn.IsServiceAddress_DateFiledNull Then
                lParams(32) = Dac.Parameter("@SADF", tbIn.ServiceAddress_DateFiled)
            Else
                lParams(32) = Dac.Parameter("@SADF", DBNull.Value)
            End If
            sSQL.Append("ResAddress_DataChanged = @RADC, ")
            If Not tbIn.IsResAddress_DataChangedNull Then
                lParams(33) = Dac.Parameter("@RADC", tbIn.ResAddress_DataChanged)
            Else
                lParams(33) = Dac.Parameter("@RADC", False)
            End If
            sSQL.Append("ResAddress_Filed = @RAF, ")
            If Not tbIn.IsResAddress_FiledNull Then
                lParams(34) = Dac.Parameter("@RAF", tbIn.ResAddress_Filed)
            Else
                lParams(34) = Dac.Parameter("@RAF", False)
            End If
            sSQL.Append("ResAddress_DateFiled = @RADF, ")
            If Not tbIn.IsResAddress_DateFiledNull Then
                lParams(35) = Dac.Parameter("@RADF", tbIn.ResAddress_DateFiled)
            Else
                lParams(35) = Dac.Parameter("@RADF", DBNull.Value)
            End If
            sSQL.Append("CountryOfRes_DataChanged = @CORDC, ")
            If Not tbIn.IsCountryOfRes_DataChangedNull Then
                lParams(36) = Dac.Parameter("@CORDC", tbIn.CountryOfRes_DataChanged)
            Else
                lParams(36) = Dac.Parameter("@CORDC", False)
            End If
            sSQL.Append("CountryOfRes_Filed = @CORF, ")
            If Not tbIn.IsCountryOfRes_FiledNull Then
                lParams(37) = Dac.Parameter("@CORF", tbIn.CountryOfRes_Filed)
            Else
                lParams(37) = Dac.Parameter("@CORF", False)
            End If
            sSQL.Append("CountryOfRes_DateFiled = @CORDF, ")
            If Not tbIn.IsCountryOfRes_DateFiledNull Then
                lParams(38) = Dac.Parameter("@CORDF", tbIn.CountryOfRes_DateFiled)
            Else
                lParams(38) = Dac.Parameter("@CORDF", DBNull.Value)
            End If
            sSQL.Append("PlaceOfReg_DataChanged = @PORDC, ")
            If Not tbIn.IsPlaceOfReg_DataChangedNull Then
                lParams(39) = Dac.Parameter("@PORDC", tbIn.PlaceOfReg_DataChanged)
            Else
                lParams(39) = Dac.Parameter("@PORDC", False)
            End If
            sSQL.Append("PlaceOfReg_Filed = @PORF, ")
            If Not tbIn.IsPlaceOfReg_FiledNull Then
                lParams(40) = Dac.Parameter("@PORF", tbIn.PlaceOfReg_Filed)
            Else
                lParams(40) = Dac.Parameter("@PORF", False)
            End If
            sSQL.Append("PlaceOfReg_DateFiled = @PORDF, ")
            If Not tbIn.IsPlaceOfReg_DateFiledNull Then
                lParams(41) = Dac.Parameter("@PORDF", tbIn.PlaceOfReg_DateFiled)
            Else
                lParams(41) = Dac.Parameter("@PORDF", DBNull.Value)
            End If
            sSQL.Append("Occupation_DataChanged = @ODC, ")
            If Not tbIn.IsOccupation_DataChangedNull Then
                lParams(42) = Dac.Parameter("@ODC", tbIn.Occupation_DataChanged)
            Else
                lParams(42) = Dac.Parameter("@ODC", False)
            End If
            sSQL.Append("Occupation_Filed = @OF, ")
            If Not tbIn.IsOccupation_FiledNull Then
                lParams(43) = Dac.Parameter("@OF", tbIn.Occupation_Filed)
            Else
                lParams(43) = Dac.Parameter("@OF", False)
            End If
            sSQL.Append("Occupation_DateFiled = @ODF, ")
            If Not tbIn.IsOccupation_DateFiledNull Then
                lParams(44) = Dac.Parameter("@ODF", tbIn.Occupation_DateFiled)
            Else
                lParams(44) = Dac.Parameter("@ODF", DBNull.Value)
            End If
            sSQL.Append("Nationality_DataChanged = @NADC, ")
            If Not tbIn.IsNationality_DataChangedNull Then
                lParams(45) = Dac.Parameter("@NADC", tbIn.Nationality_DataChanged)
            Else
                lParams(45) = Dac.Parameter("@NADC", False)
            End If
            sSQL.Append("Nationality_Filed = @NAF, ")
            If Not tbIn.IsNationality_FiledNull Then
                lParams(46) = Dac.Parameter("@NAF", tbIn.Nationality_Filed)
            Else
                lParams(46) = Dac.Parameter("@NAF", False)
            End If
            sSQL.Append("Nationality_DateFiled = @NADF, ")
            If Not tbIn.IsNationality_DateFiledNull Then
                lParams(47) = Dac.Parameter("@NADF", tbIn.Nationality_DateFiled)
            Else
                lParams(47) = Dac.Parameter("@NADF", DBNull.Value)
            End If
            sSQL.Append("RegNo_DataChanged = @RNDC, ")
            If Not tbIn.IsRegNo_DataChangedNull Then
                lParams(48) = Dac.Parameter("@RNDC", tbIn.RegNo_DataChanged)
            Else
                lParams(48) = Dac.Parameter("@RNDC", False)
            End If
            sSQL.Append("RegNo_Filed = @RNF, ")
            If Not tbIn.IsRegNo_FiledNull Then
                lParams(49) = Dac.Parameter("@RNF", tbIn.RegNo_Filed)
            Else
                lParams(49) = Dac.Parameter("@RNF", False)
            End If
            sSQL.Append("RegNo_DateFiled = @RNDF, ")
            If Not tbIn.IsRegNo_DateFiledNull Then
                lParams(50) = Dac.Parameter("@RNDF", tbIn.RegNo_DateFiled)
            Else
                lParams(50) = Dac.Parameter("@RNDF", DBNull.Value)
            End If
            sSQL.Append("LegalForm_DataChanged = @LFDC, ")
            If Not tbIn.IsLegalForm_DataChangedNull Then
                lParams(51) = Dac.Parameter("@LFDC", tbIn.LegalForm_DataChanged)
            Else
                lParams(51) = Dac.Parameter("@LFDC", False)
            End If
            sSQL.Append("LegalForm_Filed = @LFNF, ")
            If Not tbIn.IsLegalForm_FiledNull Then
                lParams(52) = Dac.Parameter("@LFNF", tbIn.LegalForm_Filed)
            Else
                lParams(52) = Dac.Parameter("@LFNF", False)
            End If
            sSQL.Append("LegalForm_DateFiled = @LFDF, ")
            If Not tbIn.IsLegalForm_DateFiledNull Then
                lParams(53) = Dac.Parameter("@LFDF", tbIn.LegalForm_DateFiled)
            Else
                lParams(53) = Dac.Parameter("@LFDF", DBNull.Value)
            End If
            sSQL.Append("GovLaw_DataChanged = @GLDC, ")
            If Not tbIn.IsGovLaw_DataChangedNull Then
                lParams(54) = Dac.Parameter("@GLDC", tbIn.GovLaw_DataChanged)
            Else
                lParams(54) = Dac.Parameter("@GLDC", False)
            End If
            sSQL.Append("GovLaw_Filed = @GLNF, ")
            If Not tbIn.IsGovLaw_FiledNull Then
                lParams(55) = Dac.Parameter("@GLNF", tbIn.GovLaw_Filed)
            Else
                lParams(55) = Dac.Parameter("@GLNF", False)
            End If
            sSQL.Append("GovLaw_DateFiled = @GLDF, ")
            If Not tbIn.IsGovLaw_DateFiledNull Then
                lParams(56) = Dac.Parameter("@GLDF", tbIn.GovLaw_DateFiled)
            Else
                lParams(56) = Dac.Parameter("@GLDF", DBNull.Value)
            End If
            sSQL.Append("LLPMemberStat_DataChanged = @LMSDC, ")
            If Not tbIn.IsLLPMemberStat_DataChangedNull Then
                lParams(57) = Dac.Parameter("@LMSDC", tbIn.LLPMemberStat_DataChanged)
            Else
                lParams(57) = Dac.Parameter("@LMSDC", False)
            End If
            sSQL.Append("LLPMemberStat_Filed = @LMSNF, ")
            If Not tbIn.IsLLPMemberStat_FiledNull Then
                lParams(58) = Dac.Parameter("@LMSNF", tbIn.LLPMemberStat_Filed)
            Else
                lParams(58) = Dac.Parameter("@LMSNF", False)
            End If
            sSQL.Append("LLPMemberStat_DateFiled = @LMSDF, ")
            If Not tbIn.IsLLPMemberStat_DateFiledNull Then
                lParams(59) = Dac.Parameter("@LMSDF", tbIn.LLPMemberStat_DateFiled)
            Else
                lParams(59) = Dac.Parameter("@LMSDF", DBNull.Value)
            End If
            sSQL.Append("Appointed_DataChanged = @ADC, ")
            If Not tbIn.IsAppointed_DataChangedNull Then
                lParams(60) = Dac.Parameter("@ADC", tbIn.Appointed_DataChanged)
            Else
                lParams(60) = Dac.Parameter("@ADC", False)
            End If
            sSQL.Append("Appointed_Filed = @AF, ")
            If Not tbIn.IsAppointed_FiledNull Then
                lParams(61) = Dac.Parameter("@AF", tbIn.Appointed_Filed)
            Else
                lParams(61) = Dac.Parameter("@AF", False)
            End If
            sSQL.Append("Appointed_DateFiled = @ADF, ")
            If Not tbIn.IsAppointed_DateFiledNull Then
                lParams(62) = Dac.Parameter("@ADF", tbIn.Appointed_DateFiled)
            Else
                lParams(62) = Dac.Parameter("@ADF", DBNull.Value)
            End If
            sSQL.Append("Resigned_DataChanged = @RDDC, ")
            If Not tbIn.IsResigned_DataChangedNull Then
                lParams(63) = Dac.Parameter("@RDDC", tbIn.Resigned_DataChanged)
            Else
                lParams(63) = Dac.Parameter("@RDDC", False)
            End If
            sSQL.Append("Resigned_Filed = @RDDF, ")
            If Not tbIn.IsResigned_FiledNull Then
                lParams(64) = Dac.Parameter("@RDDF", tbIn.Resigned_Filed)
            Else
                lParams(64) = Dac.Parameter("@RDDF", False)
            End If
            sSQL.Append("[Resigned_DateFiled] = @RDDDF, ")
            If Not tbIn.IsResigned_DateFiledNull Then
                lParams(65) = Dac.Parameter("@RDDDF", tbIn.Resigned_DateFiled)
            Else
                lParams(65) = Dac.Parameter("@RDDDF", DBNull.Value)
            End If
            sSQL.Append("[ConsentToAct] = @CONTOACT, ")
            If Not tbIn.IsConsentToActNull Then
                lParams(66) = Dac.Parameter("@CONTOACT", tbIn.ConsentToAct)
            Else
                lParams(66) = Dac.Parameter("@CONTOACT", False)
            End If
            sSQL.Append("JointShareHolding = @JSH, ")
            If Not tbIn.IsJointShareHoldingNull Then
                lParams(67) = Dac.Parameter("@JSH", tbIn.JointShareHolding)
            Else
                lParams(67) = Dac.Parameter("@JSH", False)
            End If
            sSQL.Append("PSCCondition1 = @PSCC1, ")
            If Not tbIn.IsPSCCondition1Null Then
                lParams(68) = Dac.Parameter("@PSCC1", tbIn.PSCCondition1)
            Else
                ' Unlike Add, a null PSC condition here is written as null, not False. A null
                ' PSCStatus is also written as null, not 0.
                lParams(68) = Dac.Parameter("@PSCC1", DBNull.Value)
            End If
            sSQL.Append("PSCCondition2 = @PSCC2, ")
            If Not tbIn.IsPSCCondition2Null Then
                lParams(69) = Dac.Parameter("@PSCC2", tbIn.PSCCondition2)
            Else
                lParams(69) = Dac.Parameter("@PSCC2", DBNull.Value)
            End If
            sSQL.Append("PSCCondition3 = @PSCC3, ")
            If Not tbIn.IsPSCCondition3Null Then
                lParams(70) = Dac.Parameter("@PSCC3", tbIn.PSCCondition3)
            Else
                lParams(70) = Dac.Parameter("@PSCC3", DBNull.Value)
            End If
            sSQL.Append("PSCCondition4 = @PSCC4, ")
            If Not tbIn.IsPSCCondition4Null Then
                lParams(71) = Dac.Parameter("@PSCC4", tbIn.PSCCondition4)
            Else
                lParams(71) = Dac.Parameter("@PSCC4", DBNull.Value)
            End If
            sSQL.Append("PSCCondition5 = @PSCC5, ")
            If Not tbIn.IsPSCCondition5Null Then
                lParams(72) = Dac.Parameter("@PSCC5", tbIn.PSCCondition5)
            Else
                lParams(72) = Dac.Parameter("@PSCC5", DBNull.Value)
            End If
            sSQL.Append("PSCDateChanged = @PSCDC, ")
            If Not tbIn.IsPSCDateChangedNull Then
                lParams(73) = Dac.Parameter("@PSCDC", tbIn.PSCDateChanged)
            Else
                lParams(73) = Dac.Parameter("@PSCDC", DBNull.Value)
            End If
            ' The last assignment has no comma and ends in a space, so the text reads for example
            ' PSCStatus = @PSCSTATE WHERE CVOfficerID = 42.
            sSQL.Append("PSCStatus = @PSCSTATE ")
            ' Writing null rather than 0 takes such a PSC out of both GetPSC_Count totals, whereas
            ' the 0 written by Add counts as not confirmed.
            If Not tbIn.IsPSCStatusNull Then
                lParams(74) = Dac.Parameter("@PSCSTATE", tbIn.PSCStatus)
            Else
                lParams(74) = Dac.Parameter("@PSCSTATE", DBNull.Value)
            End If

            ' CVOfficerID is formatted straight into the text. A null ID throws and ends in the
            ' Catch below.
            sSQL.AppendFormat("WHERE CVOfficerID = {0}", tbIn.CVOfficerID)

            ' All columns are set from the row, so any change made in the database since the row
            ' was read is overwritten by the row's values.
            iNoUp = Dac.ExecNonQueryParam(sSQL.ToString, lParams)

        Catch ex As Exception

            ' Any failure returns 1, the same as one updated row, and nothing is shown to the
            ' user. A return of 0 only means that no row had this CVOfficerID.
            iNoUp = 1

            ' 2014-02-21 Traps errors with the DataTypeMismatchException but does not allow the Error to be displayed for the
            ' end user.

        End Try

        ' pass back number of rows affected
        Return iNoUp

    End Function
#End Region
    ''' <summary>
    ''' Removes one officer row by ID, with no company check, and then its link record and
    ''' joint-holding names.
    ''' </summary>
    Public Sub RemoveOfficer(ByVal cvOfficerID As Integer)
        Try
            Dim sSQL As String
            ' The officer row goes first, then its link record, then its joint-holding names.
            ' A failure is passed back to the caller, and the steps after the failing one do not run.
            sSQL = String.Format("Delete from CVOfficers where CVOfficerID = {0}", cvOfficerID).ToString
            ' iNoUp is not checked, so the link and joint-name deletes run even when no officer
            ' row had this ID.
            Dim iNoUp As Integer = Dac.ExecNonQuery(sSQL)

            ' An ID of 0 skips the link delete.
            DeleteLinkManagement(cvOfficerID)

            ' Joint names are keyed by Member_No, which holds the officer ID.
            RemoveJointShareHoldings(cvOfficerID)

        Catch ex As Exception
            Throw
        End Try

    End Sub
    'psc
    Public Sub RemoveOfficer(ByVal OfficerID As Integer, ByVal PersonKey As Long, ByVal CompanyID As Integer, ByVal DirectorType As String)
        Try
            Dim sSQL As String
            ' In this PSC form, the delete also needs the company to match. The link goes through
            ' clsSystemManager.DeleteLink, keyed by company, person and type, and then the joint
            ' names and PSC change log are removed. These later steps run even when no officer row
            ' matched. A failure is passed back as above (DeleteLink logs its own and goes on).
            sSQL = String.Format("Delete from CVOfficers where CVOfficerID = {0} and CompanyID = {1}", OfficerID, CompanyID).ToString
            Dim iNoUp As Integer = Dac.ExecNonQuery(sSQL)

            ' DirectorType is passed to DeleteLink as given; this method does not check it against
            ' the type of the deleted row.
            clsSystemManager.DeleteLink(CompanyID, PersonKey, DirectorType, OfficerID)
            RemoveJointShareHoldings(OfficerID)
            clsPSCChangeManager.DeleteChangeLog(OfficerID)

        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' The type 5 test means this never removes a row of any other type, even if pOfficerID names
    ''' one.
    ''' </summary>
    Public Sub RemoveShareHolder(ByVal OfficerRefno As Integer, ByVal CompanyID As Integer, ByVal pOfficerID As Long)
        Try
            Dim sSQL As String
            ' A pOfficerID of 0 removes every non-joint shareholder row of the person in this
            ' company. Otherwise only that one shareholder row is removed, joint or not.
            If pOfficerID = 0 Then
                ' Example: OfficerRefno 345, company 12 and pOfficerID 0 delete the type 5 rows of
                ' person 345 in company 12 whose JointShareHolding is null or 0, and joint
                ' holdings stay in place.
                sSQL = String.Format("DELETE FROM CVOfficers WHERE (JointShareHolding is null or jointshareholding = 0) AND OfficerTypeID = 5 and Officerrefno = {0} and CompanyID = {1}", OfficerRefno, CompanyID)
            Else
                sSQL = String.Format("DELETE FROM CVOfficers WHERE OfficerTypeID = 5 AND CVOfficerID = {0} AND CompanyID = {1}", pOfficerID, CompanyID)
            End If

            Dim iNoUp As Integer = Dac.ExecNonQuery(sSQL)

            ' Joint names and link records are cleared only for a known ID, and only when a row
            ' was actually deleted. The bulk delete leaves them in place.
            If iNoUp <> 0 Then
                If pOfficerID <> 0 Then
                    ' Here joint names go before the link record, the reverse of RemoveOfficer;
                    ' each is its own statement, so a failure in the first leaves the second
                    ' undone.
                    RemoveJointShareHoldings(pOfficerID)
                    DeleteLinkManagement(pOfficerID)
                End If
            End If

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' lRefno is the RefNo of a PSC_QuantificationStatementLog row, the value
    ''' GetPSCAndStatementsCombined hands back as LogRef on statement rows.
    ''' </summary>
    Public Sub RemoveUnidentifiedPSC(ByVal lRefno As Long, ByVal clientid As Integer)
        Dim mychangerow As New clsPSCChangeRow
        Try
            Dim sSQL As String
            ' This deletes the statement log row first. The change-log entry is then found
            ' separately by client, not through lRefno.
            sSQL = String.Format("DELETE FROM PSC_QuantificationStatementLog WHERE refno = {0}", lRefno)
            Dim iNoUp As Integer = Dac.ExecNonQuery(sSQL)
            Dim lId As Integer
            ' If the log delete throws, the change log is left as it was.
            lId = mychangerow.GetUnidentifiedRefNoFromPSCChangeLog(clientid)
            mychangerow.DeleteUnidentifiedFromChangeLog(lId)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' RemoveOfficer and RemoveShareHolder call this after their own delete; called alone, it
    ''' removes only the joint names and not the officer row.
    ''' </summary>
    Public Sub RemoveJointShareHoldings(ByVal pOfficerID As Long)
        Try
            Dim sSQL As String
            ' An ID with no joint names deletes nothing and raises no error.
            sSQL = String.Format("DELETE FROM coJointShareHoldingNames WHERE Member_No = {0}", pOfficerID)
            Dim iNoUp As Integer = Dac.ExecNonQuery(sSQL)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' pCompanyRefNo and pPersonKey are used only for the link update; the type change itself goes
    ''' by cvOfficerID alone.
    ''' </summary>
    Public Sub ChangeOfficerType(ByVal pCompanyRefNo As Long, ByVal pPersonKey As Long, ByVal cvOfficerID As Integer, ByVal iNewType As Integer)
        Dim label As String = String.Empty

        Try
            Dim sSQL As String
            ' The type is changed first; the link description is made to follow it afterwards.
            sSQL = String.Format("Update CVOfficers set OfficerTypeID = {0} where CVOfficerID = {1}", iNewType, cvOfficerID).ToString
            ' If this update throws, the link description is not changed, so the description never
            ' runs ahead of the stored type.
            Dim iNoUp As Integer = Dac.ExecNonQuery(sSQL)

            ' Types 4 and 5 both read Member. Any type not listed leaves label empty, and the link
            ' description is then overwritten with an empty string.
            Select Case iNewType
                ' Example: iNewType 9 stores 9 and sets the link text to PSC, while 7, which
                ' OfficerType names Designated_Member, stores 7 and sets it to an empty string.
                Case 1
                    label = "Company Secretary"
                Case 2
                    label = "Director"
                Case 4, 5
                    label = "Member"
                Case 6
                    label = "Partner"
                Case 9
                    label = "PSC"
            End Select

            ChangeLinkManagementTypeByAllKeys(pCompanyRefNo, pPersonKey, cvOfficerID, label)

        Catch
            Throw
        End Try


    End Sub

End Class
