Imports Elrovo.DLL

Public Class RpcTests

    <Fact>
    Public Sub TerminalAnswersTheManagersCommand()
        ' The kiosk side as usrTerminal starts it, the manager side as usrSettings sends to it.
        Dim uTerminal As New Tempus.cRemoteRPC
        AddHandler uTerminal.ExecCmd, Sub(uReceived As Tempus.cRPCcommand, ByRef uAnswer As Tempus.cRPCcommand)
                                           uAnswer.Success = (uReceived.Command = Tempus.cRPCcommand.RpcCommand.GetLockState)
                                           uAnswer.Value = uReceived.Value
                                           uAnswer.IsLocked = True
                                       End Sub
        uTerminal.mPort = 18232
        uTerminal.StartServer(18232)

        Dim uClient As New cRpcClient
        Dim uXml As New cXml
        Dim uCommand As New Tempus.cRPCcommand
        Dim uResponse As New Tempus.cRPCcommand
        uCommand.Command = Tempus.cRPCcommand.RpcCommand.GetLockState
        uCommand.Value = "Poste d'accueil é"
        uClient.Init("127.0.0.1", 18232)
        uXml.Deserialize(uClient.SendMessage(uXml.Serialize(uCommand), True), uResponse)

        Assert.True(uResponse.Success)
        Assert.True(uResponse.IsLocked)
        Assert.Equal("Poste d'accueil é", uResponse.Value)

        ' The same client serves again, one connection per message.
        uCommand.Command = Tempus.cRPCcommand.RpcCommand.Lock
        uXml.Deserialize(uClient.SendMessage(uXml.Serialize(uCommand), True), uResponse)
        Assert.False(uResponse.Success)
    End Sub

End Class
