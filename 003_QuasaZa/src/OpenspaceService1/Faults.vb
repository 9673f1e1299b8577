' Supplies one empty class per fault the service can return, all built on DFFaultDetail, whose
' single problemField holds the text. No subclass adds a member; each differs only in its type
' name, which becomes its contract name, so the class alone tells which fault arrived. The base
' and every subclass put the same namespace on both the DataContract and the XmlType attribute, so
' either serializer finds problemField in the same place.
Option Strict On
Option Explicit On


' The fault details the file service's operations declare (FaultContract). Each carries the problem
' text in its problemField element, which clsFaultAndExceptionManager.FaultHandler reads; the fault's
' type tells the handler which message to show. They are data contracts as well: Mono's WCF client
' reads a typed fault's detail with the DataContractSerializer, whatever the contract's format.
Namespace OpenspaceService1
    
    ''' <summary>The problem text every fault detail carries.</summary>
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public MustInherit Class DFFaultDetail
        
        ''' <summary>
        ''' Neither attribute sets a name, so both serializers use the field's own name,
        ''' problemField, as the element name, and renaming the field renames the element.
        ''' IsRequired is left off, so a detail without this element still reads and the field stays
        ''' Nothing, as it also does when the element is marked nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=0),  _
         System.Runtime.Serialization.DataMemberAttribute()>  _
        Public problemField As String
    End Class
    
    ''' <summary>
    ''' With no Name on DataContract or XmlType, the contract name is the class name itself; a
    ''' declared fault is matched by that name and namespace, so renaming the class breaks the
    ''' match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class AttachUserFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' It inherits problemField from the base, so an instance is read and written as a
    ''' CreateCompanyFault element holding only that one child.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class CreateCompanyFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' It has no constructor of its own, so the implicit public one leaves problemField Nothing
    ''' until it is assigned or filled from a received detail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFAccountDisabledFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' The name lacks the Fault suffix that most of its siblings carry, but it must stay spelled
    ''' exactly so, because matching is by name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFClientNotExist
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' It carries nothing beyond its siblings, so a type test or a typed catch is the only way to
    ''' tell it apart from them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFDefaultFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Because the detail types share only the base field, any member added here needs the same
    ''' DataMember and XmlElement pair the base uses for both serializers to see it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFDocumentNotRelatedFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Any new fault the service declares needs a class shaped like this one: derived from
    ''' DFFaultDetail, with both attributes and the same Faults namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFFileDoesNotExistFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Its namespace ends in Faults, while the data contracts use a Contracts namespace; moving it
    ''' into the Contracts namespace would stop it matching.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFFileNotLinkedToAccount
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Being public with an implicit public constructor, it can also be created and filled by local
    ''' code that builds or tests faults.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFFileSizeNotValid
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Deriving from a MustInherit data contract makes the base's contract part of this one, so
    ''' problemField is written in the base's namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFFileTypeNotSupported
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Unlike the contract types in DataContracts.vb it has no Serializable attribute; the
    ''' DataContract attribute alone governs how the DataContractSerializer handles it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFNoPermissionToDelete
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Neither this class nor the base overrides Equals, so two details of this type compare by
    ''' reference; compare their problemField text to test for the same content.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFNoUsersSetForClient
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over code in this class; since the class has
    ''' none, the attribute has no effect until members are added.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFNotificationFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' DesignerCategory "code" makes the IDE open this class in the code editor rather than on a
    ''' designer surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFPermissionFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' The XmlType attribute lets the XmlSerializer also read a detail as this type, with
    ''' problemField as its one element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFStorageFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Reading the text needs no cast beyond DFFaultDetail, so code that only wants problemField
    ''' can treat this type and every sibling alike.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class DFUserInvalid
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Matching on the contract name is case-sensitive, so the capital S in this class name must
    ''' stay as it is.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class OpenSpaceExceptionFault
        Inherits DFFaultDetail
    End Class
    
    ''' <summary>
    ''' Like the rest it is data only; whatever happens when it arrives is decided by the code that
    ''' catches the fault.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Faults")>  _
    Public Class ServiceDownFault
        Inherits DFFaultDetail
    End Class
End Namespace
