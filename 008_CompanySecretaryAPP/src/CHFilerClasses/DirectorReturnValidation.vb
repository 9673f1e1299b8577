' Validates one director entry of an annual return and adds any messages to a list the caller
' owns. The constructor looks at the runtime type of the wrapped item and stores the result in
' IsCorporate. Validate then uses that flag to send the item to either the person checks or the
' corporate checks. Each of those runs its field rules from PersonValidation and ORs the results
' into one flag. When anything fails, one END_OF_BLOCK entry naming the officer is added after
' that officer's messages. The Boolean returned is True when errors were found, not when the data
' is valid.
Imports CompanySecretary_APP.General

Namespace CHFilerClasses
Public Class DirectorReturnValidation

    ''' <summary>
    ''' Set only by the constructor and False by default, so any item that is not a
    ''' CorporateOfficerType takes the person path in Validate.
    ''' </summary>
    Dim IsCorporate As Boolean

    Public Property OfficerDetails() As DirectorReturnType = New DirectorReturnType()

    ''' <summary>
    ''' The two TypeOf tests are independent, and at most one can match. An item of another type
    ''' leaves IsCorporate False.
    ''' </summary>
    Sub New(ByVal OfficerDetailsIn As DirectorReturnType)
        Me.OfficerDetails = OfficerDetailsIn
        If TypeOf OfficerDetails.Item Is DirectorPersonType Then
            IsCorporate = False 'person
        End If

        If TypeOf OfficerDetails.Item Is CorporateOfficerType Then
            IsCorporate = True 'corporate
        End If


    End Sub


    ''' <summary>
    ''' Only appends to ErrListInOut and never replaces it. Returns whatever the chosen
    ''' type-specific method returned.
    ''' </summary>
    Function Validate(ByRef ErrListInOut As List(Of CompSec_Errors)) As Boolean
        Dim Err As Boolean = False
        'Validation 
        If IsCorporate = True Then
            Dim DirectorCorporate As New CorporateOfficerType
            DirectorCorporate = OfficerDetails.Item
            If Validate_CorporateType(ErrListInOut, DirectorCorporate) = True Then
                Err = True
            End If
        Else
            Dim DirectorPerson As New DirectorPersonType
            DirectorPerson = OfficerDetails.Item
            If Validate_PersonType(ErrListInOut, DirectorPerson) = True Then
                Err = True
            End If
        End If

        Return Err

    End Function

    ''' <summary>
    ''' Every check runs even after an earlier one fails, so the caller gets all messages for the
    ''' person at once. Date of birth, forename, surname and previous names are always checked.
    ''' Title is checked only when non-empty. Country of residence, nationality, occupation and
    ''' service address are checked only when not Nothing.
    ''' </summary>
    Function Validate_PersonType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                 ByVal oPersonTypeIn As DirectorPersonType) As Boolean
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

            If PersonValidation.PreviousNames(ErrListInOut, .PreviousNames) Then
                Err = True
            End If

            If .CountryOfResidence IsNot Nothing Then
                If PersonValidation.CountryOfResidence(ErrListInOut, "Officer's Country Of Residence", .CountryOfResidence) = True Then
                    Err = True
                End If
            End If

            If .Nationality IsNot Nothing Then
                If PersonValidation.Nationality(ErrListInOut, "Officer's Nationality", .Nationality) = True Then
                    Err = True
                End If
            End If

            If .Occupation IsNot Nothing Then
                If PersonValidation.Occupation(ErrListInOut, "Officer's Occupation", .Occupation) = True Then
                    Err = True
                End If
            End If
            If .ServiceAddress IsNot Nothing Then
                Dim ServiceAddress As New ServiceAddressType
                ServiceAddress = .ServiceAddress
                If PersonValidation.ServiceAddressType(ErrListInOut, ServiceAddress) = True Then
                    Err = True
                End If
            End If


            ' Added only when at least one check failed, and after all of them, so it closes this
            ' officer's group of messages. The name is the forename and surname joined by a single
            ' space.
            If Err Then
                Dim Name As String = .Forename + " " + .Surname
                Dim Office As String = "Director"
                ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrNo = "END_OF_BLOCK", _
                                                        .ErrMessage = ErrorMessage.Get_ErrorBlock(Office, Name)})
            End If

        End With
        Return Err

    End Function


    ''' <summary>
    ''' The corporate name and address are always checked. The identification rules depend on the
    ''' type of CompanyIdentification.Item: EEA entries must have both place registered and
    ''' registration number. Non-EEA entries check those two only when non-empty, but always check
    ''' law governed and legal form.
    ''' </summary>
    Function Validate_CorporateType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                 ByVal oCorporateTypeIn As CorporateOfficerType) As Boolean
        Dim Err As Boolean = False

        With oCorporateTypeIn

            If PersonValidation.CorporateName(ErrListInOut, "Corporate Name", .CorporateName) Then
                Err = True
            End If

            If PersonValidation.CompanyAddressType(ErrListInOut, .Address, "Officer's Address ") Then
                Err = True
            End If
            ' CompanyIdentification is read without a Nothing test, so it must be set. If its Item
            ' is neither EEA nor non-EEA, no identification check is made.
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
                    If PersonValidation.PlaceRegistered(ErrListInOut, "NON EEA - Place Registered", CompanyIdentification.PlaceRegistered) = True Then
                        Err = True
                    End If
                End If
                If String.IsNullOrEmpty(CompanyIdentification.RegistrationNumber) = False Then
                    If PersonValidation.RegistrationNumber(ErrListInOut, "NON EEA - Registration Number", CompanyIdentification.RegistrationNumber) = True Then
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

            ' The closing entry uses the corporate name and the office text "Corporate Director",
            ' which marks it apart from a person director's block.
            If Err = True Then
                Dim Name As String = .CorporateName
                Dim Office As String = "Corporate Director"
                ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrNo = "END_OF_BLOCK", _
                                                .ErrMessage = ErrorMessage.Get_ErrorBlock(Office, Name)})
            End If


        End With
        Return Err

    End Function


End Class
End Namespace
