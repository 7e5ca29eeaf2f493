Imports System.Reflection
Imports Elrovo.DLL
Imports Tempus

''' <summary>
''' The punch kiosk (usrTerminal): the matricule typed + Enter, the project picker and the
''' manager's remote commands, each through the kiosk's own handlers. The kiosk is not shown, so
''' its Load does not start the RPC server on port 8000.
''' </summary>
Public Class TerminalTests

    Private Const TestPort As Integer = 18007

    ''' <summary>
    ''' A control or field of the kiosk, whatever its access.
    ''' </summary>
    Private Shared Function Part(ByVal Owner As Object, ByVal Name As String) As Object
        Dim Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim Prop As PropertyInfo = Owner.GetType.GetProperty(Name, Flags)
        If Prop IsNot Nothing Then Return Prop.GetValue(Owner, Nothing)
        Return Owner.GetType.GetField(Name, Flags).GetValue(Owner)
    End Function

    ''' <summary>
    ''' Types Text in the box and raises its key events as the keyboard does.
    ''' </summary>
    Private Shared Sub KeyIn(ByVal Box As TextBox, ByVal Text As String, ByVal Key As Keys)
        Box.Text = Text
        For Each sEvent As String In New String() {"OnKeyDown", "OnKeyUp"}
            GetType(Control).GetMethod(sEvent, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Box, New Object() {New KeyEventArgs(Key)})
        Next
    End Sub

    ''' <summary>
    ''' The kiosk at its home panel, with the tables it reads and writes (frmAttach's own table
    ''' step makes them).
    ''' </summary>
    Private Shared Function NewKiosk() As usrTerminal
        TestDatabase.Use()
        Dim oAttach As New frmAttach
        Dim oSQL As New cSQL
        oAttach.Show()
        oSQL.AutoConnect()
        For Each oType As Type In New Type() {GetType(cEmployee), GetType(cPunch), GetType(cProject), GetType(cProjectType), GetType(cScheduleItem), GetType(cTerminal)}
            oAttach.CreateTableByObject(oSQL, oType, False, 100, 0)
        Next
        oAttach.Dispose()

        Dim oKiosk As New usrTerminal
        GetType(usrTerminal).GetMethod("ShowPanel", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oKiosk, New Object() {Part(oKiosk, "pnlMAINHome")})
        Return oKiosk
    End Function

    ''' <summary>
    ''' cEmployee.Save stops at the licence, so the employee row is written directly.
    ''' </summary>
    Private Shared Function NewEmployee(ByVal Badge As String, ByVal SISO As Boolean) As Integer
        Dim Fields As New List(Of FieldValue)
        Dim oSQL As New cSQL
        Fields.Add(New FieldValue("Badge", FieldValue.FieldTYPEOF.Text, Badge))
        Fields.Add(New FieldValue("FirstName", FieldValue.FieldTYPEOF.Text, "Jean"))
        Fields.Add(New FieldValue("LastName", FieldValue.FieldTYPEOF.Text, "Tremblay"))
        Fields.Add(New FieldValue("Active", FieldValue.FieldTYPEOF.Boolean, True))
        Fields.Add(New FieldValue("SISO", FieldValue.FieldTYPEOF.Boolean, SISO))
        oSQL.AutoConnect()
        oSQL.Insert("cEmployee", Fields)
        Return oSQL.GetLastID("cEmployee")
    End Function

    Private Shared Function Badge() As String
        Return New Random().Next(100000, 999999).ToString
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
        Dim nID As Integer = NewEmployee(sBadge, True)

        KeyIn(Part(oKiosk, "txtMat"), sBadge, Keys.Enter)
        Assert.Equal("Bienvenue", CType(Part(oKiosk, "lblMessageIN"), Label).Text)
        Assert.Equal(cPunch.PunchState._IN, New cPunch().GetLastPunchState(nID))

        ' Badged again from the message panel.
        KeyIn(Part(oKiosk, "txtMatSISO"), sBadge, Keys.Enter)
        Assert.Equal("Au Revoir", CType(Part(oKiosk, "lblMessageIN"), Label).Text)
        Assert.Equal(cPunch.PunchState._Out, New cPunch().GetLastPunchState(nID))
        Assert.NotEqual(Nothing, New cPunch().GetLastPunchInfo(nID).TimeOUT)
    End Sub

    <Fact>
    Public Sub ProjectPickerPunchesInOnTheJobTyped()
        Dim oKiosk As usrTerminal = NewKiosk()
        Dim sJob As String = Badge()
        Dim sBadge As String = Badge()
        Dim nID As Integer = NewEmployee(sBadge, False)
        Dim oType As New cProjectType
        Dim oProject As New cProject

        oType.ID = -1
        oType.LevelID = CInt(sJob)
        oType.Name = "Projet"
        oType.DefaultLevel = ""
        oType.SaveProjectType(oType)
        oProject.ID = -1
        oProject.JobNumber = sJob
        oProject.Title = "Projet " & sJob
        oProject.TimeStart = Today
        oProject.ProjectTypeID = oType.LevelID
        oProject.ID = oProject.SaveProject(oProject, True)

        KeyIn(Part(oKiosk, "txtMat"), sBadge, Keys.Enter)
        Assert.True(CType(Part(oKiosk, "pnlMAINproject"), Panel).Visible)

        KeyIn(Part(oKiosk, "txtProject"), sJob, Keys.NumPad0)
        KeyIn(Part(oKiosk, "txtProject"), "", Keys.Enter)
        Assert.Equal(oProject.ID, New cPunch().GetLastPunchInfo(nID).ProjectID)
    End Sub

    <Fact>
    Public Sub UnknownMatriculeIsRefused()
        Dim oKiosk As usrTerminal = NewKiosk()
        Dim sBadge As String = "Z" & Badge().Substring(1)

        KeyIn(Part(oKiosk, "txtMat"), sBadge, Keys.Enter)
        Assert.Equal("Le matricule #" & sBadge & " est invalide.", CType(Part(oKiosk, "lblError"), Label).Text)
        Assert.True(CType(Part(oKiosk, "pnlMAINHome"), Panel).Visible)
    End Sub

    <Fact>
    Public Sub RemoteCommandsAreAnsweredByTheKiosk()
        Dim oKiosk As New usrTerminal
        CType(Part(oKiosk, "mRpcRemote"), cRemoteRPC).StartServer(TestPort)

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
