Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace CHGovClasses

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")>  _
    Public Enum GovTalkMessageGovTalkDetailsGatewayValidationProcessed

        no

        yes
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")>  _
    Public Enum GovTalkMessageGovTalkDetailsGatewayValidationResult

        pass

        fail
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")>  _
    Public Enum GovTalkMessageHeaderMessageDetailsFunction

        list

        read

        delete

        add

        submit
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")>  _
    Public Enum GovTalkMessageHeaderMessageDetailsQualifier

        request

        acknowledgement

        response

        poll

        [error]
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")>  _
    Public Enum GovTalkMessageHeaderMessageDetailsTransformation

        XML

        HTML

        text
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")>  _
    Public Enum IDAuthenticationAuthenticationMethod

        clear

        CHMD5

        W3Csigned
    End Enum

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.govtalk.gov.uk/CM/envelope", IncludeInSchema:=false)>  _
    Public Enum ItemChoiceType

        Name

        URI
    End Enum
End Namespace
