' Checks officer filing data before it is used: changes to directors, secretaries and members,
' appointments of the same three roles, and director resignations. Each class takes the filing
' object in its constructor and looks at the runtime type of its Item to decide whether the
' officer is a person or a corporate body. Its Validate method then routes to a person routine or
' a corporate routine. Those routines hand each field to a shared PersonValidation check, passing
' along the caller's error list, and raise one IsInValid flag whenever a check returns True. Every
' check runs even after an earlier failure, so one call can collect several errors, and True from
' Validate means at least one check failed.
Namespace CHFilerClasses

#Region "Change Validation"

''' <summary>
''' Validates a director change filing. The constructor must run first, because it sets the
''' corporate flag that Validate relies on.
''' </summary>
Public Class DirectorChangesValidation

    ''' <summary>
    ''' Set once in the constructor from the runtime type of Item. If Item matches neither tested
    ''' type, the flag keeps its default False and Validate takes the person branch.
    ''' </summary>
    Private IsCorporate As Boolean
    ''' <summary>
    ''' Starts as a fresh instance, but the constructor replaces it with the caller's object, so
    ''' later reads see the caller's data and not a copy.
    ''' </summary>
    Public Property OfficerChangeDetails As New OfficerChangeDetailsTypeDirector


    ''' <summary>
    ''' The two TypeOf tests are independent Ifs. A person Item leaves the flag False and a
    ''' CorporateChangeType Item sets it True, so the later branch in Validate matches the Item's
    ''' actual type.
    ''' </summary>
    Public Sub New(ByVal OfficerChangeDetailsIn As OfficerChangeDetailsTypeDirector)

        OfficerChangeDetails = OfficerChangeDetailsIn

        If TypeOf (OfficerChangeDetails.Item) Is OfficerChangeDetailsTypeDirectorPerson Then
            IsCorporate = False
        End If

        If TypeOf (OfficerChangeDetails.Item) Is CorporateChangeType Then
            IsCorporate = True
        End If

    End Sub

    ''' <summary>
    ''' Returns True when any check failed. The same error list is handed down to every check, so
    ''' entries recorded for one officer accumulate in the caller's list. Example: a
    ''' CorporateChangeType Item goes to Validate_CorporateChangeType, and only that routine's
    ''' result decides the return value.
    ''' </summary>
    Public Function Validate(ByRef ErrListInOut As List(Of General.CompSec_Errors)) As Boolean
        Dim IsInValid As Boolean = False

        If IsCorporate = True Then
            Dim Corp As New CorporateChangeType
            ' CType only changes the static type here. The object validated is the one held in
            ' Item, not the blank instance created on the line above.
            Corp = CType(OfficerChangeDetails.Item, CorporateChangeType)
            If Me.Validate_CorporateChangeType(ErrListInOut, Corp) = True Then
                IsInValid = True
            End If
        Else
            Dim Pers As New OfficerChangeDetailsTypeDirectorPerson
            Pers = CType(OfficerChangeDetails.Item, OfficerChangeDetailsTypeDirectorPerson)
            If Me.Validate_OfficerChangeDetailsTypeDirectorPerson(ErrListInOut, Pers) Then
                IsInValid = True
            End If
        End If
        Return IsInValid

    End Function

    ''' <summary>
    ''' A person's identity fields are always checked: date of birth, forename and surname. Each
    ''' changeable field under Change is checked only when it is not Nothing, so an absent field
    ''' raises no error. Example: with only Change.Nationality set, the routine runs the three
    ''' identity checks plus the nationality check, and returns True if any of the four fails.
    ''' </summary>
    Public Function Validate_OfficerChangeDetailsTypeDirectorPerson(ByRef ErrListInOut As List(Of General.CompSec_Errors),
                                                                    ByVal oOfficerChangeDetailsTypeDirectorPersonIn As OfficerChangeDetailsTypeDirectorPerson) As Boolean

        Dim IsInValid As Boolean = False

        With oOfficerChangeDetailsTypeDirectorPersonIn

            ' Each check is its own If and not an ElseIf, so a failure never skips the checks
            ' after it. Example: a missing DOB and a bad surname both get reported, and the result
            ' is True.
            If PersonValidation.DateIsRequired(ErrListInOut, "Officer's Date Of Birth", .DOB) = True Then
                IsInValid = True
            End If
            If PersonValidation.Forenames(ErrListInOut, "Officer's Forename", .Forename) = True Then
                IsInValid = True
            End If
            If PersonValidation.Surname(ErrListInOut, "Officer's Surname", .Surname) = True Then
                IsInValid = True
            End If

            ' The whole new-name block goes to one check. Its parts are not checked separately
            ' here.
            If .Change.Name IsNot Nothing Then
                Dim oNewNameDetailsType As New NewNameDetailsType
                oNewNameDetailsType = .Change.Name
                If PersonValidation.NewNameDetailsType(ErrListInOut, oNewNameDetailsType) = True Then
                    IsInValid = True
                End If
            End If

            If .Change.CountryOfResidence IsNot Nothing Then
                If PersonValidation.CountryOfResidence(ErrListInOut, "Officer's Country Of Residence", .Change.CountryOfResidence) = True Then
                    IsInValid = True
                End If
            End If

            If .Change.Nationality IsNot Nothing Then
                If PersonValidation.Nationality(ErrListInOut, "Officer's Nationality", .Change.Nationality) = True Then
                    IsInValid = True
                End If
            End If

            If .Change.Occupation IsNot Nothing Then
                If PersonValidation.Occupation(ErrListInOut, "Officer's Occupation", .Change.Occupation) = True Then
                    IsInValid = True
                End If
            End If

            ' The residential and service addresses are checked independently, so both can report
            ' errors in the same pass.
            If .Change.ResidentialAddress IsNot Nothing Then
                Dim oResidentialAddresstype As New ResidentialAddressType
                oResidentialAddresstype = .Change.ResidentialAddress
                If PersonValidation.ResidentialAddressType(ErrListInOut, oResidentialAddresstype) = True Then
                    IsInValid = True
                End If
            End If

            If .Change.ServiceAddress IsNot Nothing Then
                Dim oServiceAddressType As New ServiceAddressType
                oServiceAddressType = .Change.ServiceAddress
                If PersonValidation.ServiceAddressType(ErrListInOut, oServiceAddressType) = True Then
                    IsInValid = True
                End If
            End If

        End With
        Return IsInValid

    End Function

    ''' <summary>
    ''' Delegates all corporate change checks to PersonValidation.Validate_CorporateChange and
    ''' passes its result straight back.
    ''' </summary>
    Public Function Validate_CorporateChangeType(ByRef ErrListInOut As List(Of General.CompSec_Errors),
                                                 ByVal oCorporateChangeTypeIn As CorporateChangeType) As Boolean

        Dim IsInValid As Boolean = False

        If PersonValidation.Validate_CorporateChange(ErrListInOut, oCorporateChangeTypeIn) = True Then
            IsInValid = True
        End If
        Return IsInValid

    End Function

End Class

''' <summary>
''' Validates a secretary change filing. It uses the same constructor and dispatch pattern as the
''' director class, with the secretary person type in place of the director one.
''' </summary>
Public Class SecretaryChangesValidation

    Private IsCorporate As Boolean
    Public Property OfficerChangeDetails As New OfficerChangeDetailsTypeSecretary


    Public Sub New(ByVal OfficerChangeDetailsIn As OfficerChangeDetailsTypeSecretary)

        OfficerChangeDetails = OfficerChangeDetailsIn

        ' The corporate form is tested against CorporateChangeType, the same type the director
        ' change class uses.
        If TypeOf (OfficerChangeDetails.Item) Is OfficerChangeDetailsTypeSecretaryPerson Then
            IsCorporate = False
        End If

        If TypeOf (OfficerChangeDetails.Item) Is CorporateChangeType Then
            IsCorporate = True
        End If

    End Sub

    ''' <summary>
    ''' The flag set in the constructor chooses the routine. A secretary person Item goes to the
    ''' person routine, and a corporate Item goes to the shared corporate change check.
    ''' </summary>
    Public Function Validate(ByRef ErrListInOut As List(Of General.CompSec_Errors)) As Boolean
        Dim IsInValid As Boolean = False

        If IsCorporate = True Then
            Dim Corp As New CorporateChangeType
            Corp = CType(OfficerChangeDetails.Item, CorporateChangeType)
            If Me.Validate_CorporateChangeType(ErrListInOut, Corp) = True Then
                IsInValid = True
            End If
        Else
            Dim Pers As New OfficerChangeDetailsTypeSecretaryPerson
            Pers = CType(OfficerChangeDetails.Item, OfficerChangeDetailsTypeSecretaryPerson)
            If Me.Validate_OfficerChangeDetailsTypeSecretaryPerson(ErrListInOut, Pers) Then
                IsInValid = True
            End If
        End If
        Return IsInValid

    End Function

    ''' <summary>
    ''' Unlike the director version, there is no date-of-birth check. Only forename and surname are
    ''' always checked, and of the Change fields only Name and ServiceAddress are examined when
    ''' present. Any other field under Change is never looked at by this routine.
    ''' </summary>
    Public Function Validate_OfficerChangeDetailsTypeSecretaryPerson(ByRef ErrListInOut As List(Of General.CompSec_Errors),
                                                                     ByVal oOfficerChangeDetailsTypeSecretaryPersonIn As OfficerChangeDetailsTypeSecretaryPerson) As Boolean

        Dim IsInValid As Boolean = False

        With oOfficerChangeDetailsTypeSecretaryPersonIn

            If PersonValidation.Forenames(ErrListInOut, "Officer's Forename", .Forename) = True Then
                IsInValid = True
            End If
            If PersonValidation.Surname(ErrListInOut, "Officer's Surname", .Surname) = True Then
                IsInValid = True
            End If

            ' Skipped entirely when no new name is supplied, so a filing that changes only the
            ' address passes this step.
            If .Change.Name IsNot Nothing Then
                Dim oNewNameDetailsType As New NewNameDetailsType
                oNewNameDetailsType = .Change.Name
                If PersonValidation.NewNameDetailsType(ErrListInOut, oNewNameDetailsType) = True Then
                    IsInValid = True
                End If
            End If

            If .Change.ServiceAddress IsNot Nothing Then
                Dim oServiceAddressType As New ServiceAddressType
                oServiceAddressType = .Change.ServiceAddress
                If PersonValidation.ServiceAddressType(ErrListInOut, oServiceAddressType) = True Then
                    IsInValid = True
                End If
            End If

        End With
        Return IsInValid

    End Function

    ''' <summary>
    ''' Same delegation as in the director class. The corporate change rules live entirely in
    ''' PersonValidation.Validate_CorporateChange.
    ''' </summary>
    Public Function Validate_CorporateChangeType(ByRef ErrListInOut As List(Of General.CompSec_Errors),
                                                 ByVal oCorporateChangeTypeIn As CorporateChangeType) As Boolean

        Dim IsInValid As Boolean = False

        If PersonValidation.Validate_CorporateChange(ErrListInOut, oCorporateChangeTypeIn) = True Then
            IsInValid = True
        End If
        Return IsInValid

    End Function

End Class

''' <summary>
''' Validates a member change filing. Its corporate form is CorporateMemberChangeType rather than
''' CorporateChangeType, so its corporate path calls a different PersonValidation routine.
''' </summary>
Public Class MemberChangesValidation

    Private IsCorporate As Boolean
    Public Property OfficerChangeDetails As New OfficerChangeDetailsTypeMember


    ''' <summary>
    ''' Sets the flag True only for a CorporateMemberChangeType Item. A plain CorporateChangeType
    ''' Item would leave it False.
    ''' </summary>
    Public Sub New(ByVal OfficerChangeDetailsIn As OfficerChangeDetailsTypeMember)

        OfficerChangeDetails = OfficerChangeDetailsIn

        If TypeOf (OfficerChangeDetails.Item) Is OfficerChangeDetailsTypeMemberPerson Then
            IsCorporate = False
        End If

        If TypeOf (OfficerChangeDetails.Item) Is CorporateMemberChangeType Then
            IsCorporate = True
        End If

    End Sub

    ''' <summary>
    ''' Dispatches on the constructor's flag like the other change classes, and returns True if the
    ''' chosen routine reports any failure.
    ''' </summary>
    Public Function Validate(ByRef ErrListInOut As List(Of General.CompSec_Errors)) As Boolean

        Dim IsInValid As Boolean = False

        If IsCorporate = True Then
            Dim Corp As New CorporateMemberChangeType
            Corp = CType(OfficerChangeDetails.Item, CorporateMemberChangeType)
            If Me.Validate_CorporateMemberChangeType(ErrListInOut, Corp) = True Then
                IsInValid = True
            End If
        Else
            Dim Pers As New OfficerChangeDetailsTypeMemberPerson
            Pers = CType(OfficerChangeDetails.Item, OfficerChangeDetailsTypeMemberPerson)
            If Me.Validate_OfficerChangeDetailsTypeMemberPerson(ErrListInOut, Pers) Then
                IsInValid = True
            End If
        End If
        Return IsInValid

    End Function

    ''' <summary>
    ''' iValidationResult holds only the most recent check's outcome. IsInValid is the running flag
    ''' that decides the return value, and once True it stays True for the rest of the routine.
    ''' </summary>
    Public Function Validate_OfficerChangeDetailsTypeMemberPerson(ByRef ErrListInOut As List(Of General.CompSec_Errors),
                                                                  ByVal oOfficerChangeDetailsTypeMemberPersonIn As OfficerChangeDetailsTypeMemberPerson) As Boolean

        Dim iValidationResult As Boolean = False
        Dim IsInValid As Boolean = False

        With oOfficerChangeDetailsTypeMemberPersonIn

            ' Date of birth, forename and surname are checked for every member person, whatever
            ' the Change block contains.
            iValidationResult = PersonValidation.DateIsRequired(ErrListInOut, "Officer's Date Of Birth", .DOB)
            If iValidationResult Then
                IsInValid = True
            End If

            iValidationResult = PersonValidation.Forenames(ErrListInOut, "Officer's Forename", .Forename)
            If iValidationResult Then
                IsInValid = True
            End If

            iValidationResult = PersonValidation.Surname(ErrListInOut, "Officer's Surname", .Surname)
            If iValidationResult Then
                IsInValid = True
            End If

            If .Change.Name IsNot Nothing Then
                Dim oNewNameDetailsType As New NewNameDetailsType
                oNewNameDetailsType = .Change.Name
                iValidationResult = PersonValidation.NewNameDetailsType(ErrListInOut, oNewNameDetailsType)
                If iValidationResult Then
                    IsInValid = True
                End If
            End If

            ' There are no nationality or occupation checks on this path. Country of residence and
            ' the two addresses are checked only when supplied.
            If .Change.CountryOfResidence IsNot Nothing Then
                iValidationResult = PersonValidation.CountryOfResidence(ErrListInOut, "Officer's Country Of Residence", .Change.CountryOfResidence)
                If iValidationResult Then
                    IsInValid = True
                End If
            End If

            If .Change.ResidentialAddress IsNot Nothing Then
                Dim oResidentialAddresstype As New ResidentialAddressType
                oResidentialAddresstype = .Change.ResidentialAddress
                iValidationResult = PersonValidation.ResidentialAddressType(ErrListInOut, oResidentialAddresstype)
                If iValidationResult Then
                    IsInValid = True
                End If
            End If

            If .Change.ServiceAddress IsNot Nothing Then
                Dim oServiceAddressType As New ServiceAddressType
                oServiceAddressType = .Change.ServiceAddress
                iValidationResult = PersonValidation.ServiceAddressType(ErrListInOut, oServiceAddressType)
                If iValidationResult Then
                    IsInValid = True
                End If
            End If

            If iValidationResult Then
                IsInValid = True
            End If

            ' Authentication is checked only when present. Of the change routines in this file,
            ' only the member one looks at it.
            If .Change.Authentication IsNot Nothing Then
                iValidationResult = PersonValidation.Validate_PersonalAuthentication(ErrListInOut, .Change.Authentication)
                If iValidationResult Then
                    IsInValid = True
                End If
            End If

        End With
        Return IsInValid

    End Function

    ''' <summary>
    ''' Passes the corporate member change straight to
    ''' PersonValidation.Validate_CorporateMemberChange and returns its verdict.
    ''' </summary>
    Public Function Validate_CorporateMemberChangeType(ByRef ErrListInOut As List(Of General.CompSec_Errors),
                                                       ByVal oCorporateMemberChangeTypeIn As CorporateMemberChangeType) As Boolean

        Dim IsInValid As Boolean = False

        If PersonValidation.Validate_CorporateMemberChange(ErrListInOut, oCorporateMemberChangeTypeIn) = True Then
            IsInValid = True
        End If
        Return IsInValid

    End Function

End Class

#End Region

#Region "Appointment Validation"

''' <summary>
''' Validates a director appointment. A person Item goes through the full person checks, and a
''' CorporateOfficerAppointmentType Item goes through name, address and company identification
''' checks.
''' </summary>
Public Class DirectorAppointmentValidation

    Private IsCorporate As Boolean
    Public Property OfficerDetails As New DirectorAppointmentType


    Public Sub New(ByVal OfficerDetailsIn As DirectorAppointmentType)

        ' The appointment object is kept by reference, and its Item's type fixes the corporate
        ' flag for every later Validate call.
        OfficerDetails = OfficerDetailsIn

        If TypeOf (OfficerDetails.Item) Is DirectorAppointmentTypePerson Then
            IsCorporate = False
        End If

        If TypeOf (OfficerDetails.Item) Is CorporateOfficerAppointmentType Then
            IsCorporate = True
        End If

    End Sub

    ''' <summary>
    ''' The flag from the constructor picks one of the two routines, and only that routine's result
    ''' is returned.
    ''' </summary>
    Public Function Validate(ByRef ErrListInOut As List(Of General.CompSec_Errors)) As Boolean
        Dim IsInValid As Boolean = False

        If IsCorporate = True Then
            Dim Corp As New CorporateOfficerAppointmentType
            Corp = CType(OfficerDetails.Item, CorporateOfficerAppointmentType)
            If Me.Validate_CorporateType(ErrListInOut, Corp) = True Then
                IsInValid = True
            End If
        Else
            Dim Pers As New DirectorAppointmentTypePerson
            Pers = CType(OfficerDetails.Item, DirectorAppointmentTypePerson)
            If Me.Validate_PersonType(ErrListInOut, Pers) Then
                IsInValid = True
            End If
        End If
        Return IsInValid

    End Function

    ''' <summary>
    ''' Date of birth, forename, surname and previous names are always checked. Title, residence,
    ''' nationality, occupation and both addresses are checked only when supplied.
    ''' </summary>
    Public Function Validate_PersonType(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal oPersonTypeIn As DirectorAppointmentTypePerson) As Boolean

        Dim IsInValid As Boolean = False

        With oPersonTypeIn

            If PersonValidation.DateIsRequired(ErrListInOut, "Officer's Date Of Birth", .DOB) = True Then
                IsInValid = True
            End If
            ' IsNullOrEmpty treats Nothing and "" as absent. A title of one space is not empty, so
            ' it is still passed to the title check.
            If String.IsNullOrEmpty(.Title) = False Then
                If PersonValidation.Title(ErrListInOut, "Officer's Title", .Title) = True Then
                    IsInValid = True
                End If
            End If
            If PersonValidation.Forenames(ErrListInOut, "Officer's Forename", .Forename) = True Then
                IsInValid = True
            End If
            If PersonValidation.Surname(ErrListInOut, "Officer's Surname", .Surname) = True Then
                IsInValid = True
            End If

            ' Every entry in PreviousNames is passed on and validated in turn.
            If PersonValidation.PreviousNames(ErrListInOut, .PreviousNames) Then
                IsInValid = True
            End If


            ' Each optional field is guarded by its own Nothing test, so a missing field raises no
            ' error here; any rule that a field is required would have to sit in the
            ' PersonValidation method itself.
            If .CountryOfResidence IsNot Nothing Then
                If PersonValidation.CountryOfResidence(ErrListInOut, "Officer's Country Of Residence", .CountryOfResidence) = True Then
                    IsInValid = True
                End If
            End If

            If .Nationality IsNot Nothing Then
                If PersonValidation.Nationality(ErrListInOut, "Officer's Nationality", .Nationality) = True Then
                    IsInValid = True
                End If
            End If

            If .Occupation IsNot Nothing Then
                If PersonValidation.Occupation(ErrListInOut, "Officer's Occupation", .Occupation) = True Then
                    IsInValid = True
                End If
            End If

            If .ResidentialAddress IsNot Nothing Then
                Dim oResidentialAddress As New ResidentialAddressType
                oResidentialAddress = .ResidentialAddress
                If PersonValidation.ResidentialAddressType(ErrListInOut, oResidentialAddress) = True Then
                    IsInValid = True
                End If
            End If

            If .ServiceAddress IsNot Nothing Then
                Dim oServiceAddress As New ServiceAddressType
                oServiceAddress = .ServiceAddress
                If PersonValidation.ServiceAddressType(ErrListInOut, oServiceAddress) = True Then
                    IsInValid = True
                End If
            End If

        End With
        Return IsInValid

    End Function


    ''' <summary>
    ''' Corporate name and address are always checked. The identification checks then depend on the
    ''' runtime type of CompanyIdentification.Item. For an EEA body, place registered and
    ''' registration number are always checked. For a non-EEA body, those two are checked only when
    ''' non-empty, while law governed and legal form are always checked. An Item of any other type
    ''' gets no identification checks.
    ''' </summary>
    Public Function Validate_CorporateType(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal oCorporateTypeIn As CorporateOfficerAppointmentType) As Boolean

        Dim IsInValid As Boolean = False

        With oCorporateTypeIn

            If PersonValidation.CorporateName(ErrListInOut, "Corporate Name", .CorporateName) = True Then
                IsInValid = True
            End If
            ' The address check takes the address before its label, the reverse of the
            ' label-then-value order used by the other checks.
            If PersonValidation.CompanyAddressType(ErrListInOut, .Address, "Officer's Address ") = True Then
                IsInValid = True
            End If

            If TypeOf (.CompanyIdentification.Item) Is CompanyIdentificationEEA Then
                Dim oCorpTypedIdentification As New CompanyIdentificationEEA
                oCorpTypedIdentification = CType(.CompanyIdentification.Item, CompanyIdentificationEEA)

                ' The label strings distinguish EEA from non-EEA errors, so the same field name
                ' can appear twice in the error list with different prefixes.
                If PersonValidation.PlaceRegistered(ErrListInOut, "EEA - Place Registered", oCorpTypedIdentification.PlaceRegistered) = True Then
                    IsInValid = True
                End If

                If PersonValidation.RegistrationNumber(ErrListInOut, "EEA - Registration Number", oCorpTypedIdentification.RegistrationNumber) = True Then
                    IsInValid = True
                End If

            ElseIf TypeOf (.CompanyIdentification.Item) Is CompanyIdentificationNonEEA Then
                Dim oCorpTypedIdentification As New CompanyIdentificationNonEEA
                oCorpTypedIdentification = CType(.CompanyIdentification.Item, CompanyIdentificationNonEEA)

                ' For a non-EEA body an empty place registered is accepted. Example: "" skips the
                ' check, while "X" is validated.
                If String.IsNullOrEmpty(oCorpTypedIdentification.PlaceRegistered) = False Then
                    If PersonValidation.PlaceRegistered(ErrListInOut, "NON EEA - Place Registered", oCorpTypedIdentification.PlaceRegistered) = True Then
                        IsInValid = True
                    End If
                End If

                If String.IsNullOrEmpty(oCorpTypedIdentification.RegistrationNumber) = False Then
                    If PersonValidation.RegistrationNumber(ErrListInOut, "NON EEA - Registration Number", oCorpTypedIdentification.RegistrationNumber) = True Then
                        IsInValid = True
                    End If
                End If

                ' Law governed and legal form are always passed to their checks for a non-EEA
                ' body, whether or not they are filled in.
                If PersonValidation.LawGoverned(ErrListInOut, "NON EEA - Law Governed", oCorpTypedIdentification.LawGoverned) = True Then
                    IsInValid = True
                End If

                If PersonValidation.LegalForm(ErrListInOut, "NON EEA - Legal Form", oCorpTypedIdentification.LegalForm) = True Then
                    IsInValid = True
                End If

            End If

        End With
        Return IsInValid

    End Function

End Class

''' <summary>
''' Validates a secretary appointment with the same dispatch as the director appointment. The
''' corporate path repeats the director's company identification rules.
''' </summary>
Public Class SecretaryAppointmentValidation

    Private IsCorporate As Boolean
    Public Property OfficerDetails As New SecretaryAppointmentType


    Public Sub New(ByVal OfficerDetailsIn As SecretaryAppointmentType)

        ' As in the other classes, a Nothing or unexpected Item leaves the flag False, so Validate
        ' takes the person path.
        OfficerDetails = OfficerDetailsIn

        If TypeOf (OfficerDetails.Item) Is SecretaryAppointmentTypePerson Then
            IsCorporate = False
        End If

        If TypeOf (OfficerDetails.Item) Is CorporateOfficerAppointmentType Then
            IsCorporate = True
        End If

    End Sub

    ''' <summary>
    ''' Returns True when either the person or the corporate routine reports a failure.
    ''' </summary>
    Public Function Validate(ByRef ErrListInOut As List(Of General.CompSec_Errors)) As Boolean
        Dim IsInValid As Boolean = False

        If IsCorporate = True Then
            Dim Corp As New CorporateOfficerAppointmentType
            Corp = CType(OfficerDetails.Item, CorporateOfficerAppointmentType)
            If Me.Validate_CorporateType(ErrListInOut, Corp) = True Then
                IsInValid = True
            End If
        Else
            Dim Pers As New SecretaryAppointmentTypePerson
            Pers = CType(OfficerDetails.Item, SecretaryAppointmentTypePerson)
            If Me.Validate_PersonType(ErrListInOut, Pers) Then
                IsInValid = True
            End If
        End If
        Return IsInValid

    End Function


    ''' <summary>
    ''' No date of birth, residence, nationality, occupation or residential address is checked for a
    ''' secretary. Only title, names, each previous name and the service address are checked.
    ''' </summary>
    Public Function Validate_PersonType(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal oPersonTypeIn As SecretaryAppointmentTypePerson) As Boolean

        Dim IsInValid As Boolean = False

        With oPersonTypeIn


            ' The title is optional, and a blank title skips its check, as in the director and
            ' member routines.
            If String.IsNullOrEmpty(.Title) = False Then
                If PersonValidation.Title(ErrListInOut, "Officer's Title", .Title) = True Then
                    IsInValid = True
                End If
            End If
            If PersonValidation.Forenames(ErrListInOut, "Officer's Forename", .Forename) = True Then
                IsInValid = True
            End If
            If PersonValidation.Surname(ErrListInOut, "Officer's Surname", .Surname) = True Then
                IsInValid = True
            End If

            ' Previous names are passed on with no Nothing guard here, so how an absent list is
            ' handled depends on PersonValidation.PreviousNames.
            If PersonValidation.PreviousNames(ErrListInOut, .PreviousNames) Then
                IsInValid = True
            End If

            If .ServiceAddress IsNot Nothing Then
                Dim oServiceAddress As New ServiceAddressType
                oServiceAddress = .ServiceAddress
                If PersonValidation.ServiceAddressType(ErrListInOut, oServiceAddress) = True Then
                    IsInValid = True
                End If
            End If

        End With
        Return IsInValid

    End Function

    ''' <summary>
    ''' Gives the same verdict as DirectorAppointmentValidation.Validate_CorporateType for the same
    ''' input. Example: a non-EEA body with an empty registration number and a valid law governed
    ''' and legal form passes the identification part.
    ''' </summary>
    Public Function Validate_CorporateType(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal oCorporateTypeIn As CorporateOfficerAppointmentType) As Boolean

        Dim IsInValid As Boolean = False

        With oCorporateTypeIn

            If PersonValidation.CorporateName(ErrListInOut, "Corporate Name", .CorporateName) = True Then
                IsInValid = True
            End If
            If PersonValidation.CompanyAddressType(ErrListInOut, .Address, "Officer's Address ") = True Then
                IsInValid = True
            End If

            ' When the identification Item is neither EEA nor non-EEA, both branches are skipped,
            ' and only name and address decide the result.
            If TypeOf (.CompanyIdentification.Item) Is CompanyIdentificationEEA Then
                Dim oCorpTypedIdentification As New CompanyIdentificationEEA
                oCorpTypedIdentification = CType(.CompanyIdentification.Item, CompanyIdentificationEEA)

                If PersonValidation.PlaceRegistered(ErrListInOut, "EEA - Place Registered", oCorpTypedIdentification.PlaceRegistered) = True Then
                    IsInValid = True
                End If

                If PersonValidation.RegistrationNumber(ErrListInOut, "EEA - Registration Number", oCorpTypedIdentification.RegistrationNumber) = True Then
                    IsInValid = True
                End If

            ElseIf TypeOf (.CompanyIdentification.Item) Is CompanyIdentificationNonEEA Then
                Dim oCorpTypedIdentification As New CompanyIdentificationNonEEA
                oCorpTypedIdentification = CType(.CompanyIdentification.Item, CompanyIdentificationNonEEA)

                If String.IsNullOrEmpty(oCorpTypedIdentification.PlaceRegistered) = False Then
                    If PersonValidation.PlaceRegistered(ErrListInOut, "NON EEA - Place Registered", oCorpTypedIdentification.PlaceRegistered) = True Then
                        IsInValid = True
                    End If
                End If

                ' An empty non-EEA registration number is accepted without a check. A non-empty
                ' one is validated under the "NON EEA" label.
                If String.IsNullOrEmpty(oCorpTypedIdentification.RegistrationNumber) = False Then
                    If PersonValidation.RegistrationNumber(ErrListInOut, "NON EEA - Registration Number", oCorpTypedIdentification.RegistrationNumber) = True Then
                        IsInValid = True
                    End If
                End If

                If PersonValidation.LawGoverned(ErrListInOut, "NON EEA - Law Governed", oCorpTypedIdentification.LawGoverned) = True Then
                    IsInValid = True
                End If

                If PersonValidation.LegalForm(ErrListInOut, "NON EEA - Legal Form", oCorpTypedIdentification.LegalForm) = True Then
                    IsInValid = True
                End If

            End If

        End With
        Return IsInValid

    End Function

End Class

''' <summary>
''' Validates a member appointment. The constructor decides person or corporate from Item, and
''' Validate routes to the matching routine.
''' </summary>
Public Class MemberAppointmentValidation

    Private IsCorporate As Boolean
    Public Property OfficerDetails As New MemberAppointmentType


    Public Sub New(ByVal OfficerDetailsIn As MemberAppointmentType)

        OfficerDetails = OfficerDetailsIn

        If TypeOf (OfficerDetails.Item) Is MemberAppointmentTypePerson Then
            IsCorporate = False
        End If

        If TypeOf (OfficerDetails.Item) Is CorporateOfficerAppointmentType Then
            IsCorporate = True
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the routine chosen by the constructor's flag finds a failure.
    ''' </summary>
    Public Function Validate(ByRef ErrListInOut As List(Of General.CompSec_Errors)) As Boolean
        Dim IsInValid As Boolean = False

        If IsCorporate = True Then
            Dim Corp As New CorporateOfficerAppointmentType
            Corp = CType(OfficerDetails.Item, CorporateOfficerAppointmentType)
            If Me.Validate_CorporateType(ErrListInOut, Corp) = True Then
                IsInValid = True
            End If
        Else
            Dim Pers As New MemberAppointmentTypePerson
            Pers = CType(OfficerDetails.Item, MemberAppointmentTypePerson)
            If Me.Validate_PersonType(ErrListInOut, Pers) Then
                IsInValid = True
            End If
        End If
        Return IsInValid

    End Function

    ''' <summary>
    ''' Checks date of birth, an optional title, forename, surname, previous names, and optionally
    ''' the country of residence and both addresses. Nationality and occupation are not checked for
    ''' a member, unlike a director.
    ''' </summary>
    Public Function Validate_PersonType(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal oPersonTypeIn As MemberAppointmentTypePerson) As Boolean

        Dim IsInValid As Boolean = False

        With oPersonTypeIn

            If PersonValidation.DateIsRequired(ErrListInOut, "Officer's Date Of Birth", .DOB) = True Then
                IsInValid = True
            End If
            If String.IsNullOrEmpty(.Title) = False Then
                If PersonValidation.Title(ErrListInOut, "Officer's Title", .Title) = True Then
                    IsInValid = True
                End If
            End If
            If PersonValidation.Forenames(ErrListInOut, "Officer's Forename", .Forename) = True Then
                IsInValid = True
            End If
            If PersonValidation.Surname(ErrListInOut, "Officer's Surname", .Surname) = True Then
                IsInValid = True
            End If

            ' As for directors, every previous name is validated.
            If PersonValidation.PreviousNames(ErrListInOut, .PreviousNames) Then
                IsInValid = True
            End If

            ' Residence and the two addresses are guarded by Nothing tests, so a member
            ' appointment with none of them still passes these steps.
            If .CountryOfResidence IsNot Nothing Then
                If PersonValidation.CountryOfResidence(ErrListInOut, "Officer's Country Of Residence", .CountryOfResidence) = True Then
                    IsInValid = True
                End If
            End If

            If .ResidentialAddress IsNot Nothing Then
                Dim oResidentialAddress As New ResidentialAddressType
                oResidentialAddress = .ResidentialAddress
                If PersonValidation.ResidentialAddressType(ErrListInOut, oResidentialAddress) = True Then
                    IsInValid = True
                End If
            End If

            If .ServiceAddress IsNot Nothing Then
                Dim oServiceAddress As New ServiceAddressType
                oServiceAddress = .ServiceAddress
                If PersonValidation.ServiceAddressType(ErrListInOut, oServiceAddress) = True Then
                    IsInValid = True
                End If
            End If


        End With

        Return IsInValid

    End Function

    ''' <summary>
    ''' Gives the same verdict as the director and secretary corporate appointment checks. A rule
    ''' change for corporate identification must be made in all three classes to keep them
    ''' consistent.
    ''' </summary>
    Public Function Validate_CorporateType(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal oCorporateTypeIn As CorporateOfficerAppointmentType) As Boolean

        Dim IsInValid As Boolean = False

        With oCorporateTypeIn

            If PersonValidation.CorporateName(ErrListInOut, "Corporate Name", .CorporateName) = True Then
                IsInValid = True
            End If
            If PersonValidation.CompanyAddressType(ErrListInOut, .Address, "Officer's Address ") = True Then
                IsInValid = True
            End If

            ' An EEA body must pass both the place and the registration number checks, even when
            ' those values are empty.
            If TypeOf (.CompanyIdentification.Item) Is CompanyIdentificationEEA Then
                Dim oCorpTypedIdentification As New CompanyIdentificationEEA
                oCorpTypedIdentification = CType(.CompanyIdentification.Item, CompanyIdentificationEEA)

                If PersonValidation.PlaceRegistered(ErrListInOut, "EEA - Place Registered", oCorpTypedIdentification.PlaceRegistered) = True Then
                    IsInValid = True
                End If

                If PersonValidation.RegistrationNumber(ErrListInOut, "EEA - Registration Number", oCorpTypedIdentification.RegistrationNumber) = True Then
                    IsInValid = True
                End If

            ElseIf TypeOf (.CompanyIdentification.Item) Is CompanyIdentificationNonEEA Then
                Dim oCorpTypedIdentification As New CompanyIdentificationNonEEA
                oCorpTypedIdentification = CType(.CompanyIdentification.Item, CompanyIdentificationNonEEA)

                If String.IsNullOrEmpty(oCorpTypedIdentification.PlaceRegistered) = False Then
                    If PersonValidation.PlaceRegistered(ErrListInOut, "NON EEA - Place Registered", oCorpTypedIdentification.PlaceRegistered) = True Then
                        IsInValid = True
                    End If
                End If

                If String.IsNullOrEmpty(oCorpTypedIdentification.RegistrationNumber) = False Then
                    If PersonValidation.RegistrationNumber(ErrListInOut, "NON EEA - Registration Number", oCorpTypedIdentification.RegistrationNumber) = True Then
                        IsInValid = True
                    End If
                End If

                If PersonValidation.LawGoverned(ErrListInOut, "NON EEA - Law Governed", oCorpTypedIdentification.LawGoverned) = True Then
                    IsInValid = True
                End If

                If PersonValidation.LegalForm(ErrListInOut, "NON EEA - Legal Form", oCorpTypedIdentification.LegalForm) = True Then
                    IsInValid = True
                End If

            End If

        End With
        Return IsInValid

    End Function

End Class

#End Region

#Region "Resignation Validation"

''' <summary>
''' Validates a director resignation. The corporate form is a plain String, read here as the
''' corporate name, rather than an object, so only that name can be checked.
''' </summary>
Public Class DirectorResignationValidation

    Private IsCorporate As Boolean
    Public Property OfficerDetails As New DirectorResignationType


    Public Sub New(ByVal OfficerDetailsIn As DirectorResignationType)

        OfficerDetails = OfficerDetailsIn

        ' A DirectorResignationTypePerson Item leaves the flag False, and a String Item sets it
        ' True.
        If TypeOf (OfficerDetails.Item) Is DirectorResignationTypePerson Then
            IsCorporate = False
        End If

        If TypeOf (OfficerDetails.Item) Is String Then
            IsCorporate = True
        End If

    End Sub

    ''' <summary>
    ''' For a corporate resignation, the String from Item is checked as a name. A person Item goes
    ''' to the identity checks.
    ''' </summary>
    Public Function Validate(ByRef ErrListInOut As List(Of General.CompSec_Errors)) As Boolean
        Dim IsInValid As Boolean = False

        If IsCorporate = True Then
            ' CStr turns the Item held as Object back into a String for the name check.
            Dim Corp As String = CStr(OfficerDetails.Item)
            If Me.Validate_CorporateType(ErrListInOut, Corp) = True Then
                IsInValid = True
            End If
        Else
            Dim Pers As New DirectorResignationTypePerson
            Pers = CType(OfficerDetails.Item, DirectorResignationTypePerson)
            If Me.Validate_PersonType(ErrListInOut, Pers) Then
                IsInValid = True
            End If
        End If
        Return IsInValid

    End Function

    ''' <summary>
    ''' A resignation checks only identity: date of birth, forename and surname always, and the
    ''' title when non-empty. No address, nationality or residence is examined.
    ''' </summary>
    Public Function Validate_PersonType(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal oPersonTypeIn As DirectorResignationTypePerson) As Boolean

        Dim IsInValid As Boolean = False

        With oPersonTypeIn

            If PersonValidation.DateIsRequired(ErrListInOut, "Officer's Date Of Birth", .DOB) = True Then
                IsInValid = True
            End If
            If String.IsNullOrEmpty(.Title) = False Then
                If PersonValidation.Title(ErrListInOut, "Officer's Title", .Title) = True Then
                    IsInValid = True
                End If
            End If
            If PersonValidation.Forenames(ErrListInOut, "Officer's Forename", .Forename) = True Then
                IsInValid = True
            End If
            If PersonValidation.Surname(ErrListInOut, "Officer's Surname", .Surname) = True Then
                IsInValid = True
            End If

        End With

        Return IsInValid

    End Function

    ''' <summary>
    ''' The whole corporate resignation check is one corporate-name check on the given string, so
    ''' the result is True only when that check fails.
    ''' </summary>
    Public Function Validate_CorporateType(ByRef ErrListInOut As List(Of General.CompSec_Errors), ByVal oCorporateTypeIn As String) As Boolean

        Dim IsInValid As Boolean = False

        If PersonValidation.CorporateName(ErrListInOut, "Corporate Name", oCorporateTypeIn) = True Then
            IsInValid = True
        End If

        Return IsInValid

    End Function

End Class

#End Region


End Namespace
