' Validates one secretary entry of an annual return. It follows the same split as the director
' return validator: the constructor records whether the item is a corporate officer, and Validate
' converts it and runs the person or corporate rules. Each path checks every field and ORs the
' results, then adds one END_OF_BLOCK entry naming the secretary when any check failed. Compared
' with directors, the person path skips date of birth, country of residence, nationality and
' occupation. The corporate path reports a missing address itself.
Imports CompanySecretary_APP.General

Namespace CHFilerClasses
Public Class SecretaryReturnValidation

    Dim IsCorporate As Boolean
    Public Property OfficerDetails() As SecretaryReturnType = New SecretaryReturnType()

    Sub New(ByVal OfficerDetailsIn As SecretaryReturnType)
        Me.OfficerDetails = OfficerDetailsIn

        ' IsCorporate stays False unless the item is a CorporateOfficerType, so every other item
        ' is treated as a person.
        If TypeOf OfficerDetails.Item Is SecretaryReturnTypePerson Then
            IsCorporate = False 'person
        End If

        If TypeOf OfficerDetails.Item Is CorporateOfficerType Then
            IsCorporate = True 'corporate
        End If


    End Sub


    Function Validate(ByRef ErrListInOut As List(Of CompSec_Errors)) As Boolean
        Dim Err As Boolean = False
        'Validation 
        If IsCorporate = True Then
            Dim SecretaryCorporate As New CorporateOfficerType
            SecretaryCorporate = OfficerDetails.Item
            If Validate_CorporateType(ErrListInOut, SecretaryCorporate) = True Then
                Err = True
            End If
        Else
            Dim SecretaryPerson As New SecretaryReturnTypePerson
            SecretaryPerson = OfficerDetails.Item
            If Validate_PersonType(ErrListInOut, SecretaryPerson) = True Then
                Err = True
            End If
        End If

        Return Err

    End Function

    ''' <summary>
    ''' Title is checked only when present, and the service address only when not Nothing. Forename,
    ''' surname and previous names are always checked.
    ''' </summary>
    Function Validate_PersonType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                 ByVal oPersonTypeIn As SecretaryReturnTypePerson) As Boolean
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

            If PersonValidation.PreviousNames(ErrListInOut, .PreviousNames) Then
                Err = True
            End If


            If .ServiceAddress IsNot Nothing Then
                Dim ServiceAddress As New ServiceAddressType
                ServiceAddress = .ServiceAddress
                If PersonValidation.ServiceAddressType(ErrListInOut, ServiceAddress) = True Then
                    Err = True
                End If
            End If

            ' This closing entry is added after the secretary's own messages, with forename and
            ' surname joined by a space, so the list reads as one block per officer.
            If Err Then
                Dim Name As String = .Forename + " " + .Surname
                Dim Office As String = "Secretary"
                ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrNo = "END_OF_BLOCK", _
                                                        .ErrMessage = ErrorMessage.Get_ErrorBlock(Office, Name)})
            End If


        End With
        Return Err

    End Function


    ''' <summary>
    ''' Apart from the address handling, this mirrors the director corporate checks. EEA
    ''' identification needs both place registered and registration number. Non-EEA identification
    ''' checks those two only when given, but always checks law governed and legal form.
    ''' </summary>
    Function Validate_CorporateType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                 ByVal oCorporateTypeIn As CorporateOfficerType) As Boolean
        Dim Err As Boolean = False

        With oCorporateTypeIn


            If PersonValidation.CorporateName(ErrListInOut, "Corporate Name", .CorporateName) Then
                Err = True
            End If
            ' A missing address gets its own message with number 9999 and never reaches
            ' CompanyAddressType. An address that is present goes through the normal address rules
            ' instead.
            If .Address Is Nothing Then
                ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = "Company Address cannot be empty ", _
                                                     .ErrNo = 9999, .ErrSource = "Validate_CorporateType"})
                Err = True
            ElseIf PersonValidation.CompanyAddressType(ErrListInOut, .Address, "Officer's Address ") = True Then
                Err = True
            End If

            ' CompanyIdentification must be set, because its Item is read with no Nothing test.
            ' Any other item type skips the identification checks.
            If TypeOf .CompanyIdentification.Item Is CompanyIdentificationEEA Then
                Dim CompanyIdentification As New CompanyIdentificationEEA
                CompanyIdentification = .CompanyIdentification.Item


                If PersonValidation.PlaceRegistered(ErrListInOut, "EEA - Place Registered", CompanyIdentification.PlaceRegistered) = True Then
                    Err = True
                End If
                If PersonValidation.RegistrationNumber(ErrListInOut, "EEA - Registration Number", CompanyIdentification.RegistrationNumber) = True Then
                    Err = True
                End If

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

                If PersonValidation.LawGoverned(ErrListInOut, "NON EEA - Law Governed", CompanyIdentification.LawGoverned) = True Then
                    Err = True
                End If
                If PersonValidation.LegalForm(ErrListInOut, "NON EEA - Legal Form", CompanyIdentification.LegalForm) = True Then
                    Err = True
                End If

                CompanyIdentification = Nothing
            End If
            ' The closing entry names the company by its corporate name with the office text
            ' "Corporate Secretary".
            If Err = True Then
                Dim Name As String = .CorporateName
                Dim Office As String = "Corporate Secretary"
                ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrNo = "END_OF_BLOCK", _
                                                .ErrMessage = ErrorMessage.Get_ErrorBlock(Office, Name)})
            End If

        End With


        Return Err

    End Function

End Class
End Namespace
