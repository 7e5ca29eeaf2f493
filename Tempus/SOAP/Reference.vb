' Wraps two operations of a licensing SOAP service behind a WCF client proxy. The message contract
' classes are unwrapped, so the SOAP body holds one element named after the operation, with its
' fields serialized in a fixed order. Control flows from a caller's plain-argument overload, which
' builds a request message. That overload then calls the message overload through the service
' interface, and the message overload forwards to the ClientBase channel. The response body is
' then unpacked into a return value and, for GetCertificate, into a ByRef flag.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.ComponentModel
Imports System.ServiceModel

Namespace SOAP
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CheckCodeClientRequest
        
        ''' <summary>
        ''' Name, Namespace and Order fix the body element as "CheckCodeClient" in the tempuri
        ''' namespace, which must match what the service expects on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CheckCodeClient", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As CheckCodeClientRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As CheckCodeClientRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CheckCodeClientRequestBody
        
        ''' <summary>
        ''' With EmitDefaultValue false, a Nothing CodeClient is left out of the XML instead of
        ''' being sent as an empty or nil element. Order places CodeClient before CodeCheck.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CodeClient As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public CodeCheck As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CodeClient As String, ByVal CodeCheck As String)
            MyBase.New
            Me.CodeClient = CodeClient
            Me.CodeCheck = CodeCheck
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Public Class CheckCodeClientResponse
        
        ''' <summary>
        ''' The reply is read from a body element named "CheckCodeClientResponse" in the same
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="CheckCodeClientResponse", [Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Body As CheckCodeClientResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As CheckCodeClientResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class CheckCodeClientResponseBody
        
        ''' <summary>
        ''' When the reply has no result element, this field stays Nothing after deserialization.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public CheckCodeClientResult As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CheckCodeClientResult As String)
            MyBase.New
            Me.CheckCodeClientResult = CheckCodeClientResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Each instance owns one channel, which ClientBase builds from the binding and endpoint chosen
    ''' by the constructor used.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
    Public Class cLicensingSoapClient
        Inherits System.ServiceModel.ClientBase(Of Global.Tempus.SOAP.cLicensingSoap)
        Implements Global.Tempus.SOAP.cLicensingSoap
        
        ''' <summary>
        ''' This uses the endpoint configured for this contract in the application configuration
        ''' file.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The remoteAddress argument replaces the address from the named configuration but keeps
        ''' its binding.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Overloads Function GetCertificate(ByVal request As Tempus.SOAP.GetCertificateRequest) As Tempus.SOAP.GetCertificateResponse Implements Tempus.SOAP.cLicensingSoap.GetCertificate
            ' Faults and communication errors from the channel propagate to the caller unchanged.
            Return MyBase.Channel.GetCertificate(request)
        End Function
        
        Public Overloads Function GetCertificate(ByVal CodeClient As String, ByVal SecurityCode As String, ByRef Success As Boolean) As String
            Dim inValue As Tempus.SOAP.GetCertificateRequest = New Tempus.SOAP.GetCertificateRequest()
            inValue.Body = New Tempus.SOAP.GetCertificateRequestBody()
            inValue.Body.CodeClient = CodeClient
            inValue.Body.SecurityCode = SecurityCode
            inValue.Body.Success = Success
            ' The cast routes the call to the interface implementation, which is the message
            ' overload above, rather than back to this string overload.
            Dim retVal As Tempus.SOAP.GetCertificateResponse = CType(Me,Global.Tempus.SOAP.cLicensingSoap).GetCertificate(inValue)
            ' The ByRef Success is only updated after a successful call, so if the call throws,
            ' the caller's variable keeps its original value.
            Success = retVal.Body.Success
            Return retVal.Body.GetCertificateResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Overloads Function CheckCodeClient(ByVal request As Tempus.SOAP.CheckCodeClientRequest) As Tempus.SOAP.CheckCodeClientResponse Implements Tempus.SOAP.cLicensingSoap.CheckCodeClient
            Return MyBase.Channel.CheckCodeClient(request)
        End Function
        
        ''' <summary>
        ''' For example, CheckCodeClient("A1", "X") sends CodeClient "A1" and CodeCheck "X". It
        ''' returns the service's result string, or Nothing if the reply omits it.
        ''' </summary>
        Public Overloads Function CheckCodeClient(ByVal CodeClient As String, ByVal CodeCheck As String) As String
            Dim inValue As Tempus.SOAP.CheckCodeClientRequest = New Tempus.SOAP.CheckCodeClientRequest()
            inValue.Body = New Tempus.SOAP.CheckCodeClientRequestBody()
            inValue.Body.CodeClient = CodeClient
            inValue.Body.CodeCheck = CodeCheck
            ' As in GetCertificate, the interface cast selects the message overload that reaches
            ' the channel.
            Dim retVal As Tempus.SOAP.CheckCodeClientResponse = CType(Me,Global.Tempus.SOAP.cLicensingSoap).CheckCodeClient(inValue)
            Return retVal.Body.CheckCodeClientResult
        End Function
    End Class
End Namespace
