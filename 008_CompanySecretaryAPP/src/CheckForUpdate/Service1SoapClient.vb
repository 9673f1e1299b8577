' Client-side proxy for a SOAP web service, built on the WCF ClientBase class. The constructors
' only decide how the channel is configured: from the application's endpoint configuration, from a
' named configuration with an optional address override, or from an explicit binding and address.
' Each service method forwards its arguments unchanged to the channel, which sends the request and
' returns the reply as is. Nothing here validates arguments, retries or handles errors, so
' communication and service faults reach the caller as exceptions.
Option Strict On
Option Explicit On


Namespace CheckForUpdate
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these forwarding members, so breakpoints
    ''' are better set in calling code.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Service1SoapClient
        Inherits System.ServiceModel.ClientBase(Of CompanySecretary_APP.CheckForUpdate.Service1Soap)
        Implements CompanySecretary_APP.CheckForUpdate.Service1Soap
        
        ''' <summary>
        ''' Takes the endpoint for the Service1Soap contract from the application configuration, so
        ''' that configuration must define exactly one such endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The name selects one endpoint element when the configuration holds several for this
        ''' contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The binding comes from the named configuration, while the string address replaces the
        ''' configured address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file, since binding and address are both given in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Like every member below, it relies on ClientBase opening the channel on first use, so no
        ''' explicit Open call is needed before this.
        ''' </summary>
        Public Function GetCustId() As Integer Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.GetCustId
            Return MyBase.Channel.GetCustId
        End Function
        
        Public Function GetProductList() As String Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.GetProductList
            Return MyBase.Channel.GetProductList
        End Function
        
        Public Function GetActIdPassword() As String Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.GetActIdPassword
            Return MyBase.Channel.GetActIdPassword
        End Function
        
        ''' <summary>
        ''' Returns nothing, so the caller gets no result from this call.
        ''' </summary>
        Public Sub RegSB(ByVal strCmd As String) Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.RegSB
            MyBase.Channel.RegSB(strCmd)
        End Sub
        
        ''' <summary>
        ''' The Boolean from the service is passed back untouched, and all five arguments go as
        ''' plain strings.
        ''' </summary>
        Public Function ReportBugtoLanviria(ByVal scustid As String, ByVal sBug As String, ByVal sProduct As String, ByVal sversion As String, ByVal sdetails As String) As Boolean Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.ReportBugtoLanviria
            Return MyBase.Channel.ReportBugtoLanviria(scustid, sBug, sProduct, sversion, sdetails)
        End Function
        
        Public Function DisableProduct(ByVal strActId As String, ByVal strSerialNo As String) As Boolean Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.DisableProduct
            Return MyBase.Channel.DisableProduct(strActId, strSerialNo)
        End Function
        
        Public Function ConfirmRegistration(ByVal strSerialNo As String, ByVal strPin As String, ByVal strExpireDate As String, ByVal strActivationKey As String) As Boolean Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.ConfirmRegistration
            Return MyBase.Channel.ConfirmRegistration(strSerialNo, strPin, strExpireDate, strActivationKey)
        End Function
        
        Public Function GetDisabledProducts(ByVal strActId As String, ByVal strRegPassword As String) As String Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.GetDisabledProducts
            Return MyBase.Channel.GetDisabledProducts(strActId, strRegPassword)
        End Function
        
        Public Function GetBuildNumbers() As String Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.GetBuildNumbers
            Return MyBase.Channel.GetBuildNumbers
        End Function
        
        ''' <summary>
        ''' The year travels as text, so any format checking is up to the caller or the service.
        ''' </summary>
        Public Function GetRegistrationDetails(ByVal strActId As String, ByVal strPinNumber As String, ByVal strRegPassword As String, ByVal strYear As String) As String Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.GetRegistrationDetails
            Return MyBase.Channel.GetRegistrationDetails(strActId, strPinNumber, strRegPassword, strYear)
        End Function
        
        Public Function Register(ByVal strActId As String, ByVal strSerialNo As String, ByVal strPinNumber As String, ByVal strAppDesc As String) As String Implements CompanySecretary_APP.CheckForUpdate.Service1Soap.Register
            Return MyBase.Channel.Register(strActId, strSerialNo, strPinNumber, strAppDesc)
        End Function
    End Class
End Namespace
