Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace CHOutputClasses

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=false)>  _
    Public Enum AppointmentType

        DIR

        SEC

        NOMDIR

        NOMSEC

        LLPMEM

        LLPDMEM

        LLPGPART

        LLPPART

        EEIGMAN

        PERSAUTHA

        PERSAUTHR

        PERSAUTHRA

        CICMAN

        RECMAN

        FACTOR
    End Enum
End Namespace
