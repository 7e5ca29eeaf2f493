' Stand-in for the maker's licensing web service (SOAP contract "SOAP.cLicensingSoap" of
' Tempus/SOAP, namespace http://tempuri.org/), which can't be had. It listens on 127.0.0.1
' only and ALWAYS refuses: GetCertificate answers no certificate (Success false) and CheckCodeClient
' answers a refusal message. scripts/services.sh starts it; the program finds it through the
' endpoint address in App.config (Tempus.exe.config).
' Usage: mono LicenceServer.exe [port]   (default 8765, the port of that address)
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text

Module LicenceServer

    Private Const Envelope As String = "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body>{0}</s:Body></s:Envelope>"
    Private Const Refusal As String = "Code client refusé : aucune licence n'est accordée à ce code."

    Sub Main(ByVal args As String())
        Dim Port As String = If(args.Length > 0, args(0), "8765")
        Dim Listener As New HttpListener

        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        Console.WriteLine("Licence stand-in on http://127.0.0.1:" & Port & "/ (always refuses)")

        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim Action As String = (Context.Request.Headers("SOAPAction") & "").Trim(""""c)
            Dim Body As String

            'The request's content is not needed: the action alone decides the answer.
            Using Reader As New StreamReader(Context.Request.InputStream)
                Reader.ReadToEnd()
            End Using

            Select Case Action
                Case "http://tempuri.org/GetCertificate"
                    Body = "<GetCertificateResponse xmlns=""http://tempuri.org/""><Success>false</Success></GetCertificateResponse>"
                Case "http://tempuri.org/CheckCodeClient"
                    Body = "<CheckCodeClientResponse xmlns=""http://tempuri.org/""><CheckCodeClientResult>" & Refusal & "</CheckCodeClientResult></CheckCodeClientResponse>"
                Case Else
                    Context.Response.StatusCode = 500
                    Body = "<s:Fault><faultcode>s:Client</faultcode><faultstring>Opération inconnue : " & SecurityElement.Escape(Action) & "</faultstring></s:Fault>"
            End Select

            Dim Bytes As Byte() = New UTF8Encoding(False).GetBytes(String.Format(Envelope, Body))
            Context.Response.ContentType = "text/xml; charset=utf-8"
            Context.Response.ContentLength64 = Bytes.Length
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Context.Response.Close()
        Loop
    End Sub

End Module
