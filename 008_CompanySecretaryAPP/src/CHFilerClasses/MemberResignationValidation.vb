' Validates a member resignation whose item is either a person record or a plain string holding a
' corporate name. The constructor sets IsCorporate from the item's runtime type, and Validate
' sends the item to the matching check. Messages go into the caller's list, and True means errors
' were found. Unlike the return validators, no END_OF_BLOCK marker is added here.
Imports CompanySecretary_APP.General

Namespace CHFilerClasses
Public Class MemberResignationValidation
    Dim IsCorporate As Boolean
    Public Property OfficerDetails() As MemberResignationType = New MemberResignationType()

    Sub New(ByVal OfficerDetailsIn As MemberResignationType)
        Me.OfficerDetails = OfficerDetailsIn
        If TypeOf OfficerDetails.Item Is MemberResignationTypePerson Then
            IsCorporate = False 'person
        End If

        ' A String item means a corporate member identified by name alone. Any item that is not a
        ' String leaves IsCorporate False and is handled as a person.
        If TypeOf OfficerDetails.Item Is String Then
            IsCorporate = True 'corporate
        End If


    End Sub
    Function Validate(ByRef ErrListInOut As List(Of CompSec_Errors)) As Boolean
        Dim Err As Boolean = False
        'Validation 
        If IsCorporate = True Then
            Dim MemberCorporate As String = OfficerDetails.Item
            If Validate_CorporateType(ErrListInOut, MemberCorporate) = True Then
                Err = True
            End If
        Else
            Dim MemberPerson As New MemberResignationTypePerson
            MemberPerson = OfficerDetails.Item
            If Validate_PersonType(ErrListInOut, MemberPerson) = True Then
                Err = True
            End If
        End If

        Return Err

    End Function

    ''' <summary>
    ''' Date of birth, forename and surname are always checked, and title only when non-empty. All
    ''' checks run even after a failure.
    ''' </summary>
    Function Validate_PersonType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                 ByVal oPersonTypeIn As MemberResignationTypePerson) As Boolean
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


        End With
        Return Err

    End Function

    ''' <summary>
    ''' The only corporate rule is the name check, applied directly to the string item.
    ''' </summary>
    Function Validate_CorporateType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                 ByVal oCorporateTypeIn As String) As Boolean
        Dim Err As Boolean = False

        If PersonValidation.CorporateName(ErrListInOut, "Corporate Name", oCorporateTypeIn) Then
            Err = True
        End If

        Return Err

    End Function
End Class
End Namespace
