Imports Elrovo.DLL

''' <summary>
''' The program's start and the manager's shell: the startup selector, frmAttach's Exécuter, the
''' toolbox title buttons, usrEmployees from the employee toolbox, usrLogin and usrFind, each
''' through the screen or the handler the program joins it with.
''' </summary>
Public Class ShellTests

    ''' <summary>
    ''' Each test instance calls TestDatabase.Use before its body, so settings.ini points at the
    ''' shared test database and its tables exist. The shared mTablesMade flag means the tables are
    ''' made only once per run.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub AttachRunCreatesEveryTableAndTheSettingsRow()
        ' The catalog name is the shared database's name plus "_attach", so tempus_test gives
        ' tempus_test_attach, and the attach run leaves the shared tables alone.
        Dim Fresh As String = TestDatabase.Use() & "_attach"
        Dim Settings As New cLocalSettings(TestDatabase.SettingsFolder())
        Dim Sql As New cSQL

        Sql.AutoConnect()
        ' Dropping the catalog first means it starts empty even if an earlier run left it behind,
        ' so the checks see only what this Exécuter made.
        Sql.ExecuteCommand("DROP DATABASE IF EXISTS `" & Fresh & "`")
        Sql.CreateNewDatabase(Fresh, cSQL.ServerType.SQLServer)
        ' The settings are loaded before SQLCatalog is changed, so the other saved values are
        ' written back unchanged. frmAttach then works on the catalog saved here.
        Settings.LoadSettings()
        Settings.SQLCatalog = Fresh
        Settings.SaveSettings()
        Try
            ' RunAttach shows frmAttach and clicks btnRun while a timer answers its message boxes,
            ' so the run finishes with no person at the screen.
            Dim Attach As Tempus.frmAttach = TestDatabase.RunAttach()
            For Each Row As DataGridViewRow In Part(Of DataGridView)(Attach, "dtgScenario").Rows
                ' Column 2 of each scenario row holds that step's result, and every row must read
                ' "Succès".
                Assert.Equal("Succès", Row.Cells(2).Value)
            Next
            Attach.Dispose()

            ' The connection is made after the run, through the settings saved above, so it
            ' reaches the fresh catalog.
            Sql = New cSQL
            Sql.AutoConnect()
            For Each Table As String In New String() {"cDept", "cEmployee", "cFlowElement", "cFlowPan", "cProject", "cProjectType", "cPunch", "cRegistration", _
                                                      "cScheduleItem", "cSettings", "cTerminal", "cTransaction", "cUser", "cWorkPeriod", "hCustomers", "hShipping", "cHoliday", "cCorrectionLog"}
                ' Each listed table must exist and hold no rows once Exécuter has run; the table
                ' name is the failure message.
                Assert.True(Sql.IsTableEmpty(Table), Table)
            Next
            ' The settings table is the one that must hold a row, exactly one.
            Assert.Equal(1, Sql.SelectData("Settings").GridOfData.Count)
        Finally
            ' Use points settings.ini back at the shared database even when an assertion fails, so
            ' later tests never land on the attach catalog.
            TestDatabase.Use()
        End Try
    End Sub

    <Fact>
    Public Sub TitleButtonsFillTheToolboxFromTheDatabase()
        ' Tables are never emptied between runs, so eight characters of a new GUID keep the
        ' customer's name, the job number and the employee's name apart from earlier rows.
        Dim Key As String = Guid.NewGuid.ToString("N").Substring(0, 8)

        Dim Customer As New Tempus.hCustomers
        Customer.Info_Name = "Client " & Key
        Dim CustomerID As Integer = Customer.SaveCustomerInfo()

        Dim Project As New Tempus.cProject
        Project.ID = -1
        Project.JobNumber = Key
        Project.Title = "Projet " & Key
        Project.TimeStart = Today
        ' SaveProject's result is kept as the ID that the project toolbox's button must carry in
        ' its Tag.
        Dim ProjectID As Integer = Project.SaveProject(Project, True)

        ' Passing Nothing as the badge makes PutEmployee take the next free badge; the key serves
        ' as the last name.
        Dim EmployeeID As Integer = TestDatabase.PutEmployee(Nothing, Key)

        Dim Manager As New Tempus.frmManager
        ' Each triple is a title button, the toolbox panel it fills, and the ID that one of that
        ' panel's buttons must carry. The Integer IDs become strings in the array, so they compare
        ' with CStr(Tag).
        For Each Pair As String() In New String()() {New String() {"btnTitleEmployee", "pnlToolBoxEmployees", EmployeeID}, _
                                                     New String() {"btnTitleProject", "pnlToolBoxProjects", ProjectID}, _
                                                     New String() {"btnTitleCustomers", "pnlToolboxCustomers", CustomerID}}
            Click(Part(Manager, Pair(0)))
            Assert.Contains(Part(Of Panel)(Manager, Pair(1)).Controls.Cast(Of Control), Function(Btn) CStr(Btn.Tag) = Pair(2))
        Next
        ' Projets › Affichage › Année dernière: a year with no punch lists no project, only the
        ' add button.
        Invoke(Manager, "AnnéeDernièreToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Single(Part(Of Panel)(Manager, "pnlToolBoxProjects").Controls)
        ' Année en cours lists a project punched on its last day, 31 December.
        TimeTests.PutPunch(EmployeeID, New Date(Now.Year, 12, 31, 10, 0, 0), New Date(Now.Year, 12, 31, 11, 0, 0), ProjectID, ProjectID)
        ' The punch on 31 December of the current year puts the project in this year's list, while
        ' last year's list stayed empty above.
        Invoke(Manager, "AnnéeEnCoursToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Contains(Part(Of Panel)(Manager, "pnlToolBoxProjects").Controls.Cast(Of Control), Function(Btn) CStr(Btn.Tag) = ProjectID)
        Manager.Dispose()
    End Sub

    <Fact>
    Public Sub EmployeeButtonOpensTheEmployeeScreenWithTheStoredEmployee()
        Dim EmployeeID As Integer = TestDatabase.PutEmployee(Nothing, "Gagnon", New FieldValue("City", FieldValue.FieldTYPEOF.Text, "Lévis"), _
                                                             New FieldValue("HolidayYN", FieldValue.FieldTYPEOF.Boolean, True), _
                                                             New FieldValue("HolidayHours", FieldValue.FieldTYPEOF.Integer, 7), _
                                                             New FieldValue("Email", FieldValue.FieldTYPEOF.Text, "gagnon@exemple.ca"))

        ' The manager as it loads, then its employee toolbox and the employee's button in it.
        Dim Manager As New Tempus.frmManager
        ' Raising OnLoad runs the manager's Load handlers without showing it. The refresh timer is
        ' then switched off so its ticks cannot rebuild the screens while the test reads them.
        Raise(Manager, "OnLoad", EventArgs.Empty)
        Part(Of Timer)(Manager, "tmrRefresh").Enabled = False
        Click(Manager, "btnTitleEmployee")
        ' Single also requires that exactly one button in the toolbox is tagged with this
        ' employee's ID.
        Click(Part(Of Panel)(Manager, "pnlToolBoxEmployees").Controls.Cast(Of Control).Single(Function(Btn) CStr(Btn.Tag) = EmployeeID))

        Dim Screen As Tempus.usrEmployees = Part(Manager, "mEmployees")
        ' mEditors maps a field name to the editor control that shows it, and the checks below
        ' read the stored values through it.
        Dim Editors As Dictionary(Of String, Control) = Part(Screen, "mEditors")
        ' The employee screen must be the first control of the tab that is now selected.
        Assert.Same(Screen, Part(Of TabControl)(Manager, "tabInstances").SelectedTab.Controls(0))
        Assert.Equal("Gagnon", Editors("LastName").Text)
        Assert.Equal("Lévis", Editors("City").Text)
        Assert.True(CType(Editors("HolidayYN"), CheckBox).Checked)
        ' NumericUpDown.Value is a Decimal, so the stored integer 7 is compared as 7D.
        Assert.Equal(7D, CType(Editors("HolidayHours"), NumericUpDown).Value)
        Assert.Equal("gagnon@exemple.ca", Editors("Email").Text)
        Manager.Dispose()
    End Sub

    <Fact>
    Public Sub PreferencesAreKeptAcrossALoginWithTheToolbarHidden()
        Dim User As New Tempus.cUser
        User.UserName = "u" & Guid.NewGuid.ToString("N").Substring(0, 8)
        User.UIShowToolbarYN = False
        User.UIListEmployeesYN = True
        User.UIListProjectsYN = True
        ' SaveData returns the new row's ID, which is kept so that LoadData reads the same row
        ' later.
        User.ID = User.SaveData()

        Dim Manager As New Tempus.frmManager
        Raise(Manager, "OnLoad", EventArgs.Empty)
        Part(Of Timer)(Manager, "tmrRefresh").Enabled = False
        ' ApplyUser applies the user's preferences to the manager, and SaveUserPreferences writes
        ' them back. With the toolbar hidden, the values read back must be unchanged.
        Invoke(Manager, "ApplyUser", User)
        Invoke(Manager, "SaveUserPreferences")
        Manager.Dispose()

        Dim Stored As New Tempus.cUser
        Stored.LoadData(User.ID)
        Assert.False(Stored.UIShowToolbarYN)
        Assert.True(Stored.UIListEmployeesYN)
        Assert.True(Stored.UIListProjectsYN)
    End Sub

    <Fact>
    Public Sub LoginRaisesAuthenticateOnlyForTheRightPassword()
        Dim User As New Tempus.cUser
        User.UserName = "u" & Guid.NewGuid.ToString("N").Substring(0, 8)
        User.Password = "secret"
        User.AlterYN = True
        User.ID = User.SaveData()

        Dim Login As New Tempus.usrLogin
        Dim Authenticated As Tempus.cUser = Nothing
        ' The handler records the user it is raised with, so Nothing after a click means
        ' Authenticate was not raised.
        AddHandler Login.Authenticate, Sub(U As Tempus.cUser) Authenticated = U

        Part(Of TextBox)(Login, "txtUserName").Text = User.UserName
        Part(Of TextBox)(Login, "txtPassword").Text = "wrong"
        Invoke(Login, "btnLogin_Click", Nothing, EventArgs.Empty)
        Assert.Null(Authenticated)

        Part(Of TextBox)(Login, "txtPassword").Text = "secret"
        Invoke(Login, "btnLogin_Click", Nothing, EventArgs.Empty)
        Assert.Equal(User.ID, Authenticated.ID)
        ' The raised user carries the stored AlterYN, which shows that it was read from the saved
        ' row.
        Assert.True(Authenticated.AlterYN)
    End Sub

    <Fact>
    Public Sub FindPicksTheCustomerFoundByNameInTheCustomerScreen()
        Dim Customer As New Tempus.hCustomers
        Customer.Info_Name = "Trouvé " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Customer.Info_Town = "Québec"
        Dim CustomerID As Integer = Customer.SaveCustomerInfo()

        ' The customer screen's Rechercher opens usrFind in a dialog; the timer types the name and
        ' presses Sélectionner in it.
        Dim Customers As New Tempus.usrCustomers
        ' The click on btnFind returns only once the find dialog has closed, so the timer fills
        ' and confirms the dialog from inside it. Each 200 ms tick waits until lCtl has a parent
        ' and is visible, then stops the timer so it acts only once.
        Dim Tmr As New Timer
        Tmr.Interval = 200
        AddHandler Tmr.Tick, Sub()
                                 Dim Find As Tempus.usrFind = Part(Customers, "lCtl")
                                 If Find.Parent Is Nothing OrElse Not Find.Visible Then Exit Sub
                                 Tmr.Stop()
                                 Part(Of TextBox)(Find, "txtFind").Text = Customer.Info_Name
                                 Part(Of Button)(Find, "btnSelect").PerformClick()
                             End Sub
        Tmr.Start()
        Part(Of Button)(Customers, "btnFind").PerformClick()
        Tmr.Dispose()

        Assert.Equal(CustomerID, Part(Of Tempus.usrFind)(Customers, "lCtl").SelectedID)
        ' The town comes only from the stored customer, so its presence shows that the customer
        ' picked by name was loaded into the screen.
        Assert.Equal(Customer.Info_Town, Part(Of TextBox)(Customers, "txtClientTown").Text)
    End Sub

    <Fact>
    Public Sub SelectorAsksWhileUndefinedThenOpensTheSavedType()
        Dim Settings As New cLocalSettings(TestDatabase.SettingsFolder())
        Settings.LoadSettings()
        Settings.AppType = cLocalSettings.ApplicationType.Undefined
        Settings.SaveSettings()

        ' A manager another test left open is not the one the selector opens.
        Dim Before As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim Selector As New Tempus.frmStartupSelector
        Selector.Show()
        ' DoEvents lets the selector's Load run. With the type Undefined, the selector must stay
        ' visible and no visible manager may appear.
        Application.DoEvents()
        Assert.True(Selector.Visible)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form), Function(Frm) TypeOf Frm Is Tempus.frmManager AndAlso Frm.Visible)

        ' Choosing the manager saves the type and opens it.
        AnswerMessageBoxes(Sub() Part(Of Button)(Selector, "btnManager").PerformClick())
        Settings.LoadSettings()
        Assert.Equal(cLocalSettings.ApplicationType.Manager, Settings.AppType)
        Assert.False(Selector.Visible)
        ' The manager is looked for among frmManager forms that were not open before, so one left
        ' by another test is not taken.
        Dim Manager As Form = Application.OpenForms.Cast(Of Form).First(Function(Frm) TypeOf Frm Is Tempus.frmManager AndAlso Not Before.Contains(Frm))
        Assert.True(Manager.Visible)
        Manager.Hide()

        ' A second start opens the saved type at once.
        Dim Second As New Tempus.frmStartupSelector
        ' Show runs inside AnswerMessageBoxes so any box it raises gets an answer. With Manager
        ' saved, the selector must hide itself and the manager hidden above must be visible again.
        AnswerMessageBoxes(Sub()
                               Second.Show()
                               Application.DoEvents()
                           End Sub)
        Assert.False(Second.Visible)
        Assert.True(Manager.Visible)

        ' The refresh timer is stopped and the forms are put away. AppType goes back to Undefined
        ' so that a later start asks again.
        Part(Of Timer)(Manager, "tmrRefresh").Enabled = False
        Manager.Hide()
        Selector.Dispose()
        Second.Dispose()
        Settings.AppType = cLocalSettings.ApplicationType.Undefined
        Settings.SaveSettings()
    End Sub

End Class
