' Validates a secretary resignation, where the item is either a person or a string holding a
' corporate name. The constructor sets IsCorporate from the item's type, and Validate converts the
' item and calls the matching check. Failed rules add messages to the caller's list and make the
' result True. No date of birth is checked and no END_OF_BLOCK marker is added.
Imports CompanySecretary_APP.General

Namespace CHFilerClasses
Public Class SecretaryResignationValidation
    Dim IsCorporate As Boolean
    Public Property OfficerDetails() As SecretaryResignationType = New SecretaryResignationType()

    Sub New(ByVal OfficerDetailsIn As SecretaryResignationType)
        Me.OfficerDetails = OfficerDetailsIn

        If TypeOf OfficerDetails.Item Is DirectorResignationTypePerson Then
            IsCorporate = False 'person
        End If

        ' Only a String item selects the corporate path. Any other item leaves IsCorporate False.
        If TypeOf OfficerDetails.Item Is String Then
            IsCorporate = True 'corporate
        End If


    End Sub
    Function Validate(ByRef ErrListInOut As List(Of CompSec_Errors)) As Boolean
        Dim Err As Boolean = False
        'Validation 
        If IsCorporate = True Then
            Dim SecretaryCorporate As String = OfficerDetails.Item
            If Validate_CorporateType(ErrListInOut, SecretaryCorporate) = True Then
                Err = True
            End If
        Else
            Dim SecretaryPerson As New PersonChangeType
            ' On the person path the item is converted to PersonChangeType before it is validated.
            SecretaryPerson = OfficerDetails.Item
            If Validate_PersonType(ErrListInOut, SecretaryPerson) = True Then
                Err = True
            End If
        End If

        Return Err

    End Function

    ''' <summary>
    ''' Forename and surname are always checked, and title only when non-empty. The result is True
    ''' if any of them added an error.
    ''' </summary>
    Function Validate_PersonType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                 ByVal oPersonTypeIn As PersonChangeType) As Boolean
        Dim Err As Boolean = False
        With oPersonTypeIn
            'Validation 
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
    ''' A corporate secretary is checked by name alone.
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
