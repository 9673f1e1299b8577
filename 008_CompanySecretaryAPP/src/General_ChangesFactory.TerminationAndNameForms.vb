' Builds Companies House filing objects for officer resignations (director, secretary and LLP
' member) and for company name changes, and fills a report work row and a display dictionary
' alongside them. Each resignation function takes the first row of the person table and branches
' on its TYPE to fill either a person object or a corporate name string. It wraps that in an
' OfficerResignationType dated by Get_DateResigned_Data and hands it back through eFileData_InOut.
' For name changes, NM01_NM04Changes pulls the old or new name from the column change list, and
' Process_NM01_NM04_Changes puts both names in a one-row register table, records them in the
' fields dictionary and fills the ChangeOfNameType when a name change counts.
Imports CompanySecretary_APP.CHFilerClasses
Imports System.Data.SqlClient
Imports System.Xml.Serialization

Imports System.Data
Imports System.Collections.Generic
Imports System.Linq

Imports CompanySecretary_APP.General
Imports ClientManager_DAL.ds_ClientManager
Imports ClientManager_DAL.ds_ClientManager.CVOfficersDataTable
Imports CHFiler_DAL
Imports CompanySecretary_APP.CHFilerClasses.OfficerPersonChangeType
Imports CompanySecretary_APP.CHFilerClasses.OfficerPersonChangeTypeOfficerIsCorporate

Partial Public Class General_ChangesFactory


#Region "TM01, TM02 - Officer Changes"
    ''' <summary>
    ''' Director resignation: the caller must pass a person table with at least one row and a
    ''' dictionary that does not yet hold the keys added here, because Dictionary.Add throws on a
    ''' duplicate key. The function returns True on every path that finishes, and any exception goes
    ''' to the caller.
    ''' </summary>
    Private Function File_TM01(ByVal row_AllRoles_In As System.Data.DataRow, _
                                                 ByVal Form_NameIn As String, _
                                                 ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
                                                 ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                                 ByRef eFileData_InOut As ITransportable, _
                                                 ByVal tbl_ThisPerson_In As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                                 ByVal OfficerKey_In As Integer) As Boolean


        ' Three nested objects: the person or corporate name goes into the resignation type, which
        ' goes into the outer resignation wrapper that is returned.
        Dim oOfficerDirectorResignationType As New CHFilerClasses.OfficerResignationType
        Dim oDirectorResignationType As New CHFilerClasses.DirectorResignationType
        Dim oDirectorResignationTypePerson As New CHFilerClasses.DirectorResignationTypePerson
        ' The resignation date is fetched before any names are read, and the same ResignedOn value
        ' goes to both the report row and the filing, so the two always agree.
        Dim ResignedOn As DateTime = Get_DateResigned_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)

        Dim tblRow_Client As ClientManager_DAL.ds_ClientManager.ClientStoreRow


        'Get Person Details
        tblRow_Client = tbl_ThisPerson_In(0)

        ' Only "Individual" and "Sole Trader" are treated as people, and any other TYPE, including
        ' an unexpected one, takes the corporate branch.
        If tbl_ThisPerson_In(0).TYPE = "Individual" Or _
           tbl_ThisPerson_In(0).TYPE = "Sole Trader" Then

            'INDIVIDUAL PERSON

            'Title
            If tblRow_Client.IsTitleNull = True Then
                ' A null field becomes an empty string in the filing, while the report row and
                ' dictionary are left untouched, so the dictionary only gets keys for fields that
                ' hold a value.
                oDirectorResignationTypePerson.Title = ""
            Else
                oDirectorResignationTypePerson.Title = tblRow_Client.Title
                Crystal_WorkRow_InOut.Title = tblRow_Client.Title
                ViewData_Fields_InOut.Add("Officer Title", tblRow_Client.Title)
            End If

            'Forenames
            If tblRow_Client.IsForenameNull = True Then
                oDirectorResignationTypePerson.Forename = ""
            Else
                oDirectorResignationTypePerson.Forename = tblRow_Client.Forename
                Crystal_WorkRow_InOut.Forenames = tblRow_Client.Forename
                ViewData_Fields_InOut.Add("Officer Forenames", tblRow_Client.Forename)
            End If

            'Surname
            If tblRow_Client.IsSurnameNull = True Then
                oDirectorResignationTypePerson.Surname = ""
            Else
                oDirectorResignationTypePerson.Surname = tblRow_Client.Surname
                Crystal_WorkRow_InOut.Surname = tblRow_Client.Surname
                ViewData_Fields_InOut.Add("Officer Surname", tblRow_Client.Surname)
            End If


            'Date Of Birth
            If tblRow_Client.IsDateofBirthNull = True Then
                ' A missing date of birth is sent as Date.MinValue rather than left unset.
                oDirectorResignationTypePerson.DOB = Date.MinValue
            Else
                oDirectorResignationTypePerson.DOB = tblRow_Client.DateofBirth
                Crystal_WorkRow_InOut.DOB = tblRow_Client.DateofBirth
                ViewData_Fields_InOut.Add("Officer's Date Of Birth", tblRow_Client.DateofBirth.ToShortDateString)
            End If

            ' Item holds either a person object or a plain name string, which is how the
            ' individual and corporate cases share one field.
            oDirectorResignationType.Item = oDirectorResignationTypePerson

        Else

            'CORPORATE
            Dim CorporateName As String = ""

            If tblRow_Client.IsNAMENull = True Then
                CorporateName = ""
            Else
                CorporateName = tblRow_Client.NAME
                ' A corporate officer's name goes into the Surname column of the report row,
                ' because that row has no separate name column for companies.
                Crystal_WorkRow_InOut.Surname = CorporateName
                ViewData_Fields_InOut.Add("Corporate Name", CorporateName)
            End If

            ' If NAME is null, the filing still gets an empty string as its Item, so Item is never
            ' left unset.
            oDirectorResignationType.Item = CorporateName

        End If

        tblRow_Client = Nothing


        ' DateOfChange is written for both individual and corporate officers.
        Crystal_WorkRow_InOut.DateOfChange = ResignedOn

        oOfficerDirectorResignationType.Item = oDirectorResignationType
        oOfficerDirectorResignationType.ResignationDate = ResignedOn
        ' The wrapper goes back through the ByRef ITransportable parameter, replacing whatever
        ' object the caller passed in.
        eFileData_InOut = oOfficerDirectorResignationType

        Return True


    End Function


    ''' <summary>
    ''' Secretary resignation: the same flow and preconditions as File_TM01, but the person is a
    ''' PersonChangeType and no date of birth is read or shown.
    ''' </summary>
    Private Function File_TM02(ByVal row_AllRoles_In As System.Data.DataRow, _
                                                 ByVal Form_NameIn As String, _
                                                 ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
                                                 ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                                 ByRef eFileData_InOut As ITransportable, _
                                                 ByVal tbl_ThisPerson_In As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                                 ByVal OfficerKey_In As Integer) As Boolean

        Dim oOfficerSecretaryResignationType As New CompanySecretary_APP.CHFilerClasses.OfficerResignationType
        Dim oSecretaryResignationType As New CompanySecretary_APP.CHFilerClasses.SecretaryResignationType
        Dim oSecretaryResignationTypePerson As New CompanySecretary_APP.CHFilerClasses.PersonChangeType
        Dim ResignedOn As DateTime = Get_DateResigned_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)

        Dim tblRow_Client As ClientManager_DAL.ds_ClientManager.ClientStoreRow


        'Get Person Details
        tblRow_Client = tbl_ThisPerson_In(0)

        ' As in File_TM01, any TYPE other than the two individual values is treated as corporate.
        If tbl_ThisPerson_In(0).TYPE = "Individual" Or _
           tbl_ThisPerson_In(0).TYPE = "Sole Trader" Then

            'INDIVIDUAL PERSON

            'Title
            If tblRow_Client.IsTitleNull = True Then
                oSecretaryResignationTypePerson.Title = ""
            Else
                oSecretaryResignationTypePerson.Title = tblRow_Client.Title
                Crystal_WorkRow_InOut.Title = tblRow_Client.Title
                ViewData_Fields_InOut.Add("Officer Title", tblRow_Client.Title)
            End If

            'Forenames
            If tblRow_Client.IsForenameNull = True Then
                oSecretaryResignationTypePerson.Forename = ""
            Else
                oSecretaryResignationTypePerson.Forename = tblRow_Client.Forename
                Crystal_WorkRow_InOut.Forenames = tblRow_Client.Forename
                ViewData_Fields_InOut.Add("Officer Forenames", tblRow_Client.Forename)
            End If

            'Surname
            If tblRow_Client.IsSurnameNull = True Then
                oSecretaryResignationTypePerson.Surname = ""
            Else
                oSecretaryResignationTypePerson.Surname = tblRow_Client.Surname
                Crystal_WorkRow_InOut.Surname = tblRow_Client.Surname
                ViewData_Fields_InOut.Add("Officer Surname", tblRow_Client.Surname)
            End If

            ' The secretary person object is stored in the same kind of Item slot as the director
            ' version.
            oSecretaryResignationType.Item = oSecretaryResignationTypePerson

        Else

            'CORPORATE
            Dim CorporateName As String = ""

            If tblRow_Client.IsNAMENull = True Then
                CorporateName = ""
            Else
                CorporateName = tblRow_Client.NAME
                Crystal_WorkRow_InOut.Surname = CorporateName
                ViewData_Fields_InOut.Add("Corporate Name", CorporateName)
            End If

            oSecretaryResignationType.Item = CorporateName

        End If

        tblRow_Client = Nothing

        ' The resignation date is applied after the name fields, so the report row ends up with
        ' both name and date whichever branch ran.
        Crystal_WorkRow_InOut.DateOfChange = ResignedOn

        oOfficerSecretaryResignationType.Item = oSecretaryResignationType
        oOfficerSecretaryResignationType.ResignationDate = ResignedOn
        ' The caller gets an OfficerResignationType here too, so the secretary and director
        ' filings leave by the same outer type.
        eFileData_InOut = oOfficerSecretaryResignationType

        Return True


    End Function


#End Region

#Region "LLTM01(LLP Members)"
    ''' <summary>
    ''' LLP member resignation: this matches File_TM01 step for step, including the date of birth,
    ''' but uses the member resignation types.
    ''' </summary>
    Private Function File_LLTM01(ByVal row_AllRoles_In As System.Data.DataRow, _
                                                   ByVal Form_NameIn As String, _
                                                   ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
                                                   ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                                   ByRef eFileData_InOut As ITransportable, _
                                                   ByVal tbl_ThisPerson_In As ClientManager_DAL.ds_ClientManager.ClientStoreDataTable, _
                                                   ByVal OfficerKey_In As Integer) As Boolean


        Dim oOfficerMemberResignationType As New CHFilerClasses.OfficerResignationType
        Dim oMemberResignationType As New CHFilerClasses.MemberResignationType
        Dim oMemberResignationTypePerson As New CHFilerClasses.MemberResignationTypePerson
        Dim ResignedOn As DateTime = Get_DateResigned_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)

        Dim tblRow_Client As ClientManager_DAL.ds_ClientManager.ClientStoreRow


        'Get Person Details
        tblRow_Client = tbl_ThisPerson_In(0)

        ' An individual member gets a person object with title, names and date of birth, and
        ' anything else is filed by corporate name.
        If tbl_ThisPerson_In(0).TYPE = "Individual" Or _
           tbl_ThisPerson_In(0).TYPE = "Sole Trader" Then

            'INDIVIDUAL PERSON

            'Title
            If tblRow_Client.IsTitleNull = True Then
                oMemberResignationTypePerson.Title = ""
            Else
                oMemberResignationTypePerson.Title = tblRow_Client.Title
                Crystal_WorkRow_InOut.Title = tblRow_Client.Title
                ViewData_Fields_InOut.Add("Officer Title", tblRow_Client.Title)
            End If

            'Forenames
            If tblRow_Client.IsForenameNull = True Then
                oMemberResignationTypePerson.Forename = ""
            Else
                oMemberResignationTypePerson.Forename = tblRow_Client.Forename
                Crystal_WorkRow_InOut.Forenames = tblRow_Client.Forename
                ViewData_Fields_InOut.Add("Officer Forenames", tblRow_Client.Forename)
            End If

            'Surname
            If tblRow_Client.IsSurnameNull = True Then
                oMemberResignationTypePerson.Surname = ""
            Else
                oMemberResignationTypePerson.Surname = tblRow_Client.Surname
                Crystal_WorkRow_InOut.Surname = tblRow_Client.Surname
                ViewData_Fields_InOut.Add("Officer Surname", tblRow_Client.Surname)
            End If


            'Date Of Birth
            If tblRow_Client.IsDateofBirthNull = True Then
                ' As with directors, a null date of birth becomes Date.MinValue in the filing
                ' only.
                oMemberResignationTypePerson.DOB = Date.MinValue
            Else
                oMemberResignationTypePerson.DOB = tblRow_Client.DateofBirth
                Crystal_WorkRow_InOut.DOB = tblRow_Client.DateofBirth
                ViewData_Fields_InOut.Add("Officer's Date Of Birth", tblRow_Client.DateofBirth.ToShortDateString)
            End If


            oMemberResignationType.Item = oMemberResignationTypePerson

        Else

            'CORPORATE
            Dim CorporateName As String = ""

            If tblRow_Client.IsNAMENull = True Then
                CorporateName = ""
            Else
                CorporateName = tblRow_Client.NAME
                Crystal_WorkRow_InOut.Surname = CorporateName
                ViewData_Fields_InOut.Add("Corporate Name", CorporateName)
            End If

            ' For a corporate member the Item is the name string, or an empty string when NAME is
            ' null.
            oMemberResignationType.Item = CorporateName

        End If

        tblRow_Client = Nothing

        Crystal_WorkRow_InOut.DateOfChange = ResignedOn

        oOfficerMemberResignationType.Item = oMemberResignationType
        oOfficerMemberResignationType.ResignationDate = ResignedOn
        ' The member filing goes back through the same ByRef parameter as the other two forms.
        eFileData_InOut = oOfficerMemberResignationType

        Return True


    End Function

#End Region

    ''' <summary>
    ''' Returns the new or original company name from the change list depending on ModeIn. An empty
    ''' string comes back when no CompanyName change exists or ModeIn is neither "NEW" nor
    ''' "ORIGINAL".
    ''' </summary>
    Public Function NM01_NM04Changes(ByVal ColumnChangesIn As List(Of General.ColumnChanges), _
                                ByVal ModeIn As String) As String
        Dim result As String = ""

        Dim obj_Name As ColumnChanges


        ' Find returns the first matching entry, so if the list holds two CompanyName changes only
        ' the first is used.
        obj_Name = ColumnChangesIn.Find(Function(ColumnChanges) ColumnChanges.ColumName = "CompanyName")


        If Not obj_Name Is Nothing Then

            ' For example, an entry with OrigValue "Old Ltd" and NewValue "New Ltd" gives "New
            ' Ltd" for "NEW" and "Old Ltd" for "ORIGINAL".
            If ModeIn = "NEW" Then

                result = obj_Name.NewValue

            End If

            If ModeIn = "ORIGINAL" Then

                result = obj_Name.OrigValue

            End If

        End If

        Return result

    End Function

    ''' <summary>
    ''' Fills oChangeOfNameType_InOut for an NM01, NM04 or LLP name change and returns a one-row
    ''' register table holding the previous and proposed names. The names come from the column
    ''' changes in "EDIT-MODE" and from the optional arguments in "REPORT-MODE".
    ''' </summary>
    Public Function Process_NM01_NM04_Changes(ByRef oChangeOfNameType_InOut As CompanySecretary_APP.CHFilerClasses.ChangeOfNameType, _
                                               ByRef CHFiler_FieldsInOut As Dictionary(Of String, Object), _
                                               ByVal ColumnChangesIn As List(Of General.ColumnChanges), _
                                               ByVal ModeIn As String, _
                                               ByVal NM01_OR_NM04_OR_LLP_In As String, _
                                               ByVal SameDayServiceIn As Boolean, _
                                               Optional ByVal CurrentNameIn As String = "", _
                                               Optional ByVal PreviousNameIn As String = "", _
                                               Optional ByVal MeetingDateIn As String = "") As ClientManager_DAL.ds_ClientManager.CombinedRegisterDataTable


        Dim oCombinedRegisterDataTable As New ClientManager_DAL.ds_ClientManager.CombinedRegisterDataTable
        Dim oCombinedRegisterRow As ClientManager_DAL.ds_ClientManager.CombinedRegisterRow = oCombinedRegisterDataTable.NewRow
        oCombinedRegisterRow.Id = "DummyValue"


        ' Any other ModeIn leaves both name columns unset on the row.
        If ModeIn = "EDIT-MODE" Then
            ' Each call to NM01_NM04Changes searches the list again, once for the new name and
            ' once for the original name.
            oCombinedRegisterRow.ProposedCompanyName = NM01_NM04Changes(ColumnChangesIn, "NEW")
            oCombinedRegisterRow.CompanyName = NM01_NM04Changes(ColumnChangesIn, "ORIGINAL")
        ElseIf ModeIn = "REPORT-MODE" Then
            oCombinedRegisterRow.ProposedCompanyName = CurrentNameIn
            oCombinedRegisterRow.CompanyName = PreviousNameIn
        End If

        ' The row is added before the dictionary and filing read from it, because both reach it
        ' through Item(0).
        oCombinedRegisterDataTable.Rows.Add(oCombinedRegisterRow)
        ' AcceptChanges marks the single row Unchanged, so the table goes back with no pending
        ' changes.
        oCombinedRegisterDataTable.AcceptChanges()

        ' The column captions are used as dictionary keys, so the same dictionary cannot go
        ' through this method twice without a duplicate key error.
        With CHFiler_FieldsInOut
            .Add(oCombinedRegisterDataTable.CompanyNameColumn.Caption, oCombinedRegisterDataTable.Item(0).CompanyName)
            .Add(oCombinedRegisterDataTable.ProposedCompanyNameColumn.Caption, oCombinedRegisterDataTable.Item(0).ProposedCompanyName)



        End With


        Try
            Dim NumberOfColumnChangeInRegOfOffToDoDataTable As Integer = 0

            If ModeIn = "EDIT-MODE" Then
                ' In edit mode only company name changes count toward this total, so a non-name
                ' change does not build the name filing.
                NumberOfColumnChangeInRegOfOffToDoDataTable = ColumnChangesIn.FindAll(Function(ColumnChanges) ColumnChanges.ColumName = "CompanyName").Count
            ElseIf ModeIn = "REPORT-MODE" Then
                ' Report mode counts as one change, so the filing is built whenever that mode is
                ' used.
                NumberOfColumnChangeInRegOfOffToDoDataTable = 1
            End If

            If NumberOfColumnChangeInRegOfOffToDoDataTable > 0 Then

                With oChangeOfNameType_InOut

                    ' A blank or unparseable meeting date leaves MeetingDateSpecified False, and
                    ' the XML serializer then leaves out MeetingDate.
                    If String.IsNullOrEmpty(MeetingDateIn) = False And IsDate(MeetingDateIn) = True Then
                        .MeetingDate = CDate(MeetingDateIn)
                        .MeetingDateSpecified = True
                    Else
                        .MeetingDateSpecified = False
                    End If


                    ' The form code picks the method of change, and a value other than "NM01",
                    ' "NM04" or "LLP" leaves MethodOfChange as it was on the object passed in.
                    If NM01_OR_NM04_OR_LLP_In = "NM01" Then
                        .MethodOfChange = ChangeOfNameTypeMethodOfChange.RESOLUTION
                    End If

                    If NM01_OR_NM04_OR_LLP_In = "NM04" Then
                        .MethodOfChange = ChangeOfNameTypeMethodOfChange.ARTICLES
                    End If


                    If NM01_OR_NM04_OR_LLP_In = "LLP" Then
                        .MethodOfChange = ChangeOfNameTypeMethodOfChange.LLP
                    End If


                    ' NoticeGiven is set to true for every form code.
                    .NoticeGiven = ChangeOfNameTypeNoticeGiven.[true]
                    ' The proposed name is sent in upper case, so "new name ltd" is filed as "NEW
                    ' NAME LTD". The register table keeps the case it was given.
                    .ProposedCompanyName = oCombinedRegisterDataTable.Item(0).ProposedCompanyName.ToUpper


                    ' SameDaySpecified follows SameDay, so the same-day flag is only written to
                    ' the XML when the service was requested.
                    If SameDayServiceIn = True Then
                        .SameDay = True
                        .SameDaySpecified = True
                    Else
                        .SameDay = False
                        .SameDaySpecified = False
                    End If


                End With
            Else
                ' The warning appears only when an edit-mode change list holds no company name
                ' change or when ModeIn is neither known mode.
                MsgBox("Warning: There are no Record changes to send to Companies House")
            End If

        Catch ex As Exception
            ' Exceptions raised while building the filing are passed to Helpers.LoadSysErrors with
            ' a fresh error list, and the method then goes on to return the table.
            Dim Errors As New List(Of CompSec_Errors)
            Helpers.LoadSysErrors(Errors, ex)

        End Try


        ' The register table is returned whether the filing was built, skipped with a warning, or
        ' stopped by an exception.
        Return oCombinedRegisterDataTable

    End Function


End Class
