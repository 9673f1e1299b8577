' Validates the fields of officer change data, adding a CompSec_Errors entry to a shared error
' list and returning True when something fails; True means "errors found" in every method here.
' The single-field validators first run a character validator defined elsewhere and then a length
' test, and they stop after the first failure. The composite validators cover names, addresses,
' company identification and personal authentication. They call the single-field validators field
' by field and OR the results together, carrying on past failures so that one call collects every
' error. Callers pass one list through a whole validation run and check both the return value and
' the list.
Imports CompanySecretary_APP.General
Imports System.ComponentModel.DataAnnotations
Imports ClientManager_BLL

Namespace CHFilerClasses
  ''' <summary>
  ''' A stateless set of Shared validators. Each takes the error list first and never clears it, so
  ''' errors from earlier calls stay in the list and the return value reflects only the current
  ''' call.
  ''' </summary>
  Public Class PersonValidation
    ''' <summary>
    ''' Validates a corporate name: the name/address character check runs first, then a length test
    ''' with bounds of 1 and 160.
    ''' </summary>
    Public Shared Function CorporateName(ByRef ErrList As List(Of CompSec_Errors), _
        ByVal DescIn As String, _
        ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      ' A True result from the character validator counts as a failure. The function returns True
      ' at once and the length test never runs, so one call reports the outcome of only one of the
      ' two tests.
      If nonEmptyNameAddressString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        CorporateName = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 160
      ' The length test decides the result only when the character check has passed.
      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If
      CorporateName = RetVal
    End Function
    ''' <summary>
    ''' Surname uses nonEmptyString rather than the name/address validator used for forenames, then
    ''' applies bounds of 1 and 50.
    ''' </summary>
    Public Shared Function Surname(ByRef ErrList As List(Of CompSec_Errors), _
                     ByVal DescIn As String, _
                     ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        Surname = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 50
      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If
      Surname = RetVal
    End Function
    ''' <summary>
    ''' Same shape as CorporateName but with a maximum of 50. The name-type validators below reuse
    ''' it for both new and previous forenames.
    ''' </summary>
    Public Shared Function Forenames(ByRef ErrList As List(Of CompSec_Errors), _
                      ByVal DescIn As String, _
                      ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyNameAddressString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        Forenames = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 50
      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If
      Forenames = RetVal
    End Function
    ''' <summary>
    ''' Previous surname: nonEmptyString runs first, then MaxTest checks only an upper bound of 50.
    ''' Unlike Surname, there is no minimum check.
    ''' </summary>
    Public Shared Function PrevSurname(ByRef ErrList As List(Of CompSec_Errors), _
                    ByVal DescIn As String, _
                    ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        PrevSurname = RetVal
        Exit Function
      End If

      Dim MaxLength As Integer = 50
      If MaxTest(ErrList, StringIn, DescIn, MaxLength) Then
        RetVal = True
      End If
      PrevSurname = RetVal
    End Function
    ''' <summary>
    ''' Country of residence is free text: the name/address character check, then bounds of 1 and
    ''' 50.
    ''' </summary>
    Public Shared Function CountryOfResidence(ByRef ErrList As List(Of CompSec_Errors), _
                           ByVal DescIn As String, _
                           ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyNameAddressString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        CountryOfResidence = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 50
      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If
      CountryOfResidence = RetVal
    End Function
    ''' <summary>
    ''' Nationality adds a third check after the length test. When PMDebugNationality is set, a
    ''' value that Utility.IsNationalityValid rejects gets its own error.
    ''' </summary>
    Public Shared Function Nationality(ByRef ErrList As List(Of CompSec_Errors), _
                                       ByVal DescIn As String, _
                                       ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyNameAddressString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        Nationality = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 50
      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If

      ' This check runs whatever the length test returned, so a value that fails both adds two
      ' entries and still returns True.
      If PMDebugNationality Then
        If Not Utility.IsNationalityValid(StringIn) Then
          ' This error sets only ErrMessage and leaves ErrNo and ErrSource unset, unlike the
          ' numbered errors further down.
          Dim err As New CompSec_Errors
          err.ErrMessage = "Nationality is invalid"
          ErrList.Add(err)
          RetVal = True
        End If
      End If

      Nationality = RetVal
    End Function

    ''' <summary>
    ''' Occupation: the name/address character check, then bounds of 1 and 50.
    ''' </summary>
    Public Shared Function Occupation(ByRef ErrList As List(Of CompSec_Errors), _
                          ByVal DescIn As String, _
                          ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyNameAddressString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        Occupation = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 50
      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If
      Occupation = RetVal
    End Function
    ''' <summary>
    ''' Title uses nameAddressString instead of a non-empty variant and tests only a maximum of 50,
    ''' so it has no lower length bound.
    ''' </summary>
    Public Shared Function Title(ByRef ErrList As List(Of CompSec_Errors), _
                                 ByVal DescIn As String, _
                                 ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nameAddressString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        Title = RetVal
        Exit Function
      End If

      Dim MaxLength As Integer = 50
      If MaxTest(ErrList, StringIn, DescIn, MaxLength) Then
        RetVal = True
      End If
      Title = RetVal
    End Function

    ''' <summary>
    ''' Legal form uses the other-data character validator rather than the name/address one, then
    ''' bounds of 1 and 50.
    ''' </summary>
    Public Shared Function LegalForm(ByRef ErrList As List(Of CompSec_Errors), _
                                    ByVal DescIn As String, _
                                    ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyOtherDataString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        LegalForm = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 50
      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If
      LegalForm = RetVal
    End Function
    ''' <summary>
    ''' Law governed, used for non-EEA companies: the name/address character check, then bounds of 1
    ''' and 50.
    ''' </summary>
    Public Shared Function LawGoverned(ByRef ErrList As List(Of CompSec_Errors), _
                                       ByVal DescIn As String, _
                                       ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyNameAddressString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        LawGoverned = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 50
      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If
      LawGoverned = RetVal
    End Function
    ''' <summary>
    ''' Place registered has the tighter upper bound of 20, which it shares with RegistrationNumber.
    ''' </summary>
    Public Shared Function PlaceRegistered(ByRef ErrList As List(Of CompSec_Errors), _
                                       ByVal DescIn As String, _
                                       ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyNameAddressString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        PlaceRegistered = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 20
      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If
      PlaceRegistered = RetVal
    End Function
    ''' <summary>
    ''' Registration number: the other-data character check, then bounds of 1 and 20.
    ''' </summary>
    Public Shared Function RegistrationNumber(ByRef ErrList As List(Of CompSec_Errors), _
                                     ByVal DescIn As String, _
                                     ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If nonEmptyOtherDataString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        RegistrationNumber = RetVal
        Exit Function
      End If

      Dim MinLength As Integer = 1
      Dim MaxLength As Integer = 20

      If MinMaxTest(ErrList, StringIn, DescIn, MinLength, MaxLength) Then
        RetVal = True
      End If
      RegistrationNumber = RetVal
    End Function
    ''' <summary>
    ''' Free-text foreign country, checked when an address Item is not the country enum.
    ''' CountryForeignString runs first, then MaxTest checks a maximum of 50 only.
    ''' </summary>
    Public Shared Function OtherForeignCountry(ByRef ErrList As List(Of CompSec_Errors), _
                         ByVal DescIn As String, _
                         ByVal StringIn As String) As Boolean

      Dim RetVal As Boolean
      RetVal = False
      If CountryForeignString.Validate(ErrList, StringIn, DescIn) Then
        RetVal = True
        OtherForeignCountry = RetVal
        Exit Function
      End If

      Dim MaxLength As Integer = 50
      If MaxTest(ErrList, StringIn, DescIn, MaxLength) Then
        RetVal = True
      End If
      OtherForeignCountry = RetVal
    End Function
    ''' <summary>
    ''' Fails with error 3003 unless the value is a declared member of AddressBaseTypeCountry, so an
    ''' integer cast into the enum that matches no member is caught. DescIn is used exactly as
    ''' given. For example, a caller passing "Residential Address " produces "Residential Address
    ''' is not a valid country code".
    ''' </summary>
    Public Shared Function AddressBaseTypeCountry(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                                  ByVal DescIn As String, _
                                                  ByVal oAddressBaseTypeCountryIn As AddressBaseTypeCountry) As Boolean
      AddressBaseTypeCountry = False
      If Not [Enum].IsDefined(GetType(AddressBaseTypeCountry), oAddressBaseTypeCountryIn) Then
        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = DescIn + " is not a valid country code", .ErrNo = 3003, .ErrSource = "Officer Changes"})
        AddressBaseTypeCountry = True
      End If
    End Function
    ''' <summary>
    ''' Returns True when the date is missing (error 3001) or equals UI.DBMinDate (error 3002). The
    ''' second check is reached only when the first one passed, so each call adds at most one error.
    ''' </summary>
    Public Shared Function DateIsRequired(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                          ByVal DescIn As String, _
                                          ByVal DateIn As Date) As Boolean
      Dim DateRequiredError As Boolean = False
      Dim DateRangeError As Boolean = False
      ' DateIn = Nothing compares against the default Date value, so an unset Date field counts as
      ' missing.
      If String.IsNullOrEmpty(DateIn) OrElse DateIn = Nothing Then
        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = DescIn + " Is Required", .ErrNo = 3001, .ErrSource = "Officer Changes"})
        DateRequiredError = True
      End If
      If DateRequiredError Then
        DateIsRequired = True
        Exit Function
      End If


      ' CDate converts UI.DBMinDate for the comparison. A date equal to it is rejected as invalid
      ' even though a value is present.
      If DateIn = CDate(UI.DBMinDate) Then
        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = DescIn + " Is Invalid", .ErrNo = 3002, .ErrSource = "Officer Changes"})
        DateRangeError = True
      End If
      If DateRangeError Then
        DateIsRequired = True
      End If

      Return DateIsRequired

    End Function


    ''' <summary>
    ''' Checks the forename first and checks the surname only when the forename passes, so a bad
    ''' forename hides any surname error in the same call. For example, if the forename fails and
    ''' the surname is blank, one forename error is added and the result is True.
    ''' </summary>
    Public Shared Function NewNameDetailsType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                              ByVal NewNameDetailsTypeIn As NewNameDetailsType) As Boolean
      Dim RetVal As Boolean = False
      With NewNameDetailsTypeIn
        If Not Forenames(ErrListInOut, "Officer's New Forename", .Forename) Then
          If Surname(ErrListInOut, "Officer's New Surname", .Surname) Then
            RetVal = True
          End If
        Else
          RetVal = True
        End If
      End With

      Return RetVal
    End Function
    ''' <summary>
    ''' Validates every previous name in the list (none when it is Nothing); True when any has an error.
    ''' </summary>
    Public Shared Function PreviousNames(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                         ByVal PreviousNamesIn As PreviousNameType()) As Boolean
      PreviousNames = False
      If PreviousNamesIn Is Nothing Then Return False
      For Each PreviousName As PreviousNameType In PreviousNamesIn
        If PreviousNameType(ErrListInOut, PreviousName) Then
          PreviousNames = True
        End If
      Next
    End Function
    ''' <summary>
    ''' Both parts of a previous name are optional, and a part that is Nothing or empty is skipped.
    ''' A present forename goes through Forenames and a present surname through PrevSurname. Both
    ''' checks run, so one name can add two errors.
    ''' </summary>
    Public Shared Function PreviousNameType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                              ByVal NewNameDetailsTypeIn As PreviousNameType) As Boolean
      PreviousNameType = False
      With NewNameDetailsTypeIn
        If Not String.IsNullOrEmpty(.Forename) Then
          If Forenames(ErrListInOut, "Officer's Previous Forename", .Forename) Then
            PreviousNameType = True
          End If
        End If
        If Not String.IsNullOrEmpty(.Surname) Then
          If PrevSurname(ErrListInOut, "Officer's Previous Surname", .Surname) Then
            PreviousNameType = True
          End If
        End If
      End With


    End Function

    ''' <summary>
    ''' Premise and PostTown are always validated; Street, County and Postcode are validated only
    ''' when non-empty. Each label is CallingEntityIn plus a fixed suffix, for example "Residential
    ''' Address " + "Post Town ".
    ''' </summary>
    Public Shared Function AddressBaseType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                           ByVal oAddressBaseTypeIn As AddressBaseType, _
                                           Optional ByVal CallingEntityIn As String = "") As Boolean
      AddressBaseType = False
      With oAddressBaseTypeIn
        If Premise.Validate(ErrListInOut, CallingEntityIn + "Address Line 1 ", .Premise) Then
          AddressBaseType = True
        End If

        If Not String.IsNullOrEmpty(.Street) Then
          If Street.Validate(ErrListInOut, CallingEntityIn + "Address Street ", .Street) Then
            AddressBaseType = True
          End If
        End If


        If PostTown.Validate(ErrListInOut, CallingEntityIn + "Post Town ", .PostTown) Then
          AddressBaseType = True
        End If

        If Not String.IsNullOrEmpty(.County) Then
          If County.Validate(ErrListInOut, CallingEntityIn + "County ", .County) Then
            AddressBaseType = True
          End If
        End If

        If Not String.IsNullOrEmpty(.Postcode) Then
          If Postcode.Validate(ErrListInOut, CallingEntityIn + "Postcode ", .Postcode) Then
            AddressBaseType = True
          End If
        End If


        ' TypeOf checks the runtime type of Item, which holds either the country enum or free
        ' text. A Nothing Item fails this test and goes to the free-text branch.
        If TypeOf oAddressBaseTypeIn.Item Is AddressBaseTypeCountry Then
          If AddressBaseTypeCountry(ErrListInOut, CallingEntityIn, CType(oAddressBaseTypeIn.Item, AddressBaseTypeCountry)) Then
            AddressBaseType = True
          End If
        Else
          ' An empty free-text Item is replaced with a single space on the passed address, so
          ' OtherForeignCountry checks " " rather than an empty string.
          If String.IsNullOrEmpty(oAddressBaseTypeIn.Item) Then
            oAddressBaseTypeIn.Item = " "
          End If

          If OtherForeignCountry(ErrListInOut, CallingEntityIn + "Foreign Country details ", CStr(oAddressBaseTypeIn.Item)) Then
            AddressBaseType = True
          End If
        End If
      End With
    End Function

    ''' <summary>
    ''' Parses a country name into UKAddressTypeCountry and returns its numeric value. Enum.Parse is
    ''' case-sensitive here and throws ArgumentException when no member matches, and a Nothing input
    ''' throws on Replace, so callers must pass a known name.
    ''' </summary>
    Public Shared Function CountryToInt(ByVal StringIn As String) As Integer
      StringIn = StringIn.Replace("-", "") 'we have to remove hyphens as vb can't use them for enumerqtions and it just means CH enumeration can have underscores instead with "UNDEF" is country is unknown
      CountryToInt = DirectCast([Enum].Parse(GetType(UKAddressTypeCountry), StringIn), UKAddressTypeCountry)
    End Function
    ''' <summary>
    ''' Same layout as AddressBaseType but stricter: all five text fields are validated even when
    ''' empty. An empty free-text Item becomes the literal "UNDEF" instead of a space.
    ''' </summary>
    Public Shared Function CompanyAddressType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                          ByVal oCompanyAddressTypeIn As CompanyAddressType, _
                                          Optional ByVal CallingEntityIn As String = "") As Boolean
      CompanyAddressType = False
      With oCompanyAddressTypeIn

        If Premise.Validate(ErrListInOut, CallingEntityIn + "Address Line 1 ", .Premise) Then
          CompanyAddressType = True
        End If

        If Street.Validate(ErrListInOut, CallingEntityIn + "Address Street ", .Street) Then
          CompanyAddressType = True
        End If

        If PostTown.Validate(ErrListInOut, CallingEntityIn + "Post Town ", .PostTown) Then
          CompanyAddressType = True
        End If

        If County.Validate(ErrListInOut, CallingEntityIn + "County ", .County) Then
          CompanyAddressType = True
        End If

        If Postcode.Validate(ErrListInOut, CallingEntityIn + "Postcode ", .Postcode) Then
          CompanyAddressType = True
        End If


        ' As in AddressBaseType, a Nothing Item is not the enum type, so it takes the free-text
        ' path and is given "UNDEF" first.
        If TypeOf oCompanyAddressTypeIn.Item Is AddressBaseTypeCountry Then

          If AddressBaseTypeCountry(ErrListInOut, CallingEntityIn, CType(oCompanyAddressTypeIn.Item, AddressBaseTypeCountry)) Then
            CompanyAddressType = True
          End If
        Else
          If String.IsNullOrEmpty(oCompanyAddressTypeIn.Item) Then
            oCompanyAddressTypeIn.Item = "UNDEF"
          End If

          If OtherForeignCountry(ErrListInOut, CallingEntityIn + "Foreign Country details ", CStr(oCompanyAddressTypeIn.Item)) Then
            CompanyAddressType = True
          End If
        End If
      End With


    End Function


    ''' <summary>
    ''' Walks Items with Step 2, so only even positions are examined; with four entries, idx takes
    ''' the values 0 and 2. An AddressBaseType at those positions is validated with the "Residential
    ''' Address " prefix. A same-as-service-address marker or a Boolean is accepted, and anything
    ''' else adds error 3004. Items must not be Nothing, and an empty list returns False.
    ''' </summary>
    Public Shared Function ResidentialAddressType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                                    ByVal ResidentialAddressTypeIn As ResidentialAddressType) As Boolean
      ResidentialAddressType = False
      For idx = 0 To ResidentialAddressTypeIn.Items.Count - 1 Step 2
        ' A Nothing entry at an even position matches none of the TypeOf tests and falls to the
        ' 3004 branch.
        If TypeOf ResidentialAddressTypeIn.Items(idx) Is AddressBaseType Then
          Dim oAddressBaseTypeTemp As New AddressBaseType
          oAddressBaseTypeTemp = ResidentialAddressTypeIn.Items(idx)
          If AddressBaseType(ErrListInOut, oAddressBaseTypeTemp, "Residential Address ") Then
            ResidentialAddressType = True
          End If
        ElseIf TypeOf ResidentialAddressTypeIn.Items(idx) Is ResidentialAddressTypeSameAsServiceAddress OrElse _
               TypeOf ResidentialAddressTypeIn.Items(idx) Is Boolean Then
          'Fine - Do Nothing
        Else
          ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = "Invalid Residential Address Type", .ErrNo = 3004, .ErrSource = "Officer Changes"})
          ResidentialAddressType = True
        End If

      Next
    End Function


    ''' <summary>
    ''' A CompanyAddressType whose Premise equals CustomerGlobal.RegOfficeText returns False at
    ''' once, without checking its other fields. Any other company address is validated with the
    ''' "Service Address " prefix. A same-as-registered-office marker is accepted, and any other
    ''' Item adds error 3004, the same number used in the residential case.
    ''' </summary>
    Public Shared Function ServiceAddressType(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                ByVal ServiceAddressTypeIn As ServiceAddressType) As Boolean
      ServiceAddressType = False
      ' TypeOf is False for a Nothing Item in both tests, so a missing Item reaches the final
      ' branch and adds error 3004.
      If TypeOf ServiceAddressTypeIn.Item Is CompanyAddressType Then
        Dim oCompanyAddressTypeTemp As New CompanyAddressType
        oCompanyAddressTypeTemp = ServiceAddressTypeIn.Item
        If oCompanyAddressTypeTemp.Premise = CustomerGlobal.RegOfficeText Then
          Exit Function
        Else
          If CompanyAddressType(ErrListInOut, oCompanyAddressTypeTemp, "Service Address ") Then
            ServiceAddressType = True
          End If
        End If
      ElseIf TypeOf ServiceAddressTypeIn.Item Is ServiceAddressTypeSameAsRegisteredOffice Then
        'Fine - Do Nothing
      Else
        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = "Invalid Service Address Type", .ErrNo = 3004, .ErrSource = "Officer Changes"})
        ServiceAddressType = True
      End If

    End Function
    ''' <summary>
    ''' Validates a corporate change. The current name is always checked, while the new name, new
    ''' address and company identification are checked only when present in Change, and Change
    ''' itself must not be Nothing. Every check runs, so all errors are collected in one pass.
    ''' </summary>
    Public Shared Function Validate_CorporateChange(ByRef ErrListInOut As List(Of CompSec_Errors), ByVal oCorporateChangeTypeIn As CorporateChangeType) As Boolean

      Validate_CorporateChange = False
      With oCorporateChangeTypeIn

        'Basic Details
        If CorporateName(ErrListInOut, "Corporate Name", .CorporateName) Then
          Validate_CorporateChange = True
        End If
        ' Only Nothing is excluded here, so an empty string still reaches the name validator and
        ' is reported there.
        If .Change.CorporateName IsNot Nothing Then
          If CorporateName(ErrListInOut, "New Corporate Name", .Change.CorporateName) Then
            Validate_CorporateChange = True
          End If
        End If
        If .Change.Address IsNot Nothing Then
          ' Applies the same rules as CompanyAddressType with the fixed prefix "Officer's
          ' Residential Address ". Every text field is validated even when empty, and an empty
          ' free-text Item becomes a single space.
          With .Change.Address
            Dim PersonText As String = "Officer's Residential Address "
            If Premise.Validate(ErrListInOut, PersonText + "Address Line 1 ", .Premise) Then
              Validate_CorporateChange = True
            End If

            If Street.Validate(ErrListInOut, PersonText + "Address Street ", .Street) Then
              Validate_CorporateChange = True
            End If

            If PostTown.Validate(ErrListInOut, PersonText + "Post Town ", .PostTown) Then
              Validate_CorporateChange = True
            End If

            If County.Validate(ErrListInOut, PersonText + "County ", .County) Then
              Validate_CorporateChange = True
            End If

            If Postcode.Validate(ErrListInOut, PersonText + "Postcode ", .Postcode) Then
              Validate_CorporateChange = True
            End If

            If TypeOf .Item Is AddressBaseTypeCountry Then
              If AddressBaseTypeCountry(ErrListInOut, PersonText, CType(.Item, AddressBaseTypeCountry)) Then
                Validate_CorporateChange = True
              End If
            Else
              If String.IsNullOrEmpty(.Item) Then
                .Item = " "
              End If

              If OtherForeignCountry(ErrListInOut, PersonText + "Foreign Country details ", CStr(.Item)) Then
                Validate_CorporateChange = True
              End If
            End If
          End With
        End If

        ' EEA identification requires both the place and the number. Non-EEA identification makes
        ' the place and number optional but always checks law governed and legal form. An Item of
        ' any other type adds no error.
        If .Change.CompanyIdentification IsNot Nothing Then
          If TypeOf .Change.CompanyIdentification.Item Is CompanyIdentificationEEA Then
            Dim oCompanyIdentificationEEATemp As New CompanyIdentificationEEA
            oCompanyIdentificationEEATemp = DirectCast(.Change.CompanyIdentification.Item, CompanyIdentificationEEA)
            If PlaceRegistered(ErrListInOut, "EEA - Place Registered", oCompanyIdentificationEEATemp.PlaceRegistered) Then
              Validate_CorporateChange = True
            End If
            If RegistrationNumber(ErrListInOut, "EEA - Registration Number", oCompanyIdentificationEEATemp.RegistrationNumber) Then
              Validate_CorporateChange = True
            End If
          ElseIf TypeOf .Change.CompanyIdentification.Item Is CompanyIdentificationNonEEA Then
            Dim oCompanyIdentificationNonEEATemp As New CompanyIdentificationNonEEA
            oCompanyIdentificationNonEEATemp = DirectCast(.Change.CompanyIdentification.Item, CompanyIdentificationNonEEA)
            ' String.IsNullOrEmpty treats Nothing and "" the same, so either one skips this check.
            If Not String.IsNullOrEmpty(oCompanyIdentificationNonEEATemp.PlaceRegistered) Then
              If PlaceRegistered(ErrListInOut, "NON EEA - Place Registered", oCompanyIdentificationNonEEATemp.PlaceRegistered) Then
                Validate_CorporateChange = True
              End If
            End If
            If Not String.IsNullOrEmpty(oCompanyIdentificationNonEEATemp.RegistrationNumber) Then
              If RegistrationNumber(ErrListInOut, "NON EEA - Registration Number", oCompanyIdentificationNonEEATemp.RegistrationNumber) Then
                Validate_CorporateChange = True
              End If
            End If

            If LawGoverned(ErrListInOut, "NON EEA - Law Governed", oCompanyIdentificationNonEEATemp.LawGoverned) Then
              Validate_CorporateChange = True
            End If


            If LegalForm(ErrListInOut, "NON EEA - Legal Form", oCompanyIdentificationNonEEATemp.LegalForm) Then
              Validate_CorporateChange = True
            End If

          End If

        End If
      End With
    End Function

    ''' <summary>
    ''' Mirrors Validate_CorporateChange field for field for a corporate member change, differing
    ''' only in the country branch of the address.
    ''' </summary>
    Public Shared Function Validate_CorporateMemberChange(ByRef ErrListInOut As List(Of CompSec_Errors), ByVal oCorporateMemberChangeTypeIn As CorporateMemberChangeType) As Boolean

      Validate_CorporateMemberChange = False
      With oCorporateMemberChangeTypeIn

        'Basic Details
        If CorporateName(ErrListInOut, "Corporate Name", .CorporateName) Then
          Validate_CorporateMemberChange = True
        End If
        If .Change.CorporateName IsNot Nothing Then
          If CorporateName(ErrListInOut, "New Corporate Name", .Change.CorporateName) Then
            Validate_CorporateMemberChange = True
          End If
        End If
        If .Change.Address IsNot Nothing Then
          With .Change.Address
            Dim PersonText As String = "Officer's Residential Address "
            If Premise.Validate(ErrListInOut, PersonText + "Address Line 1 ", .Premise) Then
              Validate_CorporateMemberChange = True
            End If

            If Street.Validate(ErrListInOut, PersonText + "Address Street ", .Street) Then
              Validate_CorporateMemberChange = True
            End If

            If PostTown.Validate(ErrListInOut, PersonText + "Post Town ", .PostTown) Then
              Validate_CorporateMemberChange = True
            End If

            If County.Validate(ErrListInOut, PersonText + "County ", .County) Then
              Validate_CorporateMemberChange = True
            End If

            If Postcode.Validate(ErrListInOut, PersonText + "Postcode ", .Postcode) Then
              Validate_CorporateMemberChange = True
            End If

            ' Unlike Validate_CorporateChange, an empty free-text Item is passed to
            ' OtherForeignCountry as CStr produces it, with no replacement.
            If TypeOf .Item Is AddressBaseTypeCountry Then
              If AddressBaseTypeCountry(ErrListInOut, PersonText, CType(.Item, AddressBaseTypeCountry)) Then
                Validate_CorporateMemberChange = True
              End If
            ElseIf OtherForeignCountry(ErrListInOut, PersonText + "Foreign Country details ", CStr(.Item)) Then
              Validate_CorporateMemberChange = True
            End If
          End With
        End If
        ' Applies the same EEA and non-EEA rules as the corporate change, with the same labels, so
        ' errors from both methods read alike.
        If .Change.CompanyIdentification IsNot Nothing Then
          If TypeOf .Change.CompanyIdentification.Item Is CompanyIdentificationEEA Then
            Dim oCompanyIdentificationEEATemp As New CompanyIdentificationEEA
            oCompanyIdentificationEEATemp = DirectCast(.Change.CompanyIdentification.Item, CompanyIdentificationEEA)
            If PlaceRegistered(ErrListInOut, "EEA - Place Registered", oCompanyIdentificationEEATemp.PlaceRegistered) Then
              Validate_CorporateMemberChange = True
            End If
            If RegistrationNumber(ErrListInOut, "EEA - Registration Number", oCompanyIdentificationEEATemp.RegistrationNumber) Then
              Validate_CorporateMemberChange = True
            End If
          ElseIf TypeOf .Change.CompanyIdentification.Item Is CompanyIdentificationNonEEA Then
            Dim oCompanyIdentificationNonEEATemp As New CompanyIdentificationNonEEA
            oCompanyIdentificationNonEEATemp = DirectCast(.Change.CompanyIdentification.Item, CompanyIdentificationNonEEA)
            If Not String.IsNullOrEmpty(oCompanyIdentificationNonEEATemp.PlaceRegistered) Then
              If PlaceRegistered(ErrListInOut, "NON EEA - Place Registered", oCompanyIdentificationNonEEATemp.PlaceRegistered) Then
                Validate_CorporateMemberChange = True
              End If
            End If
            If Not String.IsNullOrEmpty(oCompanyIdentificationNonEEATemp.RegistrationNumber) Then
              If RegistrationNumber(ErrListInOut, "NON EEA - Registration Number", oCompanyIdentificationNonEEATemp.RegistrationNumber) Then
                Validate_CorporateMemberChange = True
              End If
            End If
            If LawGoverned(ErrListInOut, "NON EEA - Law Governed", oCompanyIdentificationNonEEATemp.LawGoverned) Then
              Validate_CorporateMemberChange = True
            End If

            If LegalForm(ErrListInOut, "NON EEA - Legal Form", oCompanyIdentificationNonEEATemp.LegalForm) Then
              Validate_CorporateMemberChange = True
            End If

          End If

        End If
      End With
    End Function

    ''' <summary>
    ''' Requires positions 0, 1 and 2 of the array to hold attributes. A missing one adds error
    ''' 3006, 3007 or 3008, and a present one is validated; all three positions are always checked.
    ''' The array must not be Nothing and must have at least three elements, or indexing throws; any
    ''' further elements are ignored.
    ''' </summary>
    Public Shared Function Validate_PersonalAuthentication(ByRef ErrListInOut As List(Of CompSec_Errors), ByVal oPersonalAttributeType_ArrayIn() As PersonalAttributeType) As Boolean

      Validate_PersonalAuthentication = False
      Dim PersonalAttributeType1 As New PersonalAttributeType
      Dim PersonalAttributeType2 As New PersonalAttributeType
      Dim PersonalAttributeType3 As New PersonalAttributeType
      If oPersonalAttributeType_ArrayIn(0) Is Nothing Then
        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = " 1st Personal Authentication Item Is Required", .ErrNo = 3006, .ErrSource = "Officer Changes"})
        Validate_PersonalAuthentication = True
      Else
        PersonalAttributeType1 = oPersonalAttributeType_ArrayIn(0)
        If Validate_PersonalAuthenticationItem(ErrListInOut, PersonalAttributeType1) Then
          Validate_PersonalAuthentication = True
        End If
      End If
      If oPersonalAttributeType_ArrayIn(1) Is Nothing Then
        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = " 2nd Personal Authentication Item Is Required", .ErrNo = 3007, .ErrSource = "Officer Changes"})
        Validate_PersonalAuthentication = True
      Else
        PersonalAttributeType2 = oPersonalAttributeType_ArrayIn(1)
        If Validate_PersonalAuthenticationItem(ErrListInOut, PersonalAttributeType2) Then
          Validate_PersonalAuthentication = True
        End If
      End If
      If oPersonalAttributeType_ArrayIn(2) Is Nothing Then
        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = " 3rd Personal Authentication item Is Required", .ErrNo = 3008, .ErrSource = "Officer Changes"})
        Validate_PersonalAuthentication = True
      Else
        PersonalAttributeType3 = oPersonalAttributeType_ArrayIn(2)
        If Validate_PersonalAuthenticationItem(ErrListInOut, PersonalAttributeType3) Then
          Validate_PersonalAuthentication = True
        End If
      End If
    End Function
    ''' <summary>
    ''' Checks one authentication item. The attribute must be a declared
    ''' PersonalAttributeTypePersonalAttribute member, and PersonalData must be present, pass
    ''' nonEmptyOtherDataString and then pass MinMaxTest. The attribute check and the data check
    ''' both run and share ErrNo 3009, so one item can add two 3009 errors.
    ''' </summary>
    Public Shared Function Validate_PersonalAuthenticationItem(ByRef ErrListInOut As List(Of CompSec_Errors), ByVal PersonalAttributeTypeIn As PersonalAttributeType) As Boolean
      Validate_PersonalAuthenticationItem = False
      If Not [Enum].IsDefined(GetType(PersonalAttributeTypePersonalAttribute), PersonalAttributeTypeIn.PersonalAttribute) Then
        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = " Personal Authentication Error: Invalid Personal Attribute code", .ErrNo = 3009, .ErrSource = "Officer Changes"})
        Validate_PersonalAuthenticationItem = True
      End If
      ' The emptiness test runs before the character validator, so an empty value gets this
      ' message rather than whatever that validator would report.
      If String.IsNullOrEmpty(PersonalAttributeTypeIn.PersonalData) Then
        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = " Personal Authentication Error: Empty Personal data Item", .ErrNo = 3009, .ErrSource = "Officer Changes"})
        Validate_PersonalAuthenticationItem = True
      Else
        If nonEmptyOtherDataString.Validate(ErrListInOut, PersonalAttributeTypeIn.PersonalData, "Personal Authentication: Personal data Item") Then
          Validate_PersonalAuthenticationItem = True
        Else
          Dim MinLength As Integer = 3
          Dim MaxLength As Integer = 3
          ' MinLength and MaxLength are both 3, so the data must meet a bound of 3 on both sides.
          If MinMaxTest(ErrListInOut, PersonalAttributeTypeIn.PersonalData, "Personal Authentication: Personal data Item", MinLength, MaxLength) Then
            Validate_PersonalAuthenticationItem = True
          End If
        End If

      End If
    End Function
  End Class
End Namespace
