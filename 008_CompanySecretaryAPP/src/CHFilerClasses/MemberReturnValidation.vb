' Validates one LLP member entry. The constructor records whether the entry is corporate, and
' Validate then sends it to either the person routine or the corporate routine. Each routine runs
' all of its checks instead of stopping at the first failure. Every check gets the same
' caller-owned error list. Any result of True marks the member as failed. When something failed,
' the routine adds a closing END_OF_BLOCK entry after that member's messages.
Imports CompanySecretary_APP.General

Namespace CHFilerClasses
''' <summary>
''' Validates an LLP member entry. The person checks match a director's, except that nationality and
''' occupation are not checked.
''' </summary>
Public Class MemberReturnValidation

    ''' <summary>
    ''' Set only in the constructor, from the runtime type of Item. Validate reads it to pick a
    ''' routine.
    ''' </summary>
    Dim IsCorporate As Boolean
    ''' <summary>
    ''' The constructor replaces this default instance with its argument.
    ''' </summary>
    Public Property OfficerDetails() As MemberReturnType = New MemberReturnType()

    ''' <summary>
    ''' If Item is a CorporateOfficerType, IsCorporate becomes True. Any other type leaves it False.
    ''' </summary>
    Sub New(ByVal OfficerDetailsIn As MemberReturnType)
        Me.OfficerDetails = OfficerDetailsIn

        ' IsCorporate starts False, so an Item of neither type is validated as a person.
        If TypeOf OfficerDetails.Item Is MemberReturnTypePerson Then
            IsCorporate = False 'person
        End If

        If TypeOf OfficerDetails.Item Is CorporateOfficerType Then
            IsCorporate = True 'corporate
        End If


    End Sub


    ''' <summary>
    ''' Returns True when at least one check failed, so True means invalid. The list is only added
    ''' to and never cleared, so entries from earlier members stay in it, in call order.
    ''' </summary>
    Function Validate(ByRef ErrListInOut As List(Of CompSec_Errors)) As Boolean
        Dim Err As Boolean = False
        'Validation 
        If IsCorporate = True Then
            Dim MemberCorporate As New CorporateOfficerType

            ' The value is read as a CorporateOfficerType because IsCorporate is True only when
            ' the constructor found Item to be that type.
            MemberCorporate = OfficerDetails.Item
            If Validate_CorporateType(ErrListInOut, MemberCorporate) = True Then
                Err = True
            End If
        Else
            Dim MemberPerson As New MemberReturnTypePerson
            ' This branch depends on the constructor's type test just as the corporate branch
            ' does.
            MemberPerson = OfficerDetails.Item
            If Validate_PersonType(ErrListInOut, MemberPerson) = True Then
                Err = True
            End If
        End If

        Return Err

    End Function

    Function Validate_PersonType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                 ByVal oPersonTypeIn As MemberReturnTypePerson) As Boolean
        ' Err only ever changes from False to True. Later checks still run, so one pass reports
        ' every problem with this member.
        Dim Err As Boolean = False
        With oPersonTypeIn
            'Validation 
            If PersonValidation.DateIsRequired(ErrListInOut, "Officer's Date Of Birth", .DOB) = True Then
                Err = True
            End If
            If String.IsNullOrEmpty(.Title) = False Then
                If PersonValidation.Title(ErrListInOut, "Officer's Title", .Title) = True Then
                    Err = True
                End If
            End If

            If PersonValidation.Forenames(ErrListInOut, "Officer's Forename", .Forename) = True Then
                Err = True
            End If


            If PersonValidation.Surname(ErrListInOut, "Officer's Surname", .Surname) = True Then
                Err = True
            End If

            ' Unlike most checks here, this one gets no label, and it runs without a presence
            ' guard.
            If PersonValidation.PreviousNames(ErrListInOut, .PreviousNames) Then
                Err = True
            End If

            If .CountryOfResidence IsNot Nothing Then
                If PersonValidation.CountryOfResidence(ErrListInOut, "Officer's Country Of Residence", .CountryOfResidence) = True Then
                    Err = True
                End If
            End If

           
            ' Without this Nothing guard, a member with no service address would be sent to the
            ' address check.
            If .ServiceAddress IsNot Nothing Then
                Dim ServiceAddress As New ServiceAddressType
                ServiceAddress = .ServiceAddress
                If PersonValidation.ServiceAddressType(ErrListInOut, ServiceAddress) = True Then
                    Err = True
                End If
            End If

            ' The END_OF_BLOCK entry follows all of this member's messages and is added only when
            ' one of them failed.
            If Err Then
                ' The heading name is the forename and surname joined by one space. For example,
                ' "Ann" and "Lee" give "Ann Lee".
                Dim Name As String = .Forename + " " + .Surname
                Dim Office As String = "LLP Member"
                ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrNo = "END_OF_BLOCK", _
                                                        .ErrMessage = ErrorMessage.Get_ErrorBlock(Office, Name)})
            End If


        End With
        Return Err

    End Function


    ''' <summary>
    ''' Returns True when any corporate check failed. Its error-list contract is the same as the
    ''' person routine's.
    ''' </summary>
    Function Validate_CorporateType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                 ByVal oCorporateTypeIn As CorporateOfficerType) As Boolean
        Dim Err As Boolean = False

        With oCorporateTypeIn


            ' The corporate name and address are always checked, whatever kind of identification
            ' is given.
            If PersonValidation.CorporateName(ErrListInOut, "Corporate Name", .CorporateName) Then
                Err = True
            End If

            ' The label is passed exactly as written, including its trailing space.
            If PersonValidation.CompanyAddressType(ErrListInOut, .Address, "Officer's Address ") Then
                Err = True
            End If
            ' EEA always requires place registered and registration number. Non-EEA checks those
            ' two only when given, but always checks governing law and legal form. Any other kind
            ' gets no identification checks.
            If TypeOf .CompanyIdentification.Item Is CompanyIdentificationEEA Then
                Dim CompanyIdentification As New CompanyIdentificationEEA
                CompanyIdentification = .CompanyIdentification.Item


                If PersonValidation.PlaceRegistered(ErrListInOut, "EEA - Place Registered", CompanyIdentification.PlaceRegistered) = True Then
                    Err = True
                End If
                If PersonValidation.RegistrationNumber(ErrListInOut, "EEA - Registration Number", CompanyIdentification.RegistrationNumber) = True Then
                    Err = True
                End If

                ' This only clears the local reference; the member entry itself is left unchanged.
                CompanyIdentification = Nothing

            ElseIf TypeOf .CompanyIdentification.Item Is CompanyIdentificationNonEEA Then
                Dim CompanyIdentification As New CompanyIdentificationNonEEA
                CompanyIdentification = .CompanyIdentification.Item


                If String.IsNullOrEmpty(CompanyIdentification.PlaceRegistered) = False Then
                    If PersonValidation.PlaceRegistered(ErrListInOut, "NON EEA - Place Registered", CompanyIdentification.PlaceRegistered) Then
                        Err = True
                    End If
                End If

                If String.IsNullOrEmpty(CompanyIdentification.RegistrationNumber) = False Then
                    If PersonValidation.RegistrationNumber(ErrListInOut, "NON EEA - Registration Number", CompanyIdentification.RegistrationNumber) Then
                        Err = True
                    End If
                End If

                ' These two run even when place registered and registration number were both
                ' blank.
                If PersonValidation.LawGoverned(ErrListInOut, "NON EEA - Law Governed", CompanyIdentification.LawGoverned) = True Then
                    Err = True
                End If
                If PersonValidation.LegalForm(ErrListInOut, "NON EEA - Legal Form", CompanyIdentification.LegalForm) = True Then
                    Err = True
                End If

                CompanyIdentification = Nothing
            End If
            ' For a corporate member the block heading uses the corporate name under the office
            ' "LLP Corporate Member".
            If Err = True Then
                ' The heading uses the corporate name as stored, even when that name is the value
                ' that failed.
                Dim Name As String = .CorporateName
                Dim Office As String = "LLP Corporate Member"
                ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrNo = "END_OF_BLOCK", _
                                                .ErrMessage = ErrorMessage.Get_ErrorBlock(Office, Name)})
            End If

        End With


        ' Callers, including Validate, treat True here as failure.
        Return Err

    End Function

End Class
End Namespace
