Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Xml.Serialization
Imports CompanySecretary_APP.General

Namespace CHFilerClasses

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
     System.Xml.Serialization.XmlRootAttribute("ChangeRegisteredOfficeAddress", [Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class ChangeRegisteredOfficeAddressType
        Implements ITransportable

        Private addressField As UKAddressType

        '''<remarks/>
        Public Property Address() As UKAddressType
            Get
                Return Me.addressField
            End Get
            Set(ByVal value As UKAddressType)
                Me.addressField = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
            Me.schemaLocation = Versions_xsd.RegAddressChange
        End Sub

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public schemaLocation As String

        Function Create_XML(ByRef ErrListIn As List(Of CompSec_Errors), ByVal PathIn As String, ByVal CH_FilerFields As Generic.Dictionary(Of String, Object), Optional ByRef ReturnedSubmissionNo As String = "", Optional ByVal AdditionalInformationIn As System.Xml.XmlElement = Nothing, Optional ByVal DocumentArrayIn() As CHFormClasses.FormSubmissionDocument = Nothing, Optional ByVal UseThisRefNoIn As String = "") As Boolean Implements ITransportable.Create_XML

            Dim ReturnErrVal As Boolean = False
            Dim RegAddress As New UKAddressType

            If GetSetting("cm+", "controls", "ShowSchema", "0") = "1" Then
                MessageBox.Show(Me.schemaLocation)
            End If

            If Me.Address.Validate_UKAddress(ErrListIn, Me.Address) = True Then
                ReturnErrVal = True
                Return ReturnErrVal
            End If

            Dim RegOfficeNode As XmlElement = Helpers.SerializeInMemory(Me)
            Dim FormSubmissionNode As System.Xml.XmlElement = Nothing

            Dim CH_FilerFormSubmission As New CHFormClasses.FormSubmission
            If CH_FilerFormSubmission.Create_XML(ErrListIn, RegOfficeNode, FormSubmissionNode, "ChangeRegisteredOfficeAddress", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, "", "") = True Then
                ReturnErrVal = True
            End If

            Dim _CHFilerGov As New CHGovClasses.GovTalkMessage
            If _CHFilerGov.Create_XML(ErrListIn, PathIn, "ChangeRegisteredOfficeAddress", FormSubmissionNode, CustomerGlobal.SenderID_GeneralFiles, CustomerGlobal.Password_GeneralFiles, "", UseThisRefNoIn) = True Then
                ReturnErrVal = True
            End If

            Return ReturnErrVal
        End Function

    End Class
End Namespace
