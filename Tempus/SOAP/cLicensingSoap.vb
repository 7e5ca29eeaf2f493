' Defines a WCF service contract for a SOAP service whose two operations each send one request
' message and return one response message; ConfigurationName is the contract name that endpoint
' configuration must use to bind to it.
Option Strict Off
Option Explicit On


Namespace SOAP
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="SOAP.cLicensingSoap")>  _
    Public Interface cLicensingSoap
        
        ''' <summary>
        ''' Each call is sent with this SOAP action; the ReplyAction of "*" means no specific reply
        ''' action is required.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/GetCertificate", ReplyAction:="*")>  _
        Function GetCertificate(ByVal request As GetCertificateRequest) As GetCertificateResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/CheckCodeClient", ReplyAction:="*")>  _
        Function CheckCodeClient(ByVal request As CheckCodeClientRequest) As CheckCodeClientResponse
    End Interface
    
End Namespace
