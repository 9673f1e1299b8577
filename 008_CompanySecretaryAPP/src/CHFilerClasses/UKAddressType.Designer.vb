Option Strict Off
Option Explicit On

Imports System.Xml.Serialization
Imports CompanySecretary_APP.General

Namespace CHFilerClasses
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk")>  _
Public Class UKAddressType
    
    Private premiseField As String = ""
    
    Private streetField As String = ""
    
    Private thoroughfareField As String = ""
    
    Private postTownField As String = ""
    
    Private countyField As String = ""
    
    Private countryField As UKAddressTypeCountry
    
    Private postcodeField As String = ""
    
    Private careofNameField As String = ""
    
    Private poBoxField As String = ""
    
    '''<remarks/>
    Public Property Premise() As String
        Get
            Return Me.premiseField
        End Get
        Set
            Me.premiseField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Street() As String
        Get
            Return Me.streetField
        End Get
        Set
            Me.streetField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Thoroughfare() As String
        Get
            Return Me.thoroughfareField
        End Get
        Set
            Me.thoroughfareField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PostTown() As String
        Get
            Return Me.postTownField
        End Get
        Set
            Me.postTownField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property County() As String
        Get
            Return Me.countyField
        End Get
        Set
            Me.countyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Country() As UKAddressTypeCountry
        Get
            Return Me.countryField
        End Get
        Set
            Me.countryField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property Postcode() As String
        Get
            Return Me.postcodeField
        End Get
        Set
            Me.postcodeField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property CareofName() As String
        Get
            Return Me.careofNameField
        End Get
        Set
            Me.careofNameField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property PoBox() As String
        Get
            Return Me.poBoxField
        End Get
        Set
            Me.poBoxField = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        'Prevents NAME field appearing on Filer submission
        Return "UKAddressType"
    End Function

    Public Function Validate_UKAddress(ByRef ErrListIn As List(Of CompSec_Errors), ByRef UKAddressIn As UKAddressType) As Boolean

        Dim NewUKAddress As New UKAddressType
        Dim ReturnedErrVal As Boolean = False

        With UKAddressIn
            If CHFilerClasses.Premise.Validate(ErrListIn, "Premise", .Premise) = True Then
                ReturnedErrVal = True
            End If

            If String.IsNullOrEmpty(.Street) = False Then
                If CHFilerClasses.Street.Validate(ErrListIn, "Street", .Street) = True Then
                    ReturnedErrVal = True
                End If
            End If

            If String.IsNullOrEmpty(.Thoroughfare) = False Then
                If CHFilerClasses.Thoroughfare.Validate(ErrListIn, "Thoroughfare", .Thoroughfare) = True Then
                    ReturnedErrVal = True
                End If
            End If

            If CHFilerClasses.PostTown.Validate(ErrListIn, "PostTown", .PostTown) = True Then
                ReturnedErrVal = True
            End If

            If String.IsNullOrEmpty(.County) = False Then
                If CHFilerClasses.County.Validate(ErrListIn, "County", .County) = True Then
                    ReturnedErrVal = True
                End If
            End If

            If String.IsNullOrEmpty(.Postcode) = False Then
                If CHFilerClasses.Postcode.Validate(ErrListIn, "Postcode", .Postcode) = True Then
                    ReturnedErrVal = True
                End If
            End If

            If String.IsNullOrEmpty(.CareofName) = False Then
                If CHFilerClasses.CareofName.Validate(ErrListIn, "Care of Name", .CareofName) = True Then
                    ReturnedErrVal = True
                End If
            End If

            If String.IsNullOrEmpty(.PoBox) = False Then
                If CHFilerClasses.PoBox.Validate(ErrListIn, "Po Box", .PoBox) = True Then
                    ReturnedErrVal = True
                End If
            End If

            NewUKAddress.Premise = UKAddressIn.Premise
            NewUKAddress.PostTown = UKAddressIn.PostTown
            NewUKAddress.Country = UKAddressIn.Country
            'OPTIONAL
            If String.IsNullOrEmpty(.Street) = False Then _
            NewUKAddress.Street = UKAddressIn.Street
            If String.IsNullOrEmpty(.Thoroughfare) = False Then _
                NewUKAddress.Thoroughfare = UKAddressIn.Thoroughfare
            If String.IsNullOrEmpty(.County) = False Then _
                NewUKAddress.County = UKAddressIn.County
            If String.IsNullOrEmpty(.Postcode) = False Then _
                NewUKAddress.Postcode = UKAddressIn.Postcode
            If String.IsNullOrEmpty(.CareofName) = False Then _
                NewUKAddress.CareofName = UKAddressIn.CareofName
            If String.IsNullOrEmpty(.PoBox) = False Then _
                NewUKAddress.PoBox = UKAddressIn.PoBox

        End With

        If CustomerGlobal.EmptyTagsExist = False Then
            UKAddressIn = NewUKAddress
        End If

        Return ReturnedErrVal
    End Function

End Class
End Namespace
