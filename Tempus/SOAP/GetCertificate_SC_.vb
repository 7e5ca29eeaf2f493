' Defines the request and response messages for a SOAP GetCertificate call. Each outer message
' class holds one body object, and because the contracts are unwrapped that body is written
' directly as the GetCertificate or GetCertificateResponse element in the tempuri.org namespace.
' The request body carries a client code, a security code and a Success flag; the response body
' carries a string result and its own Success flag. Callers fill a body, pass it to the request
' constructor, and read Body from the reply.
Namespace SOAP
<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class GetCertificateRequest
    
    ''' <summary>
    ''' With IsWrapped false, this member becomes the only child of the SOAP body, named
    ''' GetCertificate.
    ''' </summary>
    <Global.System.ServiceModel.MessageBodyMemberAttribute(Name:="GetCertificate", Namespace:="http://tempuri.org/", Order:=0)>  _
    Public Body As GetCertificateRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As GetCertificateRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

<Global.System.Runtime.Serialization.DataContractAttribute(Namespace:="http://tempuri.org/"),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class GetCertificateRequestBody
    
    ''' <summary>
    ''' EmitDefaultValue false leaves the element out when the string is Nothing, so an unset code
    ''' is omitted rather than sent empty.
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public CodeClient As String
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public SecurityCode As String
    
    ''' <summary>
    ''' Success has no EmitDefaultValue setting, so it is always written, False included; Order 2
    ''' places it after both codes.
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
    Public Success As Boolean
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal CodeClient As String, ByVal SecurityCode As String, ByVal Success As Boolean)
        MyBase.New
        Me.CodeClient = CodeClient
        Me.SecurityCode = SecurityCode
        Me.Success = Success
    End Sub
End Class

<Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class GetCertificateResponse
    
    <Global.System.ServiceModel.MessageBodyMemberAttribute(Name:="GetCertificateResponse", Namespace:="http://tempuri.org/", Order:=0)>  _
    Public Body As GetCertificateResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As GetCertificateResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

<Global.System.Runtime.Serialization.DataContractAttribute(Namespace:="http://tempuri.org/"),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class GetCertificateResponseBody
    
    ''' <summary>
    ''' The element is omitted when the result is Nothing, so a missing element in a reply
    ''' deserializes back to Nothing.
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public GetCertificateResult As String
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
    Public Success As Boolean
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal GetCertificateResult As String, ByVal Success As Boolean)
        MyBase.New
        Me.GetCertificateResult = GetCertificateResult
        Me.Success = Success
    End Sub
End Class
End Namespace
