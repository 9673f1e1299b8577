' Records one share transfer, a date and a share count, as an anonymous XML type nested inside a
' shareholding's Transfers element.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace CHFilerClasses
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://xmlgw.companieshouse.gov.uk")>  _
Partial Public Class AnnualReturnShareholdingsTransfers
    
    Private dateOfTransferField As Date
    
    Private numberSharesTransferredField As String
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
    Public Property DateOfTransfer() As Date
        Get
            ' The date DataType makes the serializer write only the calendar part, for example
            ' 2010-03-31, and drop any time. As a value type it is never null, and when unset it
            ' holds Date's default.
            Return Me.dateOfTransferField
        End Get
        Set
            Me.dateOfTransferField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
    Public Property NumberSharesTransferred() As String
        Get
            ' Tagged integer but kept as a string, so its text is passed through unparsed.
            Return Me.numberSharesTransferredField
        End Get
        Set
            Me.numberSharesTransferredField = value
        End Set
    End Property
End Class
End Namespace
