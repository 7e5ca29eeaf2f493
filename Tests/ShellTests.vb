Imports System.Reflection
Imports Elrovo.DLL

''' <summary>
''' The program's start and the manager's shell: the startup selector, frmAttach's Exécuter, the
''' toolbox title buttons, usrLogin and usrFind, each through the screen or the handler the
''' program joins it with.
''' </summary>
Public Class ShellTests

    Private Shared mTablesMade As Boolean

    ''' <summary>
    ''' A control, field or property of a screen, whatever its access.
    ''' </summary>
    Private Shared Function Part(ByVal Owner As Object, ByVal Name As String) As Object
        Dim Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim Prop As PropertyInfo = Owner.GetType.GetProperty(Name, Flags)
        If Prop IsNot Nothing Then Return Prop.GetValue(Owner, Nothing)
        Return Owner.GetType.GetField(Name, Flags).GetValue(Owner)
    End Function

    Private Shared Sub Click(ByVal Ctl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Ctl, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs Action while a timer answers OK to every message box the program opens.
    ''' </summary>
    Private Shared Sub AnswerMessageBoxes(ByVal Action As Action)
        Dim Tmr As New Timer
        Tmr.Interval = 200
        AddHandler Tmr.Tick, Sub()
                                 For Each Frm As Form In Application.OpenForms
                                     If Frm.GetType.Name = "MessageBoxForm" Then Frm.DialogResult = DialogResult.OK
                                 Next
                             End Sub
        Tmr.Start()
        Try
            Action()
        Finally
            Tmr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs frmAttach's Exécuter on the open settings and returns its scenario grid.
    ''' </summary>
    Private Shared Function RunAttach() As DataGridView
        Dim Frm As New Tempus.frmAttach
        Frm.Show()
        AnswerMessageBoxes(Sub() CType(Part(Frm, "btnRun"), Button).PerformClick())
        Return Part(Frm, "dtgScenario")
    End Function

    ''' <summary>
    ''' The test database with every table of the program, made once per run.
    ''' </summary>
    Private Shared Sub UseTables()
        TestDatabase.Use()
        If Not mTablesMade Then RunAttach()
        mTablesMade = True
    End Sub

    Private Shared Function SettingsFolder() As String
        Return Replace(IO.Path.GetDirectoryName(GetType(Tempus.cTools).Assembly.CodeBase), "file:\", "") & "\"
    End Function

    <Fact>
    Public Sub AttachRunCreatesEveryTableAndTheSettingsRow()
        Dim Db As String = TestDatabase.Use()
        Dim Fresh As String = Db & "_attach"
        Dim Settings As New cLocalSettings(SettingsFolder())
        Dim Sql As New cSQL

        Sql.AutoConnect()
        Sql.ExecuteCommand("DROP DATABASE IF EXISTS `" & Fresh & "`")
        Sql.CreateNewDatabase(Fresh, cSQL.ServerType.SQLServer)
        Settings.LoadSettings()
        Settings.SQLCatalog = Fresh
        Settings.SaveSettings()
        Try
            Dim Grid As DataGridView = RunAttach()
            For Each Row As DataGridViewRow In Grid.Rows
                Assert.Equal("Succès", Row.Cells(2).Value)
            Next

            Sql = New cSQL
            Sql.AutoConnect()
            For Each Table As String In New String() {"cDept", "cEmployee", "cFlowElement", "cFlowPan", "cProject", "cProjectType", "cPunch", "cRegistration", _
                                                      "cScheduleItem", "cSettings", "cTerminal", "cTransaction", "cUser", "cWorkPeriod", "hCustomers", "hShipping", "cHoliday", "cCorrectionLog"}
                Assert.True(Sql.IsTableEmpty(Table), Table)
            Next
            Assert.Equal(1, Sql.SelectData("Settings").GridOfData.Count)
        Finally
            TestDatabase.Use()
        End Try
    End Sub

    <Fact>
    Public Sub TitleButtonsFillTheToolboxFromTheDatabase()
        UseTables()
        Dim Key As String = Guid.NewGuid.ToString("N").Substring(0, 8)

        Dim Customer As New Tempus.hCustomers
        Customer.Info_Name = "Client " & Key
        Dim CustomerID As Integer = Customer.SaveCustomerInfo()

        Dim Project As New Tempus.cProject
        Project.ID = -1
        Project.JobNumber = Key
        Project.Title = "Projet " & Key
        Project.TimeStart = Today
        Dim ProjectID As Integer = Project.SaveProject(Project, True)

        ' cEmployee.Save stops at the licence, so the employee row is written directly.
        Dim Fields As New List(Of FieldValue)
        Fields.Add(New FieldValue("Badge", FieldValue.FieldTYPEOF.Text, Key))
        Fields.Add(New FieldValue("FirstName", FieldValue.FieldTYPEOF.Text, "Prénom"))
        Fields.Add(New FieldValue("LastName", FieldValue.FieldTYPEOF.Text, Key))
        Fields.Add(New FieldValue("Active", FieldValue.FieldTYPEOF.Boolean, True))
        Fields.Add(New FieldValue("Female", FieldValue.FieldTYPEOF.Boolean, False))
        Dim Sql As New cSQL
        Sql.AutoConnect()
        Sql.Insert("cEmployee", Fields)
        Dim EmployeeID As Integer = Sql.GetLastID("cEmployee")

        Dim Manager As New Tempus.frmManager
        For Each Pair As String() In New String()() {New String() {"btnTitleEmployee", "pnlToolBoxEmployees", EmployeeID}, _
                                                     New String() {"btnTitleProject", "pnlToolBoxProjects", ProjectID}, _
                                                     New String() {"btnTitleCustomers", "pnlToolboxCustomers", CustomerID}}
            Click(Part(Manager, Pair(0)))
            Assert.Contains(CType(Part(Manager, Pair(1)), Panel).Controls.Cast(Of Control), Function(Btn) CStr(Btn.Tag) = Pair(2))
        Next
        Manager.Dispose()
    End Sub

    <Fact>
    Public Sub LoginRaisesAuthenticateOnlyForTheRightPassword()
        UseTables()
        Dim User As New Tempus.cUser
        User.UserName = "u" & Guid.NewGuid.ToString("N").Substring(0, 8)
        User.Password = "secret"
        User.AlterYN = True
        User.ID = User.SaveData()

        Dim Login As New Tempus.usrLogin
        Dim Authenticated As Tempus.cUser = Nothing
        AddHandler Login.Authenticate, Sub(U As Tempus.cUser) Authenticated = U
        Dim Handler As MethodInfo = GetType(Tempus.usrLogin).GetMethod("btnLogin_Click", BindingFlags.Instance Or BindingFlags.NonPublic)

        CType(Part(Login, "txtUserName"), TextBox).Text = User.UserName
        CType(Part(Login, "txtPassword"), TextBox).Text = "wrong"
        Handler.Invoke(Login, New Object() {Nothing, EventArgs.Empty})
        Assert.Null(Authenticated)

        CType(Part(Login, "txtPassword"), TextBox).Text = "secret"
        Handler.Invoke(Login, New Object() {Nothing, EventArgs.Empty})
        Assert.Equal(User.ID, Authenticated.ID)
        Assert.True(Authenticated.AlterYN)
    End Sub

    <Fact>
    Public Sub FindPicksTheCustomerFoundByNameInTheCustomerScreen()
        UseTables()
        Dim Customer As New Tempus.hCustomers
        Customer.Info_Name = "Trouvé " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Customer.Info_Town = "Québec"
        Dim CustomerID As Integer = Customer.SaveCustomerInfo()

        ' The customer screen's Rechercher opens usrFind in a dialog; the timer types the name and
        ' presses Sélectionner in it.
        Dim Customers As New Tempus.usrCustomers
        Dim Tmr As New Timer
        Tmr.Interval = 200
        AddHandler Tmr.Tick, Sub()
                                 Dim Find As Tempus.usrFind = Part(Customers, "lCtl")
                                 If Find.Parent Is Nothing OrElse Not Find.Visible Then Exit Sub
                                 Tmr.Stop()
                                 CType(Part(Find, "txtFind"), TextBox).Text = Customer.Info_Name
                                 CType(Part(Find, "btnSelect"), Button).PerformClick()
                             End Sub
        Tmr.Start()
        CType(Part(Customers, "btnFind"), Button).PerformClick()
        Tmr.Dispose()

        Assert.Equal(CustomerID, CType(Part(Customers, "lCtl"), Tempus.usrFind).SelectedID)
        Assert.Equal(Customer.Info_Town, CType(Part(Customers, "txtClientTown"), TextBox).Text)
    End Sub

    <Fact>
    Public Sub SelectorAsksWhileUndefinedThenOpensTheSavedType()
        UseTables()
        Dim Settings As New cLocalSettings(SettingsFolder())
        Settings.LoadSettings()
        Settings.AppType = cLocalSettings.ApplicationType.Undefined
        Settings.SaveSettings()

        Dim Selector As New Tempus.frmStartupSelector
        Selector.Show()
        Application.DoEvents()
        Assert.True(Selector.Visible)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(Frm) TypeOf Frm Is Tempus.frmManager AndAlso Frm.Visible)

        ' Choosing the manager saves the type and opens it.
        AnswerMessageBoxes(Sub() CType(Part(Selector, "btnManager"), Button).PerformClick())
        Settings.LoadSettings()
        Assert.Equal(cLocalSettings.ApplicationType.Manager, Settings.AppType)
        Assert.False(Selector.Visible)
        Dim Manager As Form = Application.OpenForms.Cast(Of Form).First(Function(Frm) TypeOf Frm Is Tempus.frmManager)
        Assert.True(Manager.Visible)
        Manager.Hide()

        ' A second start opens the saved type at once.
        Dim Second As New Tempus.frmStartupSelector
        AnswerMessageBoxes(Sub()
                               Second.Show()
                               Application.DoEvents()
                           End Sub)
        Assert.False(Second.Visible)
        Assert.True(Manager.Visible)

        CType(Part(Manager, "tmrRefresh"), Timer).Enabled = False
        Manager.Hide()
        Selector.Dispose()
        Second.Dispose()
        Settings.AppType = cLocalSettings.ApplicationType.Undefined
        Settings.SaveSettings()
    End Sub

End Class
