' XmlSerializer writes each string of Items under the element name held at the same index of
' ItemsElementName. On reading it fills both arrays together, and the properties only pass the
' arrays in and out.
Imports System.Xml.Serialization

Namespace CHFilerClasses

    ''' <summary>
    ''' A shareholder's name: either one AmalgamatedName or a Surname and a Forename. Items and
    ''' ItemsElementName work as a pair, entry i of ItemsElementName naming the element of entry i.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://xmlgw.companieshouse.gov.uk")> _
    Public Class AnnualReturnShareholdingsShareholdersName

        ''' <summary>
        ''' Keep this array and itemsElementNameField the same length and set them as a pair.
        ''' </summary>
        Private itemsField() As String

        Private itemsElementNameField() As ItemsChoiceType1

        ''' <summary>
        ''' Only these three element names are accepted. Reading a Surname and then a Forename puts
        ''' ItemsChoiceType1.Surname and then .Forename into ItemsElementName.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AmalgamatedName", GetType(String)), _
         System.Xml.Serialization.XmlElementAttribute("Forename", GetType(String)), _
         System.Xml.Serialization.XmlElementAttribute("Surname", GetType(String)), _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")> _
        Public Property Items() As String()
            Get
                ' Returns the stored array itself, so editing its entries edits this name.
                Return Me.itemsField
            End Get
            Set(ByVal value As String())
                Me.itemsField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps this array out of the XML; it serves only to name the Items elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ItemsElementName"), _
         System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ItemsElementName() As ItemsChoiceType1()
            Get
                Return Me.itemsElementNameField
            End Get
            Set(ByVal value As ItemsChoiceType1())
                Me.itemsElementNameField = value
            End Set
        End Property
    End Class

End Namespace
