''' <summary>
''' The program reads no value of this type: the CompanyDetails reply it maps leaves the element out.
''' In the root namespace, so CHOutputClasses and CHFilerClasses both see the one type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
 System.SerializableAttribute(), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="")> _
Public Enum MortgageInd
    [true]
End Enum
