Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace OpenspaceService1
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Enum InformationMode
        
        '''<remarks/>
        Client
        
        '''<remarks/>
        Accountant
        
        '''<remarks/>
        eApproval
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Enum NotificationType
        
        '''<remarks/>
        eapproval
        
        '''<remarks/>
        eChecklist
        
        '''<remarks/>
        general
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Enum UploadType
        
        '''<remarks/>
        File
        
        '''<remarks/>
        Approval
        
        '''<remarks/>
        Checklist
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Enum Vendor
        
        '''<remarks/>
        IAS
        
        '''<remarks/>
        INVU
        
        '''<remarks/>
        OpenTax
        
        '''<remarks/>
        KashFlow
        
        '''<remarks/>
        OpenSpace
        
        '''<remarks/>
        LanviRia
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Enum clientOverideEmail
        
        '''<remarks/>
        Ignore
        
        '''<remarks/>
        Send
        
        '''<remarks/>
        DontSend
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.datacontract.org/2004/07/Brarozo.OpenSpace.Models.External.ECheckListTax")>  _
    Public Enum eChecklistStatus
        
        '''<remarks/>
        NotStarted
        
        '''<remarks/>
        InProgress
        
        '''<remarks/>
        Locked
        
        '''<remarks/>
        Submitted
        
        '''<remarks/>
        NotFound
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://schemas.datacontract.org/2004/07/BRAROZO.DF.Lib.Contracts")>  _
    Public Enum eChecklistStatusFromPS
        
        '''<remarks/>
        [Default]
        
        '''<remarks/>
        Locked
        
        '''<remarks/>
        Submitted
    End Enum
    
End Namespace
