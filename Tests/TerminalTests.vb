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

    ''' <summary>
    ''' A new one-level project: its type takes the next free LevelID, as the settings screen gives
    ''' a new project type, and its job number is made from it, so that no earlier project holds it.
    ''' </summary>
    Private Shared Function NewProject() As cProject
        Dim oType As New cProjectType
        Dim oProject As New cProject

        oType.ID = -1
        oType.LevelID = oType.GetLastLevelID + 1
        oType.Name = "Projet"
        oType.DefaultLevel = ""
        oType.SaveProjectType(oType)
        oProject.ID = -1
        oProject.JobNumber = (900000 + oType.LevelID).ToString
        oProject.Title = "Projet " & oProject.JobNumber
        oProject.TimeStart = Today
        oProject.ProjectTypeID = oType.LevelID
        oProject.ID = oProject.SaveProject(oProject, True)
        Return oProject
    End Function

    ''' <summary>
    ''' The job number typed in the project picker, then Enter.
    ''' </summary>
    Private Shared Sub PickJob(ByVal Kiosk As usrTerminal, ByVal Project As cProject)
        KeyIn(Part(Kiosk, "txtProject"), Project.JobNumber, Keys.NumPad0)
        KeyIn(Part(Kiosk, "txtProject"), "", Keys.Enter)
    End Sub

    <Fact>
    Public Sub ProjectPickerPunchesInOnTheJobTyped()
        Dim oKiosk As usrTerminal = NewKiosk()
        Dim sBadge As String = Badge()
        Dim nID As Integer = TestDatabase.PutEmployee(sBadge, "Tremblay", New FieldValue("SISO", FieldValue.FieldTYPEOF.Boolean, False))
        Dim oProject As cProject = NewProject()

        KeyIn(Part(oKiosk, "txtMat"), sBadge, Keys.Enter)
        Assert.True(Part(Of Panel)(oKiosk, "pnlMAINproject").Visible)

        PickJob(oKiosk, oProject)
        Assert.Equal(oProject.ID, New cPunch().GetLastPunchInfo(nID).ProjectID)
    End Sub

    ''' <summary>
    ''' Two employees in turn: A on job 1, B on job 1 then paused, A changes to job 2 ("3" on the
    ''' menu), B resumes; then A's change given up in the picker and B's punch-out. Each punch row
    ''' holds its own employee's job and the time of its punch, and each step ends on a message.
    ''' </summary>
    <Fact>
    Public Sub ProjectChangePauseAndResumeKeepEachEmployeesJobAndTime()
        Dim oKiosk As usrTerminal = NewKiosk()
        Dim oMenu As New FieldValue("ShowMenuOut", FieldValue.FieldTYPEOF.Boolean, True)
        Dim sBadgeA As String = Badge()
        Dim nA As Integer = TestDatabase.PutEmployee(sBadgeA, "Tremblay", oMenu)
        Dim sBadgeB As String = Badge()
        Dim nB As Integer = TestDatabase.PutEmployee(sBadgeB, "Gagnon", oMenu)
        Dim oJob1 As cProject = NewProject()
        Dim oJob2 As cProject = NewProject()
        Dim oLast As cPunch

        KeyIn(Part(oKiosk, "txtMat"), sBadgeA, Keys.Enter)
        PickJob(oKiosk, oJob1)
        KeyIn(Part(oKiosk, "txtMatSISO"), sBadgeB, Keys.Enter)
        PickJob(oKiosk, oJob1)
        KeyIn(Part(oKiosk, "txtMatSISO"), sBadgeB, Keys.Enter)
        KeyIn(Part(oKiosk, "txtMat"), "", Keys.D2)
        Assert.Equal("En Pause", Part(Of Label)(oKiosk, "lblMessageIN").Text)

        KeyIn(Part(oKiosk, "txtMatSISO"), sBadgeA, Keys.Enter)
        KeyIn(Part(oKiosk, "txtMat"), "", Keys.D3)
        PickJob(oKiosk, oJob2)
        oLast = New cPunch().GetLastPunchInfo(nA)
        Assert.Equal(oJob2.ID, oLast.ProjectID)
        Assert.InRange(oLast.TimeIN, Now.AddMinutes(-1), Now)

        KeyIn(Part(oKiosk, "txtMatSISO"), sBadgeB, Keys.Enter)
        Assert.Equal("Bienvenue", Part(Of Label)(oKiosk, "lblMessageIN").Text)
        oLast = New cPunch().GetLastPunchInfo(nB)
        Assert.Equal(oJob1.ID, oLast.ProjectID)
        Assert.InRange(oLast.TimeIN, Now.AddMinutes(-1), Now)

        ' A's change given up in the picker ("*"), then B's punch-out from the menu's button.
        KeyIn(Part(oKiosk, "txtMatSISO"), sBadgeA, Keys.Enter)
        Click(oKiosk, "btnProjectAlt")
        KeyIn(Part(oKiosk, "txtProject"), "", Keys.Multiply)
        Assert.True(Part(Of Panel)(oKiosk, "pnlMAINHome").Visible)
        KeyIn(Part(oKiosk, "txtMat"), sBadgeB, Keys.Enter)
        Click(oKiosk, "btnOut")
        Assert.Equal("Au Revoir", Part(Of Label)(oKiosk, "lblMessageIN").Text)
        Assert.True(Part(Of Panel)(oKiosk, "pnlMAINmsg").Visible)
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

    ''' <summary>
    ''' Starts the program in a process of its own, with its single-instance channel in Folder.
    ''' </summary>
    Private Shared Function StartProgram(ByVal Folder As String, ByVal RestartedFrom As String) As Process
        Dim oStart As New ProcessStartInfo(GetType(usrTerminal).Assembly.Location)
        oStart.UseShellExecute = False
        oStart.EnvironmentVariables("TMPDIR") = Folder
        If RestartedFrom IsNot Nothing Then oStart.EnvironmentVariables("TEMPUS_RESTARTED_FROM") = RestartedFrom
        Return Process.Start(oStart)
    End Function

    ''' <summary>
    ''' A kiosk restarted on command (EndTerminal) is started while the old one still holds the
    ''' single-instance channel: it must wait for the old one's end instead of handing it its
    ''' command line and ending, then run.
    ''' </summary>
    <Fact>
    Public Sub RestartedProgramWaitsForTheOldOneToEndThenRuns()
        Dim sFolder As String = IO.Path.Combine(IO.Path.GetTempPath, "restart" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(sFolder)
        Dim oOld As Process = StartProgram(sFolder, Nothing)
        Dim oNew As Process = Nothing

        Try
            ' Under Mono, the channel is a socket file in the program's TMPDIR.
            For i As Integer = 1 To 300
                If IO.Directory.GetFiles(sFolder).Length > 0 Then Exit For
                Threading.Thread.Sleep(100)
            Next
            oNew = StartProgram(sFolder, oOld.Id.ToString)
            Assert.False(oNew.WaitForExit(3000))
            oOld.Kill()
            oOld.WaitForExit()
            Assert.False(oNew.WaitForExit(3000))
        Finally
            If Not oOld.HasExited Then oOld.Kill()
            If oNew IsNot Nothing AndAlso Not oNew.HasExited Then oNew.Kill()
        End Try
    End Sub

End Class
