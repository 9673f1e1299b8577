' Wraps one RecordType value that XmlSerializer reads from, and writes to, a RecordType element of
' the SAIL records.
Namespace CHFilerClasses

    ''' <summary>
    ''' One record the downloaded company keeps at its SAIL address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class CompanyDataSailRecords

        ''' <summary>
        ''' Until it is set, this holds CHARGEEWNI, the first RecordType member (0), and that is
        ''' what would be written.
        ''' </summary>
        Private recordTypeField As RecordType

        Public Property RecordType() As RecordType
            Get
                Return Me.recordTypeField
            End Get
            Set(ByVal value As RecordType)
                Me.recordTypeField = value
            End Set
        End Property
    End Class

End Namespace
