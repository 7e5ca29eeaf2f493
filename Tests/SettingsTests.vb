Imports System.Reflection
Imports Elrovo.DLL
Imports Tempus

''' <summary>
''' The settings screen (Système › Configuration) through its own handlers, against the test
''' database after frmAttach has made the tables.
''' </summary>
Public Class SettingsTests

    Private Shared mTablesMade As Boolean

    Public Sub New()
        TestDatabase.Use()
        If Not mTablesMade Then
            ' frmAttach's own "Exécuter"; once the tables exist it ends without its message.
            Dim lAttach As New frmAttach
            Invoke(lAttach, "ListScenario")
            AnswerMessageBoxes(Sub() Invoke(lAttach, "btnRun_Click", Nothing, EventArgs.Empty))
            mTablesMade = True
        End If
    End Sub

    <Fact>
    Public Sub UserIsAddedSavedFoundAgainAndDeleted()
        Dim lScreen As usrSettings = OpenScreen()
        Dim lName As String = "u" & Guid.NewGuid.ToString("N").Substring(0, 8)

        Invoke(lScreen, "BtnAddUser_Click", Nothing, EventArgs.Empty)
        Find(Of TextBox)(lScreen, "txtUserName").Text = lName
        Find(Of TextBox)(lScreen, "txtPassword").Text = "secret"
        Find(Of TextBox)(lScreen, "txtFirstName").Text = "Marie"
        Find(Of CheckBox)(lScreen, "chkTreatment").Checked = True
        Invoke(lScreen, "btnSaveUser_Click", Nothing, EventArgs.Empty)

        Dim lUsers As ListBox = Find(Of ListBox)(lScreen, "lstUsers")
        Assert.Equal(lName, lUsers.SelectedItem)

        ' Found again from a fresh screen.
        lScreen = OpenScreen()
        lUsers = Find(Of ListBox)(lScreen, "lstUsers")
        lUsers.SelectedIndex = lUsers.Items.IndexOf(lName)
        Invoke(lScreen, "lstUsers_Click", Nothing, EventArgs.Empty)
        Assert.Equal("Marie", Find(Of TextBox)(lScreen, "txtFirstName").Text)
        Assert.True(Find(Of CheckBox)(lScreen, "chkTreatment").Checked)
        Assert.True(Find(Of RadioButton)(lScreen, "optRh").Checked)

        AnswerMessageBoxes(Sub() Invoke(lScreen, "btnDeleteUser_Click", Nothing, EventArgs.Empty))
        Assert.DoesNotContain(lName, lUsers.Items.Cast(Of String))
        Assert.DoesNotContain(New cUser().GetList(), Function(u) u.UserName = lName)
    End Sub

    <Fact>
    Public Sub LastAdministratorIsNotDeletedWhileOtherUsersRemain()
        Dim lSQL As New cSQL
        lSQL.AutoConnect()
        lSQL.Delete("cUser")
        Dim lScreen As usrSettings = OpenScreen()
        AddUser(lScreen, "chef", True)
        AddUser(lScreen, "commis", False)

        Dim lUsers As ListBox = Find(Of ListBox)(lScreen, "lstUsers")
        lUsers.SelectedIndex = lUsers.Items.IndexOf("chef")
        Invoke(lScreen, "lstUsers_Click", Nothing, EventArgs.Empty)
        Dim lShown As List(Of String) = AnswerMessageBoxes(Sub() Invoke(lScreen, "btnDeleteUser_Click", Nothing, EventArgs.Empty))

        Assert.Contains(lShown, Function(t) t.Contains("seul compte administrateur"))
        Assert.Contains("chef", lUsers.Items.Cast(Of String))
        Assert.Contains(New cUser().GetList(), Function(u) u.UserName = "chef")
    End Sub

    <Fact>
    Public Sub WorkPeriodIsAddedSavedAndDeleted()
        Dim lScreen As usrSettings = OpenScreen()
        Dim lName As String = "p" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim lGrid As DataGridView = Find(Of DataGridView)(lScreen, "dtgWorkPeriod")

        Invoke(lScreen, "btnAdd_Click", Nothing, EventArgs.Empty)
        Dim lRow As DataGridViewRow = lGrid.Rows(lGrid.Rows.Count - 1)
        lRow.Cells(0).Value = lName
        lRow.Cells(1).Value = "Lundi"
        lRow.Cells(2).Value = "8h30"
        lRow.Cells(3).Value = "16.45"
        SaveScreen(lScreen)

        Dim lSaved As cWorkPeriod = New cWorkPeriod().LoadList().Single(Function(w) w.Name = lName)
        Assert.Equal(2, lSaved.Day)
        Assert.Equal(New TimeSpan(8, 30, 0), lSaved.TimeStart.TimeOfDay)
        Assert.Equal(New TimeSpan(16, 45, 0), lSaved.TimeEnd.TimeOfDay)

        ' Deleted through a fresh screen: the row is blanked and the next save removes it.
        lScreen = OpenScreen()
        lGrid = Find(Of DataGridView)(lScreen, "dtgWorkPeriod")
        lGrid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = lName).Cells(0).Selected = True
        Invoke(lScreen, "btnDelete_Click", Nothing, EventArgs.Empty)
        SaveScreen(lScreen)
        Assert.DoesNotContain(New cWorkPeriod().LoadList(), Function(w) w.Name = lName)
    End Sub

    <Fact>
    Public Sub ProjectTypeIsCreatedWithTwoLevelsAndDefaultsThenALevelIsDeleted()
        Dim lScreen As usrSettings = OpenScreen()
        Dim lName As String = "t" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim lTypes As ComboBox = Find(Of ComboBox)(lScreen, "cboTypeProject")
        Dim lLevels As ListBox = Find(Of ListBox)(lScreen, "lstLevels")

        Invoke(lScreen, "btnProjectNew_Click", Nothing, EventArgs.Empty)
        Find(Of TextBox)(lScreen, "txtProjectTypeName").Text = lName
        Invoke(lScreen, "btnProjectCreate_Click", Nothing, EventArgs.Empty)
        Assert.Equal(lName, lTypes.Text)
        Dim lLevelID As Integer = New cProjectType().GetList().Single(Function(t) t.Name = lName).LevelID

        AddLevel(lScreen, "Phase", "Plan", "Montage")
        AddLevel(lScreen, "Tâche", "Revue")
        Assert.Equal({lName, "Phase", "Tâche"}, lLevels.Items.Cast(Of String))
        Dim lDefaults As List(Of cProjectType) = New cProjectType().GetDefaultLevels(lLevelID, 1)
        Assert.Equal({"", "Plan", "Montage"}, lDefaults.OrderBy(Function(t) t.ProductionOrder).Select(Function(t) t.DefaultLevel & ""))
        Assert.Equal(40, lDefaults.Single(Function(t) t.DefaultLevel = "Plan").PcTime)

        ' The level editor reads the defaults back.
        lLevels.SelectedIndex = 1
        Invoke(lScreen, "btnAlterLevel_Click", Nothing, EventArgs.Empty)
        Assert.Equal({"Plan", "Montage"}, Find(Of DataGridView)(lScreen, "dtgDefaultLevels").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        Invoke(lScreen, "btnGridCancel_Click", Nothing, EventArgs.Empty)

        lLevels.SelectedIndex = 2
        AnswerMessageBoxes(Sub() Invoke(lScreen, "btnDeleteLevel_Click", Nothing, EventArgs.Empty))
        Assert.Equal({lName, "Phase"}, lLevels.Items.Cast(Of String))
        Assert.Empty(New cProjectType().GetDefaultLevels(lLevelID, 2))
    End Sub

    <Fact>
    Public Sub TerminalDetailsAreSavedAndTheTerminalDeleted()
        Dim lName As String = "POSTE-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Call New cTerminal().SubScribe(lName, "127.0.0.1", False)
        Dim lScreen As usrSettings = OpenScreen()
        Dim lGrid As DataGridView = Find(Of DataGridView)(lScreen, "dtgTerminals")
        Dim lIndex As Integer = lGrid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = lName).Index

        Invoke(lScreen, "dtgTerminals_CellClick", Nothing, New DataGridViewCellEventArgs(0, lIndex))
        Assert.Equal(lName, Find(Of Label)(lScreen, "lblTerminalName").Text)
        Find(Of TextBox)(lScreen, "txtTermDetails").Text = "Entrée nord"
        Invoke(lScreen, "btnTermSaveDetails_Click", Nothing, EventArgs.Empty)

        Dim lTerminal As New cTerminal
        lTerminal.Load(lName)
        Assert.Equal("Entrée nord", lTerminal.Details)
        Assert.Equal("Entrée nord", lGrid.Rows(lIndex).Cells(3).Value)

        AnswerMessageBoxes(Sub() Invoke(lScreen, "btnTerminalDelete_Click", Nothing, EventArgs.Empty))
        Assert.DoesNotContain(lGrid.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells(0).Value) = lName)
    End Sub

    <Fact>
    Public Sub CompanySettingsAreSavedFromTheScreenAndLoadedBack()
        Dim lScreen As usrSettings = OpenScreen()
        Dim lCompany As String = "Ébénisterie " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lBefore As Date = Now.AddSeconds(-1)

        lScreen.txtCompanyName.Text = lCompany
        lScreen.txtTown.Text = "Québec"
        lScreen.txtOvertimeWeekHour.Text = "40"
        lScreen.txtRemLate.Text = "5"
        lScreen.chkINfromSch.Checked = True
        lScreen.chkOUTfromSch.Checked = False
        lScreen.txtCodeClient.Text = "C-1"
        lScreen.txtSecurityCode.Text = "S-2"
        SaveScreen(lScreen)

        lScreen = OpenScreen()
        Assert.Equal(lCompany, lScreen.txtCompanyName.Text)
        Assert.Equal("Québec", lScreen.txtTown.Text)
        Assert.Equal("40", lScreen.txtOvertimeWeekHour.Text)
        Assert.True(lScreen.chkINfromSch.Checked)
        Assert.False(lScreen.chkOUTfromSch.Checked)
        Assert.Equal("S-2", lScreen.txtSecurityCode.Text)
        Assert.NotNull(lScreen.picLogo.Image)

        Dim lSettings As New cSettings
        lSettings.LoadSettings()
        Assert.Equal(5, lSettings.RemLate)
        Assert.Equal("C-1", lSettings.CodeClient)
        Assert.True(lSettings.DateSet >= lBefore)
    End Sub

    ' ---- helpers

    ''' <summary>
    ''' A settings screen loaded as its Load event does; a message box shown while loading fails
    ''' the test.
    ''' </summary>
    Private Function OpenScreen() As usrSettings
        Dim lScreen As New usrSettings
        Assert.Empty(AnswerMessageBoxes(Sub() Invoke(lScreen, "LoadSettings")))
        Return lScreen
    End Function

    ''' <summary>The screen's "Enregistrer"; a message box shown fails the test.</summary>
    Private Sub SaveScreen(ByVal Screen As usrSettings)
        Assert.Empty(AnswerMessageBoxes(Sub() Invoke(Screen, "btnSaveSettings_Click_1", Nothing, EventArgs.Empty)))
    End Sub

    Private Sub AddUser(ByVal Screen As usrSettings, ByVal Name As String, ByVal Admin As Boolean)
        Invoke(Screen, "BtnAddUser_Click", Nothing, EventArgs.Empty)
        Find(Of TextBox)(Screen, "txtUserName").Text = Name
        Find(Of RadioButton)(Screen, "optAdministrator").Checked = Admin
        Invoke(Screen, "btnSaveUser_Click", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>"Ajouter un Niveau" with its default sub-levels (40 % of the time for the first).</summary>
    Private Sub AddLevel(ByVal Screen As usrSettings, ByVal Name As String, ByVal ParamArray Defaults() As String)
        Dim lGrid As DataGridView = Find(Of DataGridView)(Screen, "dtgDefaultLevels")
        Invoke(Screen, "btnAddLevel_Click", Nothing, EventArgs.Empty)
        Find(Of TextBox)(Screen, "txtLevelName").Text = Name
        For i As Integer = 0 To Defaults.Length - 1
            Invoke(Screen, "btnAddNewSubLevel_Click", Nothing, EventArgs.Empty)
            lGrid.Rows(i).Cells(0).Value = Defaults(i)
            lGrid.Rows(i).Cells(1).Value = IIf(i = 0, "40", "60")
            lGrid.Rows(i).Cells(2).Value = i + 1
        Next
        Invoke(Screen, "btnGridSave_Click", Nothing, EventArgs.Empty)
    End Sub

    Private Shared Function Find(Of T As Control)(ByVal Screen As Control, ByVal Name As String) As T
        Return CType(Screen.Controls.Find(Name, True)(0), T)
    End Function

    Private Shared Sub Invoke(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object)
        Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(Target, Args)
    End Sub

    ''' <summary>
    ''' Runs Action, answering "Oui"/"OK" to every message box it shows, and returns their texts.
    ''' </summary>
    Private Shared Function AnswerMessageBoxes(ByVal Action As Action) As List(Of String)
        Dim lTexts As New List(Of String)
        Dim lTimer As New Timer
        lTimer.Interval = 50
        AddHandler lTimer.Tick, Sub()
                                    For Each lForm As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If lForm.GetType().Name = "MessageBoxForm" AndAlso lForm.Visible Then
                                            lTexts.Add(CStr(lForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(lForm)))
                                            lForm.DialogResult = DialogResult.Yes
                                        End If
                                    Next
                                End Sub
        lTimer.Start()
        Try
            Action()
        Finally
            lTimer.Dispose()
        End Try
        Return lTexts
    End Function

End Class
