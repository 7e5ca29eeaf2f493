Imports Elrovo.DLL

Public Class RpcTests

    ''' <summary>
    ''' Answers each message with its own text inside an "answer" element, and keeps the client seen.
    ''' </summary>
    Private Class cEchoServer
        Inherits cRPCserver
        Public LastClient As String
        Protected Overrides Sub HandleXMLobject(ByVal XMLstr As String, ByVal Client As String)
            LastClient = Client
            Me.rAnswer = "<answer>" & XMLstr & "</answer>"
        End Sub
    End Class

    <Fact>
    Public Sub ClientMessageIsHandledAndAnswered()
        Dim uServer As New cEchoServer
        uServer.StartServer(18231)
        Dim uClient As New cRpcClient
        uClient.Init("127.0.0.1", 18231)

        Assert.Equal("<answer><cmd>Réveil</cmd></answer>", uClient.SendMessage("<cmd>Réveil</cmd>", True))
        Assert.Equal("127.0.0.1", uServer.LastClient)
        ' The same client serves again, one connection per message.
        Assert.Equal("<answer><cmd>2</cmd></answer>", uClient.SendMessage("<cmd>2</cmd>", True))
    End Sub

End Class
