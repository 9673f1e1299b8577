Imports System.Xml.Serialization

Namespace CHOutputClasses

    ''' <summary>
    ''' The root has an empty namespace, so the request element is written with no namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
    Public Class CompanyDetailsRequest

        Private companyNumberField As String

        Private giveMortTotalsField As Boolean

        Private giveMortTotalsFieldSpecified As Boolean

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Returns True for a company number of an invalid format, and otherwise whatever the
        ''' message wrapper reports. Errors found go to ErrListIn.
        ''' </summary>
        Public Function Create_Request_XML(ByRef ErrListIn As List(Of General.CompSec_Errors), ByVal PathIn As String, ByVal CompanyNumberIn As String) As String

            Dim Err As Boolean = False

            Dim CompanyPrefix As String = ""
            Dim CompanyNumberAsString As String = 0
            Dim ErrorMessage As String = ""
            Dim fmt As String
            Dim el As Xml.XmlElement
            ' The converter is used only to reject bad input. Its padded result is discarded
            ' below.
            fmt = CompanyNumberIn
            'Just returns number without the prefix if user left it out otherwise returns uppercase prefix and number with zero padding
            fmt = General.Helpers.CompanyPrefixConverter(fmt, CompanyPrefix, CompanyNumberAsString, ErrorMessage)

            ' An invalid prefix is listed and stops the method before anything is serialized or saved.
            If CompanyPrefix = "INVALID" Then
                ErrListIn.Add(New General.CompSec_Errors With {.ErrMessage = "Company Number invalid registration number format",
                                                               .ErrSource = "CompanyDetailsRequest.Create_Request_XML"})
                Return True
            End If

            CompanyNumberAsString = CompanyNumberIn 'We do not pad with zeros for this
            Me.CompanyNumber = CompanyNumberAsString

            ' Serialized after CompanyNumber is set. GiveMortTotalsSpecified is False, so
            ' GiveMortTotals is left out.
            el = General.Helpers.SerializeInMemory(Me)

            'Create the message wrapper and save it
            Dim re As New CHGovClasses.GovTalkMessage         'Serialize request to External XML file

            ' "CompanyDetails" becomes the message Class. It has 14 characters, inside the 4 to 32
            ' range that Class_ checks.
            Err = re.Create_XML(ErrListIn, PathIn, "CompanyDetails", el, General.CustomerGlobal.SenderID_GeneralFiles, General.CustomerGlobal.Password_GeneralFiles, "", "")

            Return Err

        End Function

        Public Property CompanyNumber() As String
            Get
                Return Me.companyNumberField
            End Get
            Set(ByVal value As String)
                Me.companyNumberField = value
            End Set
        End Property

        Public Property GiveMortTotals() As Boolean
            Get
                Return Me.giveMortTotalsField
            End Get
            Set(ByVal value As Boolean)
                Me.giveMortTotalsField = value
            End Set
        End Property

        ''' <summary>
        ''' GiveMortTotals is written only when this is True. Create_Request_XML never sets it.
        ''' </summary>
        <XmlIgnoreAttribute()> _
        Public Property GiveMortTotalsSpecified() As Boolean
            Get
                Return Me.giveMortTotalsFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.giveMortTotalsFieldSpecified = value
            End Set
        End Property
    End Class
End Namespace
