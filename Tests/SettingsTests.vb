Imports System.Reflection
Imports Elrovo.DLL
Imports Tempus

''' <summary>
''' The settings screen (Système › Configuration) through its own handlers, against the test
''' database after frmAttach has made the tables.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Every test starts with TestDatabase.Use(), so the screens load against the test database.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub UserIsAddedSavedFoundAgainAndDeleted()
        Dim lScreen As usrSettings = OpenScreen()
        ' "u" plus eight hex digits from a GUID keeps the user name unique across runs.
        Dim lName As String = "u" & Guid.NewGuid.ToString("N").Substring(0, 8)

        Click(lScreen, "BtnAddUser")
        Part(Of TextBox)(lScreen, "txtUserName").Text = lName
        Part(Of TextBox)(lScreen, "txtPassword").Text = "secret"
        Part(Of TextBox)(lScreen, "txtFirstName").Text = "Marie"
        Part(Of CheckBox)(lScreen, "chkTreatment").Checked = True
        Click(lScreen, "btnSaveUser")

        Dim lUsers As ListBox = Part(Of ListBox)(lScreen, "lstUsers")
        ' After saving, the list must select the new user.
        Assert.Equal(lName, lUsers.SelectedItem)

        ' Found again from a fresh screen.
        lScreen = OpenScreen()
        lUsers = Part(Of ListBox)(lScreen, "lstUsers")
        lUsers.SelectedIndex = lUsers.Items.IndexOf(lName)
        ' Clicking the list loads the selected user's details into the fields.
        Click(lScreen, "lstUsers")
        Assert.Equal("Marie", Part(Of TextBox)(lScreen, "txtFirstName").Text)
        Assert.True(Part(Of CheckBox)(lScreen, "chkTreatment").Checked)
        ' The test never touched optRh; it is the role this saved user is expected to come back
        ' with.
        Assert.True(Part(Of RadioButton)(lScreen, "optRh").Checked)

        AnswerMessageBoxes(Sub() Click(lScreen, "btnDeleteUser"))
        Assert.DoesNotContain(lName, lUsers.Items.Cast(Of String))
        Assert.DoesNotContain(New cUser().GetList(), Function(u) u.UserName = lName)
    End Sub

    <Fact>
    Public Sub LastAdministratorIsNotDeletedWhileOtherUsersRemain()
        ' The rule needs a single administrator in the table.
        Dim lSQL As New cSQL
        lSQL.AutoConnect()
        lSQL.Delete("cUser", "WHERE Admin<>0")
        Dim lScreen As usrSettings = OpenScreen()
        AddUser(lScreen, "chef", True)
        AddUser(lScreen, "commis", False)

        Dim lUsers As ListBox = Part(Of ListBox)(lScreen, "lstUsers")
        lUsers.SelectedIndex = lUsers.Items.IndexOf("chef")
        Click(lScreen, "lstUsers")
        ' The boxes shown are recorded; the second element of one must say the account is the only
        ' administrator.
        Dim lShown As List(Of String()) = AnswerMessageBoxes(Sub() Click(lScreen, "btnDeleteUser"))

        Assert.Contains(lShown, Function(t) t(1).Contains("seul compte administrateur"))
        ' The user stays both in the list and in the table.
        Assert.Contains("chef", lUsers.Items.Cast(Of String))
        Assert.Contains(New cUser().GetList(), Function(u) u.UserName = "chef")
    End Sub

    <Fact>
    Public Sub WorkPeriodIsAddedSavedAndDeleted()
        Dim lScreen As usrSettings = OpenScreen()
        ' "p" plus eight hex digits from a GUID keeps the period name unique.
        Dim lName As String = "p" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim lGrid As DataGridView = Part(Of DataGridView)(lScreen, "dtgWorkPeriod")

        Click(lScreen, "btnAdd")
        ' btnAdd appends a row, so the new row is the last one.
        Dim lRow As DataGridViewRow = lGrid.Rows(lGrid.Rows.Count - 1)
        lRow.Cells(0).Value = lName
        ' "Lundi" must be stored as day 2, "8h30" as 8:30 and "16.45" as 16:45.
        lRow.Cells(1).Value = "Lundi"
        lRow.Cells(2).Value = "8h30"
        lRow.Cells(3).Value = "16.45"
        ' Saving twice must not add a second row; Single at the next line fails on a duplicate.
        SaveScreen(lScreen)
        SaveScreen(lScreen)

        Dim lSaved As cWorkPeriod = New cWorkPeriod().LoadList().Single(Function(w) w.Name = lName)
        Assert.Equal(2, lSaved.Day)
        Assert.Equal(New TimeSpan(8, 30, 0), lSaved.TimeStart.TimeOfDay)
        Assert.Equal(New TimeSpan(16, 45, 0), lSaved.TimeEnd.TimeOfDay)

        ' Saved twice and deleted on the same screen: the grid holds the stored rows after a save,
        ' so the row blanked there is removed by the next save.
        lGrid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = lName).Cells(0).Selected = True
        Click(lScreen, "btnDelete")
        SaveScreen(lScreen)
        Assert.DoesNotContain(New cWorkPeriod().LoadList(), Function(w) w.Name = lName)

        ' A new period saved twice is one row, which its Delete removes.
        lSaved.ID = 0
        lSaved.Save()
        lSaved.Save()
        Assert.Single(New cWorkPeriod().LoadList(), Function(w) w.Name = lName)
        lSaved.Delete()
        Assert.DoesNotContain(New cWorkPeriod().LoadList(), Function(w) w.Name = lName)
    End Sub

    <Fact>
    Public Sub ProjectTypeIsCreatedWithTwoLevelsAndDefaultsThenALevelIsDeleted()
        Dim lScreen As usrSettings = OpenScreen()
        Dim lName As String = "t" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim lTypes As ComboBox = Part(Of ComboBox)(lScreen, "cboTypeProject")
        Dim lLevels As ListBox = Part(Of ListBox)(lScreen, "lstLevels")

        ' A new type is made from its name, and the combo box must show it.
        Click(lScreen, "btnProjectNew")
        Part(Of TextBox)(lScreen, "txtProjectTypeName").Text = lName
        Click(lScreen, "btnProjectCreate")
        Assert.Equal(lName, lTypes.Text)
        ' The stored type supplies the LevelID that its levels and default sub-levels are keyed
        ' by.
        Dim lLevelID As Integer = New cProjectType().GetList().Single(Function(t) t.Name = lName).LevelID

        ' AddLevel gives "Phase" the defaults Plan (40) and Montage (60), and "Tâche" only Revue.
        AddLevel(lScreen, "Phase", "Plan", "Montage")
        AddLevel(lScreen, "Tâche", "Revue")
        Assert.Equal({lName, "Phase", "Tâche"}, lLevels.Items.Cast(Of String))
        Dim lDefaults As List(Of cProjectType) = New cProjectType().GetDefaultLevels(lLevelID, 1)
        ' Level 1 must have three entries by production order. The first has no default level; &
        ' "" turns Nothing into "", so Nothing and "" both match.
        Assert.Equal({"", "Plan", "Montage"}, lDefaults.OrderBy(Function(t) t.ProductionOrder).Select(Function(t) t.DefaultLevel & ""))
        Assert.Equal(40, lDefaults.Single(Function(t) t.DefaultLevel = "Plan").PcTime)

        ' The level editor reads the defaults back.
        lLevels.SelectedIndex = 1
        Click(lScreen, "btnAlterLevel")
        Assert.Equal({"Plan", "Montage"}, Part(Of DataGridView)(lScreen, "dtgDefaultLevels").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        Click(lScreen, "btnGridCancel")

        ' Index 2 is "Tâche". Once its deletion is confirmed, its defaults under level 2 must be
        ' gone too.
        lLevels.SelectedIndex = 2
        AnswerMessageBoxes(Sub() Click(lScreen, "btnDeleteLevel"))
        Assert.Equal({lName, "Phase"}, lLevels.Items.Cast(Of String))
        Assert.Empty(New cProjectType().GetDefaultLevels(lLevelID, 2))
    End Sub

    <Fact>
    Public Sub TerminalDetailsAreSavedAndTheTerminalDeleted()
        Dim lName As String = "POSTE-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        ' SubScribe registers the terminal by name and address, so the screen opened next lists
        ' it.
        Call New cTerminal().SubScribe(lName, "127.0.0.1", False)
        Dim lScreen As usrSettings = OpenScreen()
        Dim lGrid As DataGridView = Part(Of DataGridView)(lScreen, "dtgTerminals")
        ' The name is in column 0, and the matching row's index is kept for the click and for the
        ' check of column 3.
        Dim lIndex As Integer = lGrid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = lName).Index

        ' The grid's protected OnCellClick is raised as a click on that row would raise it, which
        ' fills the terminal panel.
        Raise(lGrid, "OnCellClick", New DataGridViewCellEventArgs(0, lIndex))
        Assert.Equal(lName, Part(Of Label)(lScreen, "lblTerminalName").Text)
        Part(Of TextBox)(lScreen, "txtTermDetails").Text = "Entrée nord"
        Click(lScreen, "btnTermSaveDetails")

        Dim lTerminal As New cTerminal
        lTerminal.Load(lName)
        Assert.Equal("Entrée nord", lTerminal.Details)
        ' The saved details must show both in the table and in the grid's column 3.
        Assert.Equal("Entrée nord", lGrid.Rows(lIndex).Cells(3).Value)

        AnswerMessageBoxes(Sub() Click(lScreen, "btnTerminalDelete"))
        Assert.DoesNotContain(lGrid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = lName)
    End Sub

    <Fact>
    Public Sub PastedDatabasePasswordIsSavedAndAnUntouchedOneKept()
        ' The stored password is decrypted first so that Finally can write it back whatever the
        ' test does.
        Dim lStored As New cLocalSettings(TestDatabase.SettingsFolder())
        lStored.LoadSettings()
        Dim lPassword As String = New cSecurity().DecryptString(lStored.SQLPassword)
        Try
            ' Saved untouched, the stored password stays.
            Assert.Empty(AnswerMessageBoxes(Sub() Click(OpenScreen(), "btnSaveBasicSettings")))
            lStored.LoadSettings()
            Assert.Equal(lPassword, New cSecurity().DecryptString(lStored.SQLPassword))

            ' A paste changes the text with no key pressed.
            Dim lScreen As usrSettings = OpenScreen()
            ' Setting Text raises no key events, as when text is pasted. The new password must
            ' still be saved.
            Part(Of TextBox)(lScreen, "txtSQLPassword").Text = "colle"
            AnswerMessageBoxes(Sub() Click(lScreen, "btnSaveBasicSettings"))
            lStored.LoadSettings()
            Assert.Equal("colle", New cSecurity().DecryptString(lStored.SQLPassword))
        Finally
            ' The original password is written back, so later tests connect as before.
            lStored.SQLPassword = New cSecurity().EncryptString(lPassword)
            lStored.SaveSettings()
        End Try
    End Sub

    <Fact>
    Public Sub CompanySettingsAreSavedFromTheScreenAndLoadedBack()
        Dim lScreen As usrSettings = OpenScreen()
        Dim lCompany As String = "Ébénisterie " & Guid.NewGuid.ToString("N").Substring(0, 6)
        ' One second of slack lets a DateSet stamped in the same second, or stored without
        ' fractions, still count as after the save.
        Dim lBefore As Date = Now.AddSeconds(-1)

        lScreen.txtCompanyName.Text = lCompany
        lScreen.txtTown.Text = "Québec"
        lScreen.txtOvertimeWeekHour.Text = "40"
        lScreen.txtRemLate.Text = "5"
        lScreen.chkINfromSch.Checked = True
        lScreen.chkOUTfromSch.Checked = False
        lScreen.txtCodeClient.Text = "C-1"
        lScreen.txtSecurityCode.Text = "S-2"
        lScreen.txtEmail.Text = "paie@exemple.qc.ca"
        lScreen.chkPausePaid.Checked = True
        SaveScreen(lScreen)

        ' A new screen reads everything back. RemLate and CodeClient are checked through cSettings
        ' instead of the screen.
        lScreen = OpenScreen()
        Assert.Equal(lCompany, lScreen.txtCompanyName.Text)
        Assert.Equal("Québec", lScreen.txtTown.Text)
        Assert.Equal("40", lScreen.txtOvertimeWeekHour.Text)
        Assert.True(lScreen.chkINfromSch.Checked)
        Assert.False(lScreen.chkOUTfromSch.Checked)
        Assert.Equal("S-2", lScreen.txtSecurityCode.Text)
        Assert.Equal("paie@exemple.qc.ca", lScreen.txtEmail.Text)
        Assert.True(lScreen.chkPausePaid.Checked)
        ' The logo box must hold an image after loading.
        Assert.NotNull(lScreen.picLogo.Image)

        Dim lSettings As New cSettings
        lSettings.LoadSettings()
        ' The text "5" comes back from the settings as the number 5.
        Assert.Equal(5, lSettings.RemLate)
        Assert.Equal("C-1", lSettings.CodeClient)
        Assert.True(lSettings.DateSet >= lBefore)
    End Sub

    <Fact>
    Public Sub ProjectEditorKeepsItsCustomerSavesAnElementAndNumbersTheNextProject()
        Dim lType As New cProjectType
        lType.ID = -1
        ' ID -1 and the next free LevelID make a new type. Level 0 "Projet" carries the "CUI-"
        ' prefix, and level 1 "Lot" is saved under the same LevelID.
        lType.LevelID = lType.GetLastLevelID + 1
        lType.Name = "Projet"
        lType.DefaultLevel = ""
        lType.SaveProjectType(lType)
        lType.SavePrefix(lType.LevelID, "CUI-")
        lType.Level = 1
        lType.Name = "Lot"
        lType.DefaultLevel = Nothing
        lType.SaveProjectType(lType)
        Dim lCustomer As New hCustomers
        lCustomer.Info_Name = "Tremblay"
        Dim lCustomerID As Integer = lCustomer.SaveCustomerInfo()

        ' Opened on a customer, as the customer screen's "Ajouter un projet" does.
        Dim lEditor As New usrProject
        lEditor.CustomerID = lCustomerID
        ' CustomerID is set before Load, as the customer screen does, so the project opens on that
        ' customer.
        Raise(lEditor, "OnLoad", EventArgs.Empty)
        Dim lTypes As ComboBox = Part(Of ComboBox)(lEditor, "cboTypeProject")
        ' The last entry is taken to be the type just saved.
        lTypes.SelectedIndex = lTypes.Items.Count - 1
        Click(lEditor, "btnCreateProject")
        Part(Of TextBox)(lEditor, "txtProjectTitle").Text = "Cuisine Tremblay"
        Click(lEditor, "btnMainSave")
        ' The editor's private project must keep the customer after the save.
        Assert.Equal(lCustomerID, Part(Of cProject)(lEditor, "mProject").CustomerID)

        Dim lTree As TreeView = Part(Of TreeView)(lEditor, "treProjectContent")
        ' The root node is selected and AfterSelect is raised, as a click would do, so the new
        ' element goes under the project.
        lTree.SelectedNode = lTree.Nodes(0)
        Raise(lTree, "OnAfterSelect", New TreeViewEventArgs(lTree.Nodes(0)))
        Click(lEditor, "btnAddItem")
        Part(Of TextBox)(lEditor, "txtElementTitle").Text = "Armoires"
        Part(Of DateTimePicker)(lEditor, "dtpElementEnd").Value = New Date(2040, 5, 1)
        Click(lEditor, "btnSaveProject")

        Dim lElement As TreeNode = lTree.Nodes(0).Nodes.Cast(Of TreeNode).Single()
        Assert.Equal("Armoires", lElement.Text)
        ' The project saved again as it stands leaves its element's end date where it was.
        Click(lEditor, "btnMainSave")
        ' The node's Tag holds the element's project ID. Saving the main project again must leave
        ' the element's end date at May 1 2040.
        Assert.Equal(New Date(2040, 5, 1), New cProject().GetProject(CInt(lElement.Tag), True).DateRequired)

        ' The next new project's number carries the type's prefix once.
        lEditor.SelectProject(-1)
        Click(lEditor, "btnCreateProject")
        Click(lEditor, "btnGetJobNumber")
        ' The number must be the prefix once followed by four digits, for example "CUI-0001" and
        ' never "CUI-CUI-0001".
        Assert.Matches("^CUI-\d{4}$", Part(Of TextBox)(lEditor, "txtJobNumber").Text)

        ' Two users asking numbers of the type at the same time never get the same one.
        Dim lNumbers As New Concurrent.ConcurrentBag(Of String)
        ' Two tasks ask 15 numbers each at the same time, and all 30 must differ.
        Dim lAsk As Action = Sub()
                                 For i As Integer = 1 To 15
                                     lNumbers.Add(lType.GetNextJobNumber(lType.LevelID))
                                 Next
                             End Sub
        Task.WaitAll(Task.Run(lAsk), Task.Run(lAsk))
        Assert.Equal(30, lNumbers.Distinct().Count)
    End Sub

    <Fact>
    Public Sub LogoPickedInThePictureBrowserFitsTheLogoBox()
        Dim lScreen As New usrSettings
        ' The picture dialog is modal, so the click below returns only after it closes. A timer
        ' ticking every 50 ms works the dialog from inside it.
        Dim lTimer As New Timer
        lTimer.Interval = 50
        ' In the browser that "Sélectionner" opens, a 400 × 100 picture is chosen.
        AddHandler lTimer.Tick, Sub()
                                    ' Ticks do nothing until the visible form titled "Logo" is
                                    ' found. The timer then stops so the dialog is worked only
                                    ' once.
                                    Dim lForm As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Logo" AndAlso f.Visible)
                                    If lForm Is Nothing Then Exit Sub
                                    lTimer.Stop()
                                    Dim lBrowser As usrPictureBrowser = lForm.Controls.OfType(Of usrPictureBrowser).Single()
                                    ' The private mImage field is set directly to a 400 × 100
                                    ' bitmap, as if the picture had been chosen, and then Select
                                    ' is clicked.
                                    GetType(usrPictureBrowser).GetField("mImage", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(lBrowser, New Bitmap(400, 100))
                                    Click(lBrowser, "btnSelect")
                                End Sub
        lTimer.Start()
        Click(lScreen, "btnSelectLogo")
        lTimer.Dispose()

        ' A 400 × 100 picture scaled by 0.45 gives 180 × 45, which keeps its 4:1 shape.
        Assert.Equal(New Size(180, 45), lScreen.picLogo.Image.Size)
    End Sub

    <Fact>
    Public Sub LockedScreenKeepsOnlyTheLocalSettingsTab()
        Dim lScreen As New usrSettings
        ' With IsLockedForTerminal set before Load, only the local settings tab may remain.
        lScreen.IsLockedForTerminal = True
        Raise(lScreen, "OnLoad", EventArgs.Empty)

        Assert.Equal({"tabLocalSettings"}, Part(Of TabControl)(lScreen, "tabSettings").TabPages.Cast(Of TabPage).Select(Function(t) t.Name))
    End Sub

    ' ---- helpers

    ''' <summary>
    ''' A settings screen loaded as its Load event does; a message box shown while loading fails
    ''' the test.
    ''' </summary>
    Private Function OpenScreen() As usrSettings
        ' Load is raised as the control's own Load would be. Any message box shown while loading
        ' fails the test.
        Dim lScreen As New usrSettings
        Assert.Empty(AnswerMessageBoxes(Sub() Raise(lScreen, "OnLoad", EventArgs.Empty)))
        Return lScreen
    End Function

    ''' <summary>The screen's "Enregistrer"; a message box shown fails the test.</summary>
    Private Sub SaveScreen(ByVal Screen As usrSettings)
        Assert.Empty(AnswerMessageBoxes(Sub() Click(Screen, "btnSaveSettings")))
    End Sub

    Private Sub AddUser(ByVal Screen As usrSettings, ByVal Name As String, ByVal Admin As Boolean)
        ' The user is saved with only a name and the administrator option set as asked.
        Click(Screen, "BtnAddUser")
        Part(Of TextBox)(Screen, "txtUserName").Text = Name
        Part(Of RadioButton)(Screen, "optAdministrator").Checked = Admin
        Click(Screen, "btnSaveUser")
    End Sub

    ''' <summary>"Ajouter un Niveau" with its default sub-levels (40 % of the time for the first).</summary>
    Private Sub AddLevel(ByVal Screen As usrSettings, ByVal Name As String, ByVal ParamArray Defaults() As String)
        ' Each default goes in its own new grid row with its name, the time share ("40" for the
        ' first, "60" for the others) and its order from 1. Two defaults therefore make 100.
        Dim lGrid As DataGridView = Part(Of DataGridView)(Screen, "dtgDefaultLevels")
        Click(Screen, "btnAddLevel")
        Part(Of TextBox)(Screen, "txtLevelName").Text = Name
        For i As Integer = 0 To Defaults.Length - 1
            Click(Screen, "btnAddNewSubLevel")
            lGrid.Rows(i).Cells(0).Value = Defaults(i)
            lGrid.Rows(i).Cells(1).Value = IIf(i = 0, "40", "60")
            lGrid.Rows(i).Cells(2).Value = i + 1
        Next
        ' Saving the grid stores the level together with its defaults.
        Click(Screen, "btnGridSave")
    End Sub

End Class
