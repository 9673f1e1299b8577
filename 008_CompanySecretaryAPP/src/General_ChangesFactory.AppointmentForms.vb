' Builds the electronic filing payloads for officer appointments: person and corporate directors
' (AP01, AP02), secretaries (AP03, AP04) and members (LLAP01, LLAP02). Each File_ function reads
' row 0 of tbl_ThisPerson_In and nests its result three levels deep: an OfficerApptType wrapper
' holds a role-specific appointment type, which holds a person or corporate item. While filling
' the payload, each function also writes the same values into Crystal_WorkRow_InOut and
' ViewData_Fields_InOut, then hands the wrapper back through eFileData_InOut. Dictionary.Add
' throws on a duplicate key, so the dictionary passed in must not already hold any key that these
' functions add. The helper functions at the top summarise the change flags on a role row and
' inspect lists of form actions.
Imports ClientManager_DAL
Imports ClientManager_DAL.ds_ClientManager

Partial Public Class General_ChangesFactory

#Region "CH FILINGS"

#Region "Helper Functions"
    ''' <summary>
    ''' Builds a label list by testing fourteen change flags in a fixed order, appending "Label, "
    ''' for each flag that is set. For example, if only Name_DataChanged and Occupation_DataChanged
    ''' are True, the result is "Name, Occupation, ", with the trailing separator kept. Each item is
    ''' converted implicitly to Boolean, so a DBNull flag raises an InvalidCastException rather than
    ''' counting as unchanged.
    ''' </summary>
    Public Function Get_ColumnChangesForSelectedItem(ByVal tbl_AllRoles_In As DataRow) As String

        ' Starting from an empty string means a row with no flags set returns "", not Nothing.
        Dim ColumnList As String = ""

        If tbl_AllRoles_In.Item("Name_DataChanged") Then ColumnList &= "Name, "
        If tbl_AllRoles_In.Item("RegOffice_DataChanged") Then ColumnList &= "RegOffice, "
        If tbl_AllRoles_In.Item("ServiceAddress_DataChanged") Then ColumnList &= "ServiceAddress, "
        If tbl_AllRoles_In.Item("CountryOfRes_DataChanged") Then ColumnList &= "CountryOfRes, "
        If tbl_AllRoles_In.Item("PlaceOfReg_DataChanged") Then ColumnList &= "PlaceOfReg, "
        If tbl_AllRoles_In.Item("Occupation_DataChanged") Then ColumnList &= "Occupation, "
        If tbl_AllRoles_In.Item("Appointed_DataChanged") Then ColumnList &= "Appointed, "
        If tbl_AllRoles_In.Item("Resigned_DataChanged") Then ColumnList &= "Resigned, "
        If tbl_AllRoles_In.Item("Nationality_DataChanged") Then ColumnList &= "Nationality, "
        If tbl_AllRoles_In.Item("RegNo_DataChanged") Then ColumnList &= "RegNo, "
        If tbl_AllRoles_In.Item("LegalForm_DataChanged") Then ColumnList &= "LegalForm, "
        If tbl_AllRoles_In.Item("GovLaw_DataChanged") Then ColumnList &= "GovLaw, "
        If tbl_AllRoles_In.Item("LLPMemberStat_DataChanged") Then ColumnList &= "LLPMemberStat, "
        If tbl_AllRoles_In.Item("ResAddress_DataChanged") Then ColumnList &= "ResAddress, "

        ' The trailing ", " is not trimmed here, so a caller that shows or splits the list must
        ' remove it.
        Return ColumnList
    End Function

    ''' <summary>
    ''' Reports whether any form action belongs to the client held in General_SelectedClient. The
    ''' loop stops at the first match, and an empty list returns False.
    ''' </summary>
    Public Function ChangesForOfficerOnThisClient(ByVal pFormActions As List(Of General.FormAction)) As Boolean
        Dim IsChangesOnThisClient As Boolean = False

        For Each Fa As General.FormAction In pFormActions
            ' Both names are lower-cased before comparing, so "ACME Ltd" matches "acme ltd". A
            ' FormClient of Nothing would throw on ToLower.
            If Fa.FormClient.ToLower() = General_SelectedClient.ClientName.ToLower() Then
                IsChangesOnThisClient = True
                Exit For
            End If
        Next

        Return IsChangesOnThisClient
    End Function

    ''' <summary>
    ''' Returns True only when every action's form name contains "psc", in any case. The loop exits
    ''' at the first form that does not. For example, {"PSC01", "AP01"} returns False at "AP01". An
    ''' empty list returns True, because no form fails the test.
    ''' </summary>
    Public Function OnlyPSCForms(ByVal pFormActions As List(Of General.FormAction)) As Boolean
        Dim OnlyPSC As Boolean = True

        For Each Fa As General.FormAction In pFormActions
            If Not Fa.FormName.ToLower().Contains("psc") Then
                OnlyPSC = False
                Exit For
            End If
        Next

        Return OnlyPSC
    End Function
#End Region

#Region "AP01"
    ''' <summary>
    ''' Fills a person director appointment from the first person row and the shared Get_*_Data
    ''' helpers. The function returns True on every path, so it reports failure only by throwing.
    ''' </summary>
    Private Function File_AP01(ByVal row_AllRoles_In As DataRow, _
                               ByVal Form_NameIn As String, _
                               ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
                               ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                               ByRef eFileData_InOut As CHFilerClasses.ITransportable, _
                               ByVal tbl_ThisPerson_In As ClientStoreDataTable, _
                               ByVal OfficerKey_In As Integer) As Boolean

        Dim AP01 As New CHFilerClasses.OfficerApptType
        Dim AP01_Item As New CHFilerClasses.DirectorAppointmentType
        Dim AP01_Item_Item As New CHFilerClasses.DirectorAppointmentTypePerson

        ' The appointment date is read once up front and used later for both DateOfChange on the
        ' work row and AppointmentDate on the wrapper, so the two always agree.
        Dim DateAppointed As Date = Get_DateAppointed_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        Dim OldTitle As New CHFilerClasses.PersonalAttributeType
        Dim NewForename As New CHFilerClasses.PersonalAttributeType
        Dim NewSurname As New CHFilerClasses.PersonalAttributeType


        ' Only the first row is read, so tbl_ThisPerson_In must hold at least one row or the
        ' indexer throws.
        With tbl_ThisPerson_In(0)

            ' A null field still gets "" in the payload, so the element is present. It is neither
            ' written to the work row nor added to ViewData, so the display simply lacks that key.
            If Not .IsTitleNull Then
                AP01_Item_Item.Title = .Title
                Crystal_WorkRow_InOut.Title = .Title
                ViewData_Fields_InOut.Add("Officer Title", .Title)
            Else
                AP01_Item_Item.Title = "" 'Must have empty value because Forename or Surname could be without Title and Title element should exists
            End If

            If Not .IsForenameNull Then
                AP01_Item_Item.Forename = .Forename
                Crystal_WorkRow_InOut.Forenames = .Forename
                ViewData_Fields_InOut.Add("Officer Forenames", .Forename)
            Else
                AP01_Item_Item.Forename = "" 'Must have empty value because Surname is without Forename and Forename element should exists
            End If

            If Not .IsSurnameNull Then
                AP01_Item_Item.Surname = .Surname
                Crystal_WorkRow_InOut.Surname = .Surname
                ViewData_Fields_InOut.Add("Officer Surname", .Surname)
            Else
                AP01_Item_Item.Surname = "" 'Must have empty value because Title is without Surname and Surname element should exists
            End If

            ' With no date of birth, DOB is set to DateTime.MinValue and nothing is shown or
            ' written to the work row. ToShortDateString follows the current culture.
            If Not .IsDateofBirthNull Then
                AP01_Item_Item.DOB = .DateofBirth
                Crystal_WorkRow_InOut.DOB = .DateofBirth
                ViewData_Fields_InOut.Add("Officer's Date Of Birth", .DateofBirth.ToShortDateString())
            Else
                AP01_Item_Item.DOB = DateTime.MinValue
            End If

        End With

        ' The previous-name result is wrapped in a one-element array, so PreviousNames always has
        ' exactly one entry, even when the helper returns Nothing.
        AP01_Item_Item.PreviousNames = {Get_PreviousName_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)}

        Dim ResAddress As New CHFilerClasses.DirectorAppointmentTypePersonResidentialAddress
        ' ResAddress is passed in for the helper to fill, and its return value is not used.
        ' File_LLAP01 instead assigns the helper's return value directly.
        Get_ResAddress_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In, ResAddress)
        AP01_Item_Item.ResidentialAddress = ResAddress

        Dim ServiceAddress As New CHFilerClasses.ServiceAddressType
        Get_ServiceAddress_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In, False, ServiceAddress)
        AP01_Item_Item.ServiceAddress = ServiceAddress

        AP01_Item_Item.CountryOfResidence = Get_CountryOfRes_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        AP01_Item_Item.Nationality = Get_Nationality_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        AP01_Item_Item.Occupation = Get_Occupation_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)

        ' The work row's DateOfChange takes the appointment date, which is the change being
        ' recorded.
        Crystal_WorkRow_InOut.DateOfChange = DateAppointed
        AP01_Item.Item = AP01_Item_Item
        AP01.Item = AP01_Item
        AP01.AppointmentDate = DateAppointed

        'Get the Consent to Act data
        AP01.ConsentToAct = getConsentToAct(OfficerKey_In)
        ' Any ConsentToAct string other than "false", in any case, counts as consent. For example,
        ' "FALSE" gives False, while "true" or "" gives True. IIf returns Object, which is
        ' converted on assignment. A Nothing value would throw on ToLower.
        Crystal_WorkRow_InOut.ConsentToAct = IIf(AP01.ConsentToAct.ToLower() = "false", False, True)

        'Return eFiling type structure
        eFileData_InOut = AP01

        ' The payload has already been handed back through eFileData_InOut, so True only signals
        ' that the build finished.
        Return True
    End Function
#End Region

#Region "AP02"

    ''' <summary>
    ''' Fills a corporate director appointment. Name fields come from the helper getters rather than
    ''' the With block, and the company identification takes one of two mutually exclusive shapes
    ''' chosen by the row's EEA flag.
    ''' </summary>
    Private Function File_AP02(ByVal row_AllRoles_In As DataRow, _
                               ByVal Form_NameIn As String, _
                               ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
                               ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                               ByRef eFileData_InOut As CHFilerClasses.ITransportable, _
                               ByVal tbl_ThisPerson_In As ClientStoreDataTable, _
                               ByVal OfficerKey_In As Integer) As Boolean

        Dim AP02 As New CHFilerClasses.OfficerApptType
        Dim AP02_Item As New CHFilerClasses.DirectorAppointmentType
        Dim AP02_Item_Item As New CHFilerClasses.CorporateOfficerAppointmentType

        Dim DateAppointed As Date = Get_DateAppointed_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        Dim OldTitle As New CHFilerClasses.PersonalAttributeType
        Dim NewForename As New CHFilerClasses.PersonalAttributeType
        Dim NewSurname As New CHFilerClasses.PersonalAttributeType
        Dim CompanyIden As New CHFilerClasses.CompanyIdentification
        Dim CompanyIden_NonEEA As New CHFilerClasses.CompanyIdentificationNonEEA

        Dim IsEEA As Boolean = False
        ' A null EEA column leaves IsEEA False, so a row without the flag takes the non-EEA
        ' branch.
        If Not tbl_ThisPerson_In.Item(0).IsEEANull() Then IsEEA = tbl_ThisPerson_In.Item(0).EEA

        AP02_Item_Item.Forename = Get_OfficerForename_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        AP02_Item_Item.Surname = Get_OfficerSurname_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        AP02_Item_Item.CorporateName = Get_Corporate_Name_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        Dim Address As New CHFilerClasses.CompanyAddressType
        Address = Get_CompanyAddress_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        AP02_Item_Item.Address = Address
        ' The identification for this branch comes entirely from Get_EEA_Data and is wrapped in
        ' CompanyIden.Item.
        If IsEEA Then
            CompanyIden.Item = Get_EEA_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            AP02_Item_Item.CompanyIdentification = CompanyIden
        End If
        If Not IsEEA Then
            ' The helper supplies the non-EEA object, and the two optional fields are then set on
            ' whatever it returned.
            CompanyIden_NonEEA = Get_NonEEA_Mandatory_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)

            Dim NonEEAString As String = Get_NonEEA_PlaceOfReg_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            ' An empty or null place of registration is stored as Nothing rather than "", so the
            ' field is left unset instead of holding an empty string.
            If String.IsNullOrEmpty(NonEEAString) Then
                CompanyIden_NonEEA.PlaceRegistered = Nothing
            Else
                CompanyIden_NonEEA.PlaceRegistered = NonEEAString
            End If
            NonEEAString = Get_NonEEA_RegNo_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            ' The registration number follows the same rule: "" becomes Nothing, and any other
            ' text is kept as it is.
            If String.IsNullOrEmpty(NonEEAString) Then
                CompanyIden_NonEEA.RegistrationNumber = Nothing
            Else
                CompanyIden_NonEEA.RegistrationNumber = NonEEAString
            End If
            ' The same CompanyIden wrapper is used in both branches, so the payload shape differs
            ' only in the type held in Item.
            CompanyIden.Item = CompanyIden_NonEEA
            AP02_Item_Item.CompanyIdentification = CompanyIden
        End If


        ' The date of change and the appointment date come from the same value, as in the other
        ' forms.
        Crystal_WorkRow_InOut.DateOfChange = DateAppointed
        AP02_Item.Item = AP02_Item_Item
        AP02.Item = AP02_Item
        AP02.AppointmentDate = DateAppointed

        'Get the Consent to Act data
        AP02.ConsentToAct = getConsentToAct(OfficerKey_In)
        ' As in the other forms, only a case-insensitive "false" marks the work row as lacking
        ' consent.
        Crystal_WorkRow_InOut.ConsentToAct = IIf(AP02.ConsentToAct.ToLower() = "false", False, True)

        'Return eFiling type structure
        eFileData_InOut = AP02

        Return True
    End Function
#End Region

#Region "AP03"

    ''' <summary>
    ''' Fills a person secretary appointment. Unlike File_AP01, it sets only the name fields, the
    ''' previous names and the service address. There is no date of birth, residential address,
    ''' country of residence, nationality or occupation.
    ''' </summary>
    Private Function File_AP03(ByVal row_AllRoles_In As DataRow, _
                               ByVal Form_NameIn As String, _
                               ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
                               ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                               ByRef eFileData_InOut As CHFilerClasses.ITransportable, _
                               ByVal tbl_ThisPerson_In As ClientStoreDataTable, _
                               ByVal OfficerKey_In As Integer) As Boolean

        Dim AP03 As New CHFilerClasses.OfficerApptType
        Dim AP03_Item As New CHFilerClasses.SecretaryAppointmentType
        Dim AP03_Item_Item As New CHFilerClasses.SecretaryAppointmentTypePerson

        Dim DateAppointed As Date = Get_DateAppointed_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        Dim OldTitle As New CHFilerClasses.PersonalAttributeType
        Dim NewForename As New CHFilerClasses.PersonalAttributeType
        Dim NewSurname As New CHFilerClasses.PersonalAttributeType


        ' Requires at least one row in tbl_ThisPerson_In. Null name parts become "" in the payload
        ' and are skipped in the work row and dictionary.
        With tbl_ThisPerson_In(0)

            If Not .IsTitleNull Then
                AP03_Item_Item.Title = .Title
                Crystal_WorkRow_InOut.Title = .Title
                ViewData_Fields_InOut.Add("Officer Title", .Title)
            Else
                AP03_Item_Item.Title = "" 'Must have empty value because Forename or Surname could be without Title and Title element should exists
            End If

            If Not .IsForenameNull Then
                AP03_Item_Item.Forename = .Forename
                Crystal_WorkRow_InOut.Forenames = .Forename
                ViewData_Fields_InOut.Add("Officer Forenames", .Forename)
            Else
                AP03_Item_Item.Forename = "" 'Must have empty value because Surname is without Forename and Forename element should exists
            End If

            If Not .IsSurnameNull Then
                AP03_Item_Item.Surname = .Surname
                Crystal_WorkRow_InOut.Surname = .Surname
                ViewData_Fields_InOut.Add("Officer Surname", .Surname)
            Else
                AP03_Item_Item.Surname = "" 'Must have empty value because Title is without Surname and Surname element should exists
            End If

        End With

        ' The single previous-name result is again wrapped in a one-element array.
        AP03_Item_Item.PreviousNames = {Get_PreviousName_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)}

        Dim ServiceAddress As New CHFilerClasses.ServiceAddressType
        ' The service address is the only address that this secretary payload carries.
        Get_ServiceAddress_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In, False, ServiceAddress)
        AP03_Item_Item.ServiceAddress = ServiceAddress

        Crystal_WorkRow_InOut.DateOfChange = DateAppointed
        AP03_Item.Item = AP03_Item_Item
        AP03.Item = AP03_Item
        AP03.AppointmentDate = DateAppointed

        'Get the Consent to Act data
        AP03.ConsentToAct = getConsentToAct(OfficerKey_In)
        ' Consent is True unless the stored string is "false", in any case.
        Crystal_WorkRow_InOut.ConsentToAct = IIf(AP03.ConsentToAct.ToLower() = "false", False, True)

        'Return eFiling type structure
        eFileData_InOut = AP03

        Return True
    End Function

#End Region

#Region "AP04"

    ''' <summary>
    ''' Fills a corporate secretary appointment. The steps match File_AP02, and only the middle
    ''' wrapper differs: SecretaryAppointmentType instead of DirectorAppointmentType.
    ''' </summary>
    Private Function File_AP04(ByVal row_AllRoles_In As DataRow, _
                               ByVal Form_NameIn As String, _
                               ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
                               ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                               ByRef eFileData_InOut As CHFilerClasses.ITransportable, _
                               ByVal tbl_ThisPerson_In As ClientStoreDataTable, _
                               ByVal OfficerKey_In As Integer) As Boolean

        Dim AP04 As New CHFilerClasses.OfficerApptType
        Dim AP04_Item As New CHFilerClasses.SecretaryAppointmentType
        Dim AP04_Item_Item As New CHFilerClasses.CorporateOfficerAppointmentType

        Dim DateAppointed As Date = Get_DateAppointed_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        Dim OldTitle As New CHFilerClasses.PersonalAttributeType
        Dim NewForename As New CHFilerClasses.PersonalAttributeType
        Dim NewSurname As New CHFilerClasses.PersonalAttributeType
        Dim CompanyIden As New CHFilerClasses.CompanyIdentification
        Dim CompanyIden_NonEEA As New CHFilerClasses.CompanyIdentificationNonEEA

        Dim IsEEA As Boolean = False
        ' A null EEA column defaults to the non-EEA branch below.
        If Not tbl_ThisPerson_In.Item(0).IsEEANull() Then IsEEA = tbl_ThisPerson_In.Item(0).EEA


        AP04_Item_Item.Forename = Get_OfficerForename_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        AP04_Item_Item.Surname = Get_OfficerSurname_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        AP04_Item_Item.CorporateName = Get_Corporate_Name_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        Dim Address As New CHFilerClasses.CompanyAddressType
        Address = Get_CompanyAddress_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        AP04_Item_Item.Address = Address
        If IsEEA Then
            CompanyIden.Item = Get_EEA_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            AP04_Item_Item.CompanyIdentification = CompanyIden
        End If
        If Not IsEEA Then
            ' The non-EEA identification starts from the helper's object, and its optional fields
            ' are then cleared or set.
            CompanyIden_NonEEA = Get_NonEEA_Mandatory_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)

            Dim NonEEAString As String = Get_NonEEA_PlaceOfReg_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            ' An empty place of registration becomes Nothing, so no empty value is stored.
            If String.IsNullOrEmpty(NonEEAString) Then
                CompanyIden_NonEEA.PlaceRegistered = Nothing
            Else
                CompanyIden_NonEEA.PlaceRegistered = NonEEAString
            End If
            NonEEAString = Get_NonEEA_RegNo_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            ' An empty registration number becomes Nothing in the same way.
            If String.IsNullOrEmpty(NonEEAString) Then
                CompanyIden_NonEEA.RegistrationNumber = Nothing
            Else
                CompanyIden_NonEEA.RegistrationNumber = NonEEAString
            End If
            CompanyIden.Item = CompanyIden_NonEEA
            AP04_Item_Item.CompanyIdentification = CompanyIden
        End If

        Crystal_WorkRow_InOut.DateOfChange = DateAppointed
        AP04_Item.Item = AP04_Item_Item
        AP04.Item = AP04_Item
        AP04.AppointmentDate = DateAppointed

        'Get the Consent to Act data
        AP04.ConsentToAct = getConsentToAct(OfficerKey_In)
        ' The consent flag on the work row mirrors the payload string, where only "false" counts
        ' as no consent.
        Crystal_WorkRow_InOut.ConsentToAct = IIf(AP04.ConsentToAct.ToLower() = "false", False, True)

        'Return eFiling type structure
        eFileData_InOut = AP04

        Return True
    End Function

#End Region

#Region "LLP AP01"

    ''' <summary>
    ''' Fills a person member appointment. It follows File_AP01 but has no nationality or
    ''' occupation. It adds a designated indicator on the member wrapper and strips the time part
    ''' from the date of birth.
    ''' </summary>
    Private Function File_LLAP01(ByVal row_AllRoles_In As DataRow, _
                                 ByVal Form_NameIn As String, _
                                 ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
                                 ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                 ByRef eFileData_InOut As CHFilerClasses.ITransportable, _
                                 ByVal tbl_ThisPerson_In As ClientStoreDataTable, _
                                 ByVal OfficerKey_In As Integer) As Boolean

        Dim LLAP01 As New CHFilerClasses.OfficerApptType
        Dim LLAP01_Item As New CHFilerClasses.MemberAppointmentType
        Dim LLAP01_Item_Item As New CHFilerClasses.MemberAppointmentTypePerson

        Dim DateAppointed As Date = Get_DateAppointed_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        Dim OldTitle As New CHFilerClasses.PersonalAttributeType
        Dim NewForename As New CHFilerClasses.PersonalAttributeType
        Dim NewSurname As New CHFilerClasses.PersonalAttributeType

        ' Requires at least one person row. Only row 0 is used.
        With tbl_ThisPerson_In(0)

            If Not .IsTitleNull Then
                LLAP01_Item_Item.Title = .Title
                Crystal_WorkRow_InOut.Title = .Title
                ViewData_Fields_InOut.Add("Officer Title", .Title)
            Else
                LLAP01_Item_Item.Title = "" 'Must have empty value because Forename or Surname could be without Title and Title element should exists
            End If

            If Not .IsForenameNull Then
                LLAP01_Item_Item.Forename = .Forename
                Crystal_WorkRow_InOut.Forenames = .Forename
                ViewData_Fields_InOut.Add("Officer Forenames", .Forename)
            Else
                LLAP01_Item_Item.Forename = "" 'Must have empty value because Surname is without Forename and Forename element should exists
            End If

            If Not .IsSurnameNull Then
                LLAP01_Item_Item.Surname = .Surname
                Crystal_WorkRow_InOut.Surname = .Surname
                ViewData_Fields_InOut.Add("Officer Surname", .Surname)
            Else
                LLAP01_Item_Item.Surname = "" 'Must have empty value because Title is without Surname and Surname element should exists
            End If

            If Not .IsDateofBirthNull Then
                ' .Date drops any time-of-day part, so a value such as 1980-05-01 14:30 is sent
                ' and stored as midnight on 1980-05-01.
                LLAP01_Item_Item.DOB = .DateofBirth.Date
                Crystal_WorkRow_InOut.DOB = .DateofBirth.Date
                ViewData_Fields_InOut.Add("Officer's Date Of Birth", .DateofBirth.ToShortDateString())
            Else
                ' With no date of birth, DOB is set to DateTime.MinValue, and nothing is shown or
                ' written to the work row.
                LLAP01_Item_Item.DOB = DateTime.MinValue
            End If

        End With

        LLAP01_Item_Item.PreviousNames = {Get_PreviousName_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)}

        Dim ResAddress As New CHFilerClasses.DirectorAppointmentTypePersonResidentialAddress
        ' The helper's return value is assigned here, not the ResAddress object passed into it.
        LLAP01_Item_Item.ResidentialAddress = Get_ResAddress_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In, ResAddress)

        Dim ServiceAddress As New CHFilerClasses.ServiceAddressType
        Get_ServiceAddress_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In, False, ServiceAddress)
        LLAP01_Item_Item.ServiceAddress = ServiceAddress

        LLAP01_Item_Item.CountryOfResidence = Get_CountryOfRes_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)

        ' The comparison is exact and case-sensitive: only "true" sets the indicator, and "True"
        ' or "" gives [false].
        If Get_DesignatedInd_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In) = "true" Then
            LLAP01_Item.DesignatedInd = CHFilerClasses.MemberAppointmentTypeDesignatedInd.[true]
        Else
            LLAP01_Item.DesignatedInd = CHFilerClasses.MemberAppointmentTypeDesignatedInd.[false]
        End If

        ' The appointment date serves as both the work row's date of change and the payload date.
        Crystal_WorkRow_InOut.DateOfChange = DateAppointed
        LLAP01_Item.Item = LLAP01_Item_Item
        LLAP01.Item = LLAP01_Item
        LLAP01.AppointmentDate = DateAppointed

        'Get the Consent to Act data
        LLAP01.ConsentToAct = getConsentToAct(OfficerKey_In)
        ' Consent is True unless the stored string is "false", in any case.
        Crystal_WorkRow_InOut.ConsentToAct = IIf(LLAP01.ConsentToAct.ToLower() = "false", False, True)

        'Return eFiling type structure
        eFileData_InOut = LLAP01

        Return True
    End Function

#End Region

#Region "LLP AP02"

    ''' <summary>
    ''' Fills a corporate member appointment. It combines File_AP02's corporate and identification
    ''' steps with the designated indicator from File_LLAP01.
    ''' </summary>
    Private Function File_LLAP02(ByVal row_AllRoles_In As DataRow, _
                                 ByVal Form_NameIn As String, _
                                 ByRef ViewData_Fields_InOut As Dictionary(Of String, Object), _
                                 ByRef Crystal_WorkRow_InOut As ds_Crystal.Officer_ChangesRow, _
                                 ByRef eFileData_InOut As CHFilerClasses.ITransportable, _
                                 ByVal tbl_ThisPerson_In As ClientStoreDataTable, _
                                 ByVal OfficerKey_In As Integer) As Boolean

        Dim LLAP02 As New CHFilerClasses.OfficerApptType
        Dim LLAP02_Item As New CHFilerClasses.MemberAppointmentType
        Dim LLAP02_Item_Item As New CHFilerClasses.CorporateOfficerAppointmentType

        Dim DateAppointed As Date = Get_DateAppointed_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        Dim OldTitle As New CHFilerClasses.PersonalAttributeType
        Dim NewForename As New CHFilerClasses.PersonalAttributeType
        Dim NewSurname As New CHFilerClasses.PersonalAttributeType
        Dim CompanyIden As New CHFilerClasses.CompanyIdentification
        Dim CompanyIden_NonEEA As New CHFilerClasses.CompanyIdentificationNonEEA

        Dim IsEEA As Boolean = False
        ' A null EEA column leaves IsEEA False, so the non-EEA identification is built.
        If Not tbl_ThisPerson_In.Item(0).IsEEANull() Then IsEEA = tbl_ThisPerson_In.Item(0).EEA

        LLAP02_Item_Item.Forename = Get_OfficerForename_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        LLAP02_Item_Item.Surname = Get_OfficerSurname_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        LLAP02_Item_Item.CorporateName = Get_Corporate_Name_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
        Dim Address As New CHFilerClasses.CompanyAddressType
        Address = Get_CompanyAddress_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        LLAP02_Item_Item.Address = Address
        If IsEEA Then
            CompanyIden.Item = Get_EEA_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            LLAP02_Item_Item.CompanyIdentification = CompanyIden
        End If
        If Not IsEEA Then
            ' The helper returns the base non-EEA object, and the place and number are then
            ' applied to it.
            CompanyIden_NonEEA = Get_NonEEA_Mandatory_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            Dim NonEEA As String = Get_NonEEA_PlaceOfReg_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            ' An empty place of registration is stored as Nothing.
            If String.IsNullOrEmpty(NonEEA) Then
                CompanyIden_NonEEA.PlaceRegistered = Nothing
            Else
                CompanyIden_NonEEA.PlaceRegistered = NonEEA
            End If
            NonEEA = Get_NonEEA_RegNo_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut)
            ' An empty registration number is stored as Nothing.
            If String.IsNullOrEmpty(NonEEA) Then
                CompanyIden_NonEEA.RegistrationNumber = Nothing
            Else
                CompanyIden_NonEEA.RegistrationNumber = NonEEA
            End If
            CompanyIden.Item = CompanyIden_NonEEA
            LLAP02_Item_Item.CompanyIdentification = CompanyIden
        End If


        ' The indicator string is kept in a local variable and compared exactly to "true", so any
        ' other spelling or case sets [false].
        Dim IsDesignated As String = Get_DesignatedInd_Data(ViewData_Fields_InOut, tbl_ThisPerson_In, Crystal_WorkRow_InOut, OfficerKey_In)
        If IsDesignated = "true" Then
            LLAP02_Item.DesignatedInd = CHFilerClasses.MemberAppointmentTypeDesignatedInd.[true]
        Else
            LLAP02_Item.DesignatedInd = CHFilerClasses.MemberAppointmentTypeDesignatedInd.[false]
        End If

        ' The same appointment date feeds DateOfChange and AppointmentDate.
        Crystal_WorkRow_InOut.DateOfChange = DateAppointed
        LLAP02_Item.Item = LLAP02_Item_Item
        LLAP02.Item = LLAP02_Item
        LLAP02.AppointmentDate = DateAppointed

        'Get the Consent to Act data
        LLAP02.ConsentToAct = getConsentToAct(OfficerKey_In)
        ' Only a case-insensitive "false" clears ConsentToAct on the work row. A Nothing string
        ' would throw on ToLower.
        Crystal_WorkRow_InOut.ConsentToAct = IIf(LLAP02.ConsentToAct.ToLower() = "false", False, True)

        'Return eFiling type structure
        eFileData_InOut = LLAP02

        ' True is returned on every path, and errors surface only as exceptions.
        Return True
    End Function

#End Region

#End Region

End Class
