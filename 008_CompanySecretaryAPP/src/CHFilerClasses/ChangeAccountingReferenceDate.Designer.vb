Option Strict Off
Option Explicit On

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
    Public Class ChangeAccountingReferenceDate
        Implements ITransportable

        Private accountRefDateField As Date

        Private changeToPeriodField As ChangeAccountingReferenceDateChangeToPeriod

        Private amendedAccountRefDateField As Date

        Private fiveYearExtensionDetailsField As ChangeAccountingReferenceDateFiveYearExtensionDetails

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property AccountRefDate() As Date
            Get
                Return Me.accountRefDateField
            End Get
            Set(ByVal value As Date)
                Me.accountRefDateField = value
            End Set
        End Property

        Public Property ChangeToPeriod() As ChangeAccountingReferenceDateChangeToPeriod
            Get
                Return Me.changeToPeriodField
            End Get
            Set(ByVal value As ChangeAccountingReferenceDateChangeToPeriod)
                Me.changeToPeriodField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public Property AmendedAccountRefDate() As Date
            Get
                Return Me.amendedAccountRefDateField
            End Get
            Set(ByVal value As Date)
                Me.amendedAccountRefDateField = value
            End Set
        End Property

        Public Property FiveYearExtensionDetails() As ChangeAccountingReferenceDateFiveYearExtensionDetails
            Get
                Return Me.fiveYearExtensionDetailsField
            End Get
            Set(ByVal value As ChangeAccountingReferenceDateFiveYearExtensionDetails)
                Me.fiveYearExtensionDetailsField = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
            Me.schemaLocation = Versions_xsd.AC_RefDateChange
        End Sub

        <System.Xml.Serialization.XmlAttributeAttribute(AttributeName:="schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")> _
        Public schemaLocation As String

        Function Create_XML(ByRef ErrListIn As List(Of CompSec_Errors), ByVal PathIn As String, ByVal CH_FilerFields As Generic.Dictionary(Of String, Object), Optional ByRef ReturnedSubmissionNo As String = "", Optional ByVal AdditionalInformationIn As System.Xml.XmlElement = Nothing, Optional ByVal DocumentArrayIn() As CHFormClasses.FormSubmissionDocument = Nothing, Optional ByVal UseThisRefNoIn As String = "") As Boolean Implements ITransportable.Create_XML

            Dim ReturnedErrVal As Boolean = False

            If GetSetting("cm+", "controls", "ShowSchema", "0") = "1" Then
                MessageBox.Show(Me.schemaLocation)
            End If

            Dim ChangeAccount_RefDate As Xml.XmlElement = Helpers.SerializeInMemory(Me)
            Dim FormSubmissionNode As System.Xml.XmlElement = Nothing

            Dim CH_FilerFormSubmission As New CHFormClasses.FormSubmission
            If CH_FilerFormSubmission.Create_XML(ErrListIn, ChangeAccount_RefDate, FormSubmissionNode, "ChangeAccountingReferenceDate", ReturnedSubmissionNo, AdditionalInformationIn, DocumentArrayIn, "", "") = True Then
                ReturnedErrVal = True
            End If

            Dim _CHFilerGov As New CHGovClasses.GovTalkMessage
            If _CHFilerGov.Create_XML(ErrListIn, PathIn, "ChangeAccountingReferenceDate", FormSubmissionNode, CustomerGlobal.SenderID_GeneralFiles, CustomerGlobal.Password_GeneralFiles, "", UseThisRefNoIn) = True Then
                ReturnedErrVal = True
            End If

            Return ReturnedErrVal
        End Function
    End Class
End Namespace
