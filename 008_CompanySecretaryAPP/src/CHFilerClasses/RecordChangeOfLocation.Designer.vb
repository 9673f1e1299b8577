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
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk"), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://xmlgw.companieshouse.gov.uk", IsNullable:=False)> _
    Public Class RecordChangeOfLocation
        Inherits AddressType
        Implements ITransportable

        Private itemsField() As Object

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("MoveToRegisteredOffice", GetType(RecordChangeOfLocationMoveToRegisteredOffice)), _
         System.Xml.Serialization.XmlElementAttribute("MoveToSAILAddress", GetType(RecordChangeOfLocationMoveToSAILAddress)), _
         System.Xml.Serialization.XmlElementAttribute("RegisterList", GetType(RegisterList)), _
         System.Xml.Serialization.XmlElementAttribute("RemoveSAILAddressInd", GetType(Boolean))> _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value As Object())
                Me.itemsField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public schemaLocation As String

        Public Sub New()
            MyBase.New()
            Me.schemaLocation = Versions_xsd.SailRecords
            If PMUseTestGateway = True Then
                Me.schemaLocation = Versions_xsd.SailRecords_Beta
            Else
                Me.schemaLocation = Versions_xsd.SailRecords
            End If

        End Sub

        Function Create_XML(ByRef ErrListIn As List(Of CompSec_Errors), ByVal PathIn As String, ByVal CH_FilerFields As Generic.Dictionary(Of String, Object), Optional ByRef ReturnedSubmissionNo As String = "", Optional ByVal AdditionalInformationIn As System.Xml.XmlElement = Nothing, Optional ByVal DocumentArrayIn() As CHFormClasses.FormSubmissionDocument = Nothing, Optional ByVal UseThisRefNoIn As String = "") As Boolean Implements ITransportable.Create_XML

            Dim ReturnedErrVal As Boolean = False

            Dim SailLocationNode As XmlElement = Helpers.SerializeInMemory(Me)
            Dim FormSubmissionNode As System.Xml.XmlElement = Nothing

            Dim CH_FilerFormSubmission As New CHFormClasses.FormSubmission
            If CH_FilerFormSubmission.Create_XML(ErrListIn, SailLocationNode, FormSubmissionNode, "RecordChangeOfLocation", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, "", "") = True Then
                ReturnedErrVal = True
            End If

            Dim _CHFilerGov As New CHGovClasses.GovTalkMessage
            If _CHFilerGov.Create_XML(ErrListIn, PathIn, "RecordChangeOfLocation", FormSubmissionNode, CustomerGlobal.SenderID_GeneralFiles, CustomerGlobal.Password_GeneralFiles, "", UseThisRefNoIn) = True Then
                ReturnedErrVal = True
            End If

            Return ReturnedErrVal
        End Function

    End Class
End Namespace
