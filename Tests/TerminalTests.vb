Imports Elrovo.DLL
Imports Tempus

''' <summary>
''' The punch kiosk (usrTerminal): the matricule typed + Enter, the project picker and the
''' manager's remote commands, each through the kiosk's own handlers. The kiosk is not shown, so
''' its Load does not start the RPC server on port 8000.
''' </summary>
Public Class TerminalTests

    Private Const TestPort As Integer = 18007

    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' Types Text in the box and raises its key events as the keyboard does.
    ''' </summary>
    Private Shared Sub KeyIn(ByVal Box As TextBox, ByVal Text As String, ByVal Key As Keys)
        Box.Text = Text
        Raise(Box, "OnKeyDown", New KeyEventArgs(Key))
        Raise(Box, "OnKeyUp", New KeyEventArgs(Key))
    End Sub

    ''' <summary>
    ''' The kiosk at its home panel.
    ''' </summary>
    Private Shared Function NewKiosk() As usrTerminal
        Dim oKiosk As New usrTerminal
        Invoke(oKiosk, "ShowPanel", Part(Of Panel)(oKiosk, "pnlMAINHome"))
        Return oKiosk
    End Function

    ''' <summary>
    ''' The next free badge, as a new employee gets it.
    ''' </summary>
    Private Shared Function Badge() As String
        Return New cEmployee().GetNextBadge.ToString
    End Function

    Private Shared Function Send(ByVal Command As cRPCcommand.RpcCommand) As cRPCcommand
        Dim oClient As New cRpcClient
        Dim oXml As New cXml
        Dim oCommand As New cRPCcommand
        Dim oAnswer As New cRPCcommand
        oCommand.Command = Command
        oClient.Init("127.0.0.1", TestPort)
        oXml.Deserialize(oClient.SendMessage(oXml.Serialize(oCommand), True), oAnswer)
        Return oAnswer
    End Function

    <Fact>
    Public Sub MatriculeAndEnterPunchesTheEmployeeInThenOut()
        Dim oKiosk As usrTerminal = NewKiosk()
        Dim sBadge As String = Badge()
        Dim nID As Integer = TestDatabase.PutEmployee(sBadge, "Tremblay", New FieldValue("SISO", FieldValue.FieldTYPEOF.Boolean, True))

        KeyIn(Part(oKiosk, "txtMat"), sBadge, Keys.Enter)
        Assert.Equal("Bienvenue", Part(Of Label)(oKiosk, "lblMessageIN").Text)
        Assert.Equal(cPunch.PunchState._IN, New cPunch().GetLastPunchState(nID))

        ' Badged again from the message panel.
        KeyIn(Part(oKiosk, "txtMatSISO"), sBadge, Keys.Enter)
        Assert.Equal("Au Revoir", Part(Of Label)(oKiosk, "lblMessageIN").Text)
        Assert.Equal(cPunch.PunchState._Out, New cPunch().GetLastPunchState(nID))
        Assert.NotEqual(Nothing, New cPunch().GetLastPunchInfo(nID).TimeOUT)
    End Sub

    <Fact>
    Public Sub ProjectPickerPunchesInOnTheJobTyped()
        Dim oKiosk As usrTerminal = NewKiosk()
        Dim sBadge As String = Badge()
        Dim nID As Integer = TestDatabase.PutEmployee(sBadge, "Tremblay", New FieldValue("SISO", FieldValue.FieldTYPEOF.Boolean, False))
        Dim oType As New cProjectType
        Dim oProject As New cProject

        ' The next free LevelID, as the settings screen gives a new project type; the job number
        ' is made from it, so that no earlier project holds it.
        oType.ID = -1
        oType.LevelID = oType.GetLastLevelID + 1
        oType.Name = "Projet"
        oType.DefaultLevel = ""
        oType.SaveProjectType(oType)
        Dim sJob As String = (900000 + oType.LevelID).ToString
        oProject.ID = -1
        oProject.JobNumber = sJob
        oProject.Title = "Projet " & sJob
        oProject.TimeStart = Today
        oProject.ProjectTypeID = oType.LevelID
        oProject.ID = oProject.SaveProject(oProject, True)

        KeyIn(Part(oKiosk, "txtMat"), sBadge, Keys.Enter)
        Assert.True(Part(Of Panel)(oKiosk, "pnlMAINproject").Visible)

        KeyIn(Part(oKiosk, "txtProject"), sJob, Keys.NumPad0)
        KeyIn(Part(oKiosk, "txtProject"), "", Keys.Enter)
        Assert.Equal(oProject.ID, New cPunch().GetLastPunchInfo(nID).ProjectID)
    End Sub

    <Fact>
    Public Sub UnknownMatriculeIsRefused()
        Dim oKiosk As usrTerminal = NewKiosk()
        Dim sBadge As String = "Z" & Badge().Substring(1)

        KeyIn(Part(oKiosk, "txtMat"), sBadge, Keys.Enter)
        Assert.Equal("Le matricule #" & sBadge & " est invalide.", Part(Of Label)(oKiosk, "lblError").Text)
        Assert.True(Part(Of Panel)(oKiosk, "pnlMAINHome").Visible)
    End Sub

    <Fact>
    Public Sub RemoteCommandsAreAnsweredByTheKiosk()
        Dim oKiosk As New usrTerminal
        Part(Of cRemoteRPC)(oKiosk, "mRpcRemote").StartServer(TestPort)

        Assert.False(Send(cRPCcommand.RpcCommand.GetLockState).IsLocked)
        Dim oAnswer As cRPCcommand = Send(cRPCcommand.RpcCommand.Lock)
        Assert.True(oAnswer.Success And oAnswer.IsLocked)
        Assert.True(Send(cRPCcommand.RpcCommand.GetLockState).IsLocked)
        Assert.Equal(GetType(usrTerminal).Assembly.GetName.Version.ToString, Send(cRPCcommand.RpcCommand.GetVersion).Value)

        oAnswer = Send(cRPCcommand.RpcCommand.Unlock)
        Assert.True(oAnswer.Success)
        Assert.False(oAnswer.IsLocked)
    End Sub

End Class
