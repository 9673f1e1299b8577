' Declares the client-side contract for a SOAP web service that handles customer ids, product
' lists, registration, activation, disabled products, build numbers and bug reports. WCF builds a
' proxy or channel from this interface, so each call becomes a SOAP request whose action is the
' operation's Action string under the contract namespace. Every operation uses XmlSerializer
' formatting with SupportFaults set, so SOAP faults from the service reach the caller as
' exceptions.
Namespace CheckForUpdate

    ''' <summary>
    ''' ConfigurationName must match the contract named on the client endpoint in the application
    ''' configuration, or WCF cannot find the binding and address for this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://tempuri.org/WebServiceRegistration/Service1", ConfigurationName:="CheckForUpdate.Service1Soap")>  _
    Public Interface Service1Soap

        ''' <summary>
        ''' The Action must equal the server's SOAP action exactly. ReplyAction "*" means the reply
        ''' action is not fixed to a specific value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/GetCustId", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetCustId() As Integer

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/GetProductList", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetProductList() As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/GetActIdPassword", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetActIdPassword() As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/RegSB", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Sub RegSB(ByVal strCmd As String)

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/ReportBugtoLanviria", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ReportBugtoLanviria(ByVal scustid As String, ByVal sBug As String, ByVal sProduct As String, ByVal sversion As String, ByVal sdetails As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/DisableProduct", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function DisableProduct(ByVal strActId As String, ByVal strSerialNo As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/ConfirmRegistration", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ConfirmRegistration(ByVal strSerialNo As String, ByVal strPin As String, ByVal strExpireDate As String, ByVal strActivationKey As String) As Boolean

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/GetDisabledProducts", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetDisabledProducts(ByVal strActId As String, ByVal strRegPassword As String) As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/GetBuildNumbers", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetBuildNumbers() As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/GetRegistrationDetails", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetRegistrationDetails(ByVal strActId As String, ByVal strPinNumber As String, ByVal strRegPassword As String, ByVal strYear As String) As String

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/WebServiceRegistration/Service1/Register", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Register(ByVal strActId As String, ByVal strSerialNo As String, ByVal strPinNumber As String, ByVal strAppDesc As String) As String
    End Interface

End Namespace
