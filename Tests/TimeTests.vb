Imports Elrovo.DLL

''' <summary>
''' Holidays, punches, the time report (usrTimeAnalyse.LoadData), the month schedule
''' (usrSchedule.ShowSchedule) and the production monitor (usrTaskMonitor.LoadProject), against
''' the database of TEMPUS_TEST_DB. Each test owns its employee IDs, years and job numbers.
''' </summary>
Public Class TimeTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so TestDatabase.Use runs before
    ''' every test method.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>A closed punch entered as a manual entry is (AlterPunch with ID -1).</summary>
    Friend Shared Sub PutPunch(ByVal EmployeeID As Integer, ByVal TimeIN As Date, ByVal TimeOUT As Date, Optional ByVal ProjectID As Integer = 0, Optional ByVal MasterID As Integer = 0)
        Dim oPunch As New cPunch
        ' With ID -1, AlterPunch takes the punch as a new manual entry; both times are set, so the
        ' punch is closed at once.
        oPunch.ID = -1
        oPunch.EmployeeID = EmployeeID
        oPunch.TimeIN = TimeIN
        oPunch.TimeOUT = TimeOUT
        ' With both IDs left at 0 the punch belongs to no project; the project test below uses
        ' such a punch as the one its filter must drop.
        oPunch.ProjectID = ProjectID
        oPunch.ProjectMasterID = MasterID
        oPunch.Details = ""
        oPunch.AlterPunch()
    End Sub

    <Fact>
    Public Sub HolidaySavedIsReadBackByGetHolidays()
        Dim oHoliday As New cHoliday
        ' Removes the 2037 holidays left by earlier runs against the same database, so exactly one
        ' holiday remains once this one is saved.
        For Each oOld As cHoliday In oHoliday.GetHolidays(2037)
            oOld.Delete()
        Next
        oHoliday.Year = 2037
        oHoliday.Month = 6
        oHoliday.Day = 24
        oHoliday.Details = "Fête nationale"
        oHoliday.Save()

        ' GetHolidays is filtered again on Year, so the count checks only that year's rows.
        Dim oList As List(Of cHoliday) = New cHoliday().GetHolidays(2037).FindAll(Function(h) h.Year = 2037)
        Assert.Single(oList)
        Assert.True(oList(0).DateIsEquals(New Date(2037, 6, 24)))
        Assert.Equal("Fête nationale", oList(0).Details)
    End Sub

    <Fact>
    Public Sub PunchInThenOutGivesInThenOutState()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7201")
        Dim oPunch As New cPunch
        Dim oInfo As New cPunch
        Dim oState As cPunch.PunchState

        ' The first punch of an employee with no punch returns _NoPunch, yet it leaves the
        ' employee _IN, with the time given as TimeIN.
        Assert.Equal(cPunch.PunchState._NoPunch, oPunch.Punch(lEmp, New Date(2036, 3, 3, 8, 0, 0)))
        ' GetEmployeeCurrentState returns nothing itself; it fills oState and oInfo, which are
        ' passed by reference.
        oPunch.GetEmployeeCurrentState(lEmp, oState, oInfo)
        Assert.Equal(cPunch.PunchState._IN, oState)
        Assert.Equal(New Date(2036, 3, 3, 8, 0, 0), oInfo.TimeIN)

        Assert.Equal(cPunch.PunchState._Out, oPunch.Punch(lEmp, New Date(2036, 3, 3, 11, 30, 0)))
        oState = cPunch.PunchState._Out
        ' oInfo is renewed so that the TimeOUT read next can only come from this call.
        oInfo = New cPunch
        oPunch.GetEmployeeCurrentState(lEmp, oState, oInfo)
        Assert.Equal(cPunch.PunchState._Out, oState)
        Assert.Equal(New Date(2036, 3, 3, 11, 30, 0), oInfo.TimeOUT)
    End Sub

    <Fact>
    Public Sub PauseReadsInPauseAndTheNextPunchResumes()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7202")
        Dim oPunch As New cPunch
        Dim oInfo As New cPunch
        Dim oState As cPunch.PunchState

        oPunch.Punch(lEmp, New Date(2036, 3, 4, 8, 0, 0))
        ' The arguments after the time are project ID, master ID and a pause flag, as in the
        ' monitor test's call; True closes the open punch as a pause.
        oPunch.Punch(lEmp, New Date(2036, 3, 4, 10, 0, 0), 0, 0, True)
        oPunch.GetEmployeeCurrentState(lEmp, oState, oInfo)
        Assert.Equal(cPunch.PunchState._InPause, oState)

        ' After a pause, a plain punch returns _IN and the employee is working again.
        Assert.Equal(cPunch.PunchState._IN, oPunch.Punch(lEmp, New Date(2036, 3, 4, 10, 15, 0)))
        ' oState is set to a value other than the one expected, so the assertion below shows that
        ' GetEmployeeCurrentState wrote it.
        oState = cPunch.PunchState._Out
        oPunch.GetEmployeeCurrentState(lEmp, oState, oInfo)
        Assert.Equal(cPunch.PunchState._IN, oState)
    End Sub

    ''' <summary>The week of Sunday 2038-03-07 to Saturday 2038-03-13, as usrTimeReport sets it.</summary>
    Private Shared Function AnalyseWeek(ByVal EmployeeID As Integer, ByVal Holidays As List(Of cHoliday)) As usrTimeAnalyse
        ' LoadData reads EmployeeID, ListHolidays and the two bounds, so all four are set before
        ' it is called.
        Dim oAnalyse As New usrTimeAnalyse
        oAnalyse.EmployeeID = EmployeeID
        oAnalyse.ListHolidays = Holidays
        oAnalyse.TimeFrom = New Date(2038, 3, 7)
        ' TimeTo is midnight of the Saturday, yet a punch that evening is counted, so the whole
        ' last day is inside the range.
        oAnalyse.TimeTo = New Date(2038, 3, 13)
        Return oAnalyse
    End Function

    <Fact>
    Public Sub LoadDataTotalsThePunchesOfTheWeek()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7101")
        ' The punch on the Saturday before and the one on the Sunday after fall outside the week.
        ' The three inside give 4:00 + 4:30 + 3:00 = 11:30 from three punches.
        PutPunch(lEmp, New Date(2038, 3, 6, 8, 0, 0), New Date(2038, 3, 6, 12, 0, 0))
        PutPunch(lEmp, New Date(2038, 3, 8, 8, 0, 0), New Date(2038, 3, 8, 12, 0, 0))
        PutPunch(lEmp, New Date(2038, 3, 8, 13, 0, 0), New Date(2038, 3, 8, 17, 30, 0))
        PutPunch(lEmp, New Date(2038, 3, 13, 20, 0, 0), New Date(2038, 3, 13, 23, 0, 0))
        PutPunch(lEmp, New Date(2038, 3, 14, 8, 0, 0), New Date(2038, 3, 14, 12, 0, 0))

        Dim oAnalyse As usrTimeAnalyse = AnalyseWeek(lEmp, New List(Of cHoliday))
        oAnalyse.LoadData(cPunch.ShowPaidStatus.All, cPunch.ShowBilledStatus.All)

        Assert.True(oAnalyse.ContainsData)
        Assert.Equal(3, oAnalyse.GetPunchList.Count)
        Assert.Equal(3, Part(Of DataGridView)(oAnalyse, "dtgTable").Rows.Count)
        Assert.Equal("11:30", Part(Of Label)(oAnalyse, "lblTimeComp").Text)
        Assert.Equal("11:30", Part(Of Label)(oAnalyse, "lblTimeTotal").Text)
        Assert.False(oAnalyse.IsPartialReport)
    End Sub

    <Fact>
    Public Sub LoadDataPaysTheHolidayAndSplitsTheTimeIntoPeriods()
        ' With HolidayYN set, a holiday in the week pays HolidayHours, 8, to this employee.
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7102", New FieldValue("HolidayYN", FieldValue.FieldTYPEOF.Boolean, True), _
                                                        New FieldValue("HolidayHours", FieldValue.FieldTYPEOF.Integer, 8))
        ' Earlier runs may have left a period of this name; deleting it keeps the name lookup
        ' below down to the one period saved here.
        For Each oOld As cWorkPeriod In New cWorkPeriod().LoadList()
            If oOld.Name = "Soir 7102" Then oOld.Delete()
        Next
        Dim oPeriod As New cWorkPeriod
        oPeriod.Name = "Soir 7102"
        oPeriod.Day = 0
        ' The period is given as times of day on a fixed date; the punch below overlaps it only
        ' between 18:00 and 20:00.
        oPeriod.TimeStart = New Date(1900, 1, 1, 18, 0, 0)
        oPeriod.TimeEnd = New Date(1900, 1, 1, 23, 0, 0)
        oPeriod.Save()
        ' The Tuesday punch from 14:00 to 20:00 gives 6:00 worked. With the 8:00 of the Wednesday
        ' holiday, that makes 14:00 in all, and 2:00 of it falls in the 18:00-23:00 period.
        PutPunch(lEmp, New Date(2038, 3, 9, 14, 0, 0), New Date(2038, 3, 9, 20, 0, 0))
        ' The holiday is never saved; LoadData gets it only through the list handed to
        ' AnalyseWeek.
        Dim oHoliday As New cHoliday
        oHoliday.Year = 2038
        oHoliday.Month = 3
        oHoliday.Day = 10

        Dim oAnalyse As usrTimeAnalyse = AnalyseWeek(lEmp, New List(Of cHoliday)(New cHoliday() {oHoliday}))
        oAnalyse.LoadData(cPunch.ShowPaidStatus.All, cPunch.ShowBilledStatus.All)

        Assert.Equal("6:00", Part(Of Label)(oAnalyse, "lblTimeComp").Text)
        Assert.Equal("8:00", Part(Of Label)(oAnalyse, "lblTimeHoliday").Text)
        Assert.Equal("14:00", Part(Of Label)(oAnalyse, "lblTimeTotal").Text)
        Dim oEvening As cPeriodTime = Nothing
        ' Reads the two private lists of the control and picks the period time whose PeriodID is
        ' that of the default period of this name. If none matches, oEvening stays Nothing and the
        ' last assertion throws.
        For Each oPeriodTime As cPeriodTime In Part(oAnalyse, "mPunchPeriodList")
            For Each oDefault As cWorkPeriod In Part(oAnalyse, "mDefaultPeriodList")
                If oDefault.ID = oPeriodTime.PeriodID And oDefault.Name = "Soir 7102" Then oEvening = oPeriodTime
            Next
        Next
        Assert.Equal(New TimeSpan(2, 0, 0), oEvening.Time)
    End Sub

    <Fact>
    Public Sub LoadDataForAProjectKeepsItsPunchesOnlyAndIsPartial()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7103")
        ' The first punch, 8:00-10:00, is on task 91031 of master 91030; the second, 10:00-11:00,
        ' has no project.
        PutPunch(lEmp, New Date(2038, 3, 8, 8, 0, 0), New Date(2038, 3, 8, 10, 0, 0), 91031, 91030)
        PutPunch(lEmp, New Date(2038, 3, 8, 10, 0, 0), New Date(2038, 3, 8, 11, 0, 0), 0, 0)
        Dim oProject As New cProject
        ' Only the ID is set, which is what the project filter of LoadData is given to match on.
        oProject.ID = 91030

        Dim oAnalyse As usrTimeAnalyse = AnalyseWeek(lEmp, New List(Of cHoliday))
        ' With a project list, only the 2:00 punch of that master is kept, and the report is
        ' marked partial.
        oAnalyse.LoadData(cPunch.ShowPaidStatus.All, cPunch.ShowBilledStatus.All, New List(Of cProject)(New cProject() {oProject}), New List(Of Integer))

        Assert.Equal(1, oAnalyse.GetPunchList.Count)
        Assert.Equal("2:00", Part(Of Label)(oAnalyse, "lblTimeComp").Text)
        Assert.True(oAnalyse.IsPartialReport)
    End Sub

    <Fact>
    Public Sub LoadDataBanksTheFirstWeekOverBankWeekMax()
        ' No cTransaction row yet: the simulated bank starts from zero.
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7104", New FieldValue("BankWeekYN", FieldValue.FieldTYPEOF.Boolean, True), _
                                                        New FieldValue("BankWeekMax", FieldValue.FieldTYPEOF.Integer, 35))
        ' Three days of 8:00-21:00 are 13:00 each, 39:00 in all. Against BankWeekMax 35, the 4:00
        ' over goes to the bank and the paid total stays at 35:00.
        For lDay As Integer = 8 To 10
            PutPunch(lEmp, New Date(2038, 3, lDay, 8, 0, 0), New Date(2038, 3, lDay, 21, 0, 0))
        Next

        Dim oAnalyse As usrTimeAnalyse = AnalyseWeek(lEmp, New List(Of cHoliday))
        oAnalyse.LoadData(cPunch.ShowPaidStatus.All, cPunch.ShowBilledStatus.All)

        Assert.Equal("39:00", Part(Of Label)(oAnalyse, "lblTimeComp").Text)
        Assert.Equal("4:00", Part(Of Label)(oAnalyse, "lblTimeBank").Text)
        Assert.Equal("35:00", Part(Of Label)(oAnalyse, "lblTimeTotal").Text)

        ' 35:30 is not a whole hour over: nothing is banked or withdrawn.
        lEmp = TestDatabase.PutEmployee(Nothing, "Temps7105", New FieldValue("BankWeekYN", FieldValue.FieldTYPEOF.Boolean, True), _
                                        New FieldValue("BankWeekMax", FieldValue.FieldTYPEOF.Integer, 35))
        ' 13:00 + 13:00 + 9:30 = 35:30, half an hour over the 35-hour maximum.
        PutPunch(lEmp, New Date(2038, 3, 8, 8, 0, 0), New Date(2038, 3, 8, 21, 0, 0))
        PutPunch(lEmp, New Date(2038, 3, 9, 8, 0, 0), New Date(2038, 3, 9, 21, 0, 0))
        PutPunch(lEmp, New Date(2038, 3, 10, 8, 0, 0), New Date(2038, 3, 10, 17, 30, 0))
        oAnalyse = AnalyseWeek(lEmp, New List(Of cHoliday))
        oAnalyse.LoadData(cPunch.ShowPaidStatus.All, cPunch.ShowBilledStatus.All)
        Assert.Equal("0:00", Part(Of Label)(oAnalyse, "lblTimeBank").Text)
    End Sub

    <Fact>
    Public Sub ShowScheduleShowsTheEmployeeItemsInTheMonth()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7501")
        Dim oItem As New cScheduleItem
        oItem.EmployeeID = lEmp
        oItem.DateSch = New Date(2038, 5, 12)
        oItem.TimeIN = New Date(2038, 5, 12, 8, 0, 0)
        oItem.TimeOut = New Date(2038, 5, 12, 16, 30, 0)
        oItem.SaveScheduleItem()

        Dim oSchedule As New usrSchedule
        ' The control is never shown, so its Load handler is called directly to run the setup that
        ' would happen on load.
        Invoke(oSchedule, "usrSchedule_Load", oSchedule, EventArgs.Empty)
        oSchedule.SetNewEmployee(lEmp)
        Part(Of NumericUpDown)(oSchedule, "numYear").Value = 2038
        ' SelectedIndex counts from zero, so 4 is May; the year is set first so the month is drawn
        ' for the right year.
        Part(Of ComboBox)(oSchedule, "cmbMonth").SelectedIndex = 4

        Dim oDays As New List(Of usrScheduleElement)
        For Each oControl As Control In Part(Of Panel)(oSchedule, "pnlSchedule").Controls
            If TypeOf oControl Is usrScheduleElement Then oDays.Add(oControl)
        Next
        ' One element is laid out per day of the month, 31 for May.
        Assert.Equal(31, oDays.Count)
        Dim oDay As usrScheduleElement = oDays.Find(Function(d) d.DateSch = New Date(2038, 5, 12))
        ' The saved item is the only sequence of that day.
        Assert.Single(CType(oDay.SequenceList, List(Of cScheduleItem)))

        ' A click on the day brings its sequences into the editing grid (ClickToChange).
        Invoke(oDay, "usrScheduleElement_Click", oDay, EventArgs.Empty)
        Dim oGrid As DataGridView = Part(oSchedule, "dtgInOut")
        ' The grid shows times as two-digit hours and minutes.
        Assert.Equal("08:00", oGrid.Rows(0).Cells(0).Value)
        Assert.Equal("16:30", oGrid.Rows(0).Cells(1).Value)
    End Sub

    <Fact>
    Public Sub ScheduleDaySavedTwiceKeepsOneSequenceAndDecemberLeadsToJanuaryOfNextYear()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7601")
        Dim oSchedule As New usrSchedule
        Invoke(oSchedule, "usrSchedule_Load", oSchedule, EventArgs.Empty)
        oSchedule.SetNewEmployee(lEmp)
        Dim oYear As NumericUpDown = Part(oSchedule, "numYear")
        Dim oMonth As ComboBox = Part(oSchedule, "cmbMonth")
        oYear.Value = 2039
        ' Index 11 is December, the month whose following month falls in the next year.
        oMonth.SelectedIndex = 11

        Dim oDay As usrScheduleElement = Part(Of Panel)(oSchedule, "pnlSchedule").Controls.OfType(Of usrScheduleElement).Single(Function(d) d.DateSch = New Date(2039, 12, 6))
        Invoke(oDay, "usrScheduleElement_Click", oDay, EventArgs.Empty)
        ' btnAdd gives the grid a row for the clicked day, which is then filled with times written
        ' in the "8h00" form.
        Click(oSchedule, "btnAdd")
        Dim oGrid As DataGridView = Part(oSchedule, "dtgInOut")
        oGrid.Rows(0).Cells(0).Value = "8h00"
        oGrid.Rows(0).Cells(1).Value = "12h00"
        ' Saving twice must update the day's sequence rather than insert it again, so one item is
        ' read back for that day.
        Click(oSchedule, "btnSave")
        Click(oSchedule, "btnSave")
        Assert.Single(New cScheduleItem().LoadScheduleItems(lEmp, New Date(2039, 12, 6), New Date(2039, 12, 6)))

        ' Going forward from December wraps the month to January and adds one to the year.
        Invoke(oSchedule, "lnkNextMonth_LinkClicked", Nothing, Nothing)
        Assert.Equal(0, oMonth.SelectedIndex)
        Assert.Equal(2040D, oYear.Value)
    End Sub

    ''' <summary>A two-level project type (Projet, Tâche) and a master project "Suivi N" with one task; TaskID gets the task.</summary>
    Private Shared Function PutProjectWithTask(ByVal Number As String, ByRef TaskID As Integer) As cProject
        Dim oType As New cProjectType
        ' The next free LevelID, as the settings screen gives a new project type.
        Dim lLevelID As Integer = oType.GetLastLevelID + 1
        For Each oLevel As String In New String() {"Projet", "Tâche"}
            oType = New cProjectType
            oType.ID = -1
            oType.LevelID = lLevelID
            oType.Name = oLevel
            oType.Level = If(oLevel = "Projet", 0, 1)
            oType.SaveProjectType(oType)
        Next

        Dim oMaster As New cProject
        oMaster.Title = "Suivi " & Number
        oMaster.JobNumber = "TM-" & Number
        oMaster.ProjectTypeID = lLevelID
        ' Start yesterday and due tomorrow, so the master's span covers the present, which holds
        ' the open punch of the monitor test.
        oMaster.TimeStart = Now.AddDays(-1)
        oMaster.DateRequired = Now.AddDays(1)
        ' SaveProject returns the new ID. The master is then saved again with ProjectMasterID set
        ' to its own ID, so the task and the master share the same master ID.
        oMaster.ID = oMaster.SaveProject(oMaster, True)
        oMaster.ProjectMasterID = oMaster.ID
        oMaster.SaveProject(oMaster, True)
        Dim oTask As New cProject
        oTask.Title = "Découpe"
        oTask.ProjectTypeID = lLevelID
        oTask.Level = 1
        oTask.ParentProject = oMaster.ID
        oTask.ProjectMasterID = oMaster.ID
        ' The task is a level-1 child of the master; its new ID is handed back through TaskID.
        TaskID = oTask.SaveProject(oTask, True)
        Return oMaster
    End Function

    <Fact>
    Public Sub LoadProjectListsTheProjectTreeWithThePresentEmployee()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7301")
        Dim lTaskID As Integer
        Dim oMaster As cProject = PutProjectWithTask("7301", lTaskID)
        Dim oPunch As New cPunch
        ' A punch in on the task an hour ago, not a pause, and left open, so the employee shows as
        ' present on it.
        oPunch.Punch(lEmp, Now.AddHours(-1), lTaskID, oMaster.ID, False)

        Dim oMonitor As New usrTaskMonitor
        ' Setting ProjectID is all the test does to fill the grids of the monitor.
        oMonitor.ProjectID = oMaster.ID

        Dim oGrid As DataGridView = Part(oMonitor, "dtgProject")
        Assert.Equal(2, oGrid.Rows.Count)
        ' Each row's Tag holds a project ID: the master on the first row, its task on the second.
        Assert.Equal(oMaster.ID, oGrid.Rows(0).Tag)
        Assert.Equal(lTaskID, oGrid.Rows(1).Tag)
        ' The present employee appears on the task row, under the name PutEmployee gave, prefixed
        ' with "Test".
        Assert.Equal("Test Temps7301", oGrid.Rows(1).Cells(3).Value)
        ' The timeline grid has its scale row above the same two rows.
        Assert.Equal(3, Part(Of DataGridView)(oMonitor, "dtgMonitor").Rows.Count)
    End Sub

    <Fact>
    Public Sub ProjectAnalysisKeepsTheCheckedEmployeeInBothModes()
        Dim lEmpA As Integer = TestDatabase.PutEmployee(Nothing, "Temps7302")
        Dim lEmpB As Integer = TestDatabase.PutEmployee(Nothing, "Temps7303")
        Dim lTaskID As Integer
        Dim oMaster As cProject = PutProjectWithTask("7302", lTaskID)
        ' On the same task, A works 3:00 and B works 1:00, on different days.
        PutPunch(lEmpA, New Date(2038, 4, 5, 8, 0, 0), New Date(2038, 4, 5, 11, 0, 0), lTaskID, oMaster.ID)
        PutPunch(lEmpB, New Date(2038, 4, 6, 8, 0, 0), New Date(2038, 4, 6, 9, 0, 0), lTaskID, oMaster.ID)

        Dim oScreen As New usrProject
        Raise(oScreen, "OnLoad", EventArgs.Empty)
        oScreen.ProjectID = oMaster.ID
        ' Tab Analyse: the task selected lists its employees, and checked.
        Dim oTask As TreeNode = Part(Of TreeView)(oScreen, "treAnlProjectContent").Nodes(0).Nodes(0)
        Part(Of TreeView)(oScreen, "treAnlProjectContent").SelectedNode = oTask
        ' The AfterSelect handler is called directly with the task node, so the employee list is
        ' filled for that task.
        Invoke(oScreen, "treAnlProjectContent_AfterSelect", oScreen, New TreeViewEventArgs(oTask))
        oTask.Checked = True
        Dim oEmployees As CheckedListBox = Part(oScreen, "cklAnlEmployees")
        Dim lIndexA As Integer = oEmployees.FindString("Test Temps7302")

        ' Whole time with A checked, then "Période spécifique" with B checked.
        oEmployees.SetItemChecked(lIndexA, True)
        ' In whole-time mode with only A checked, the worked time counts only A's 3:00.
        Invoke(oScreen, "GenerateAnalysis", False, False)
        Assert.Equal(New TimeSpan(3, 0, 0), Part(Of cProject)(oScreen, "mProject").TimeWorked)

        ' In "Période spécifique" mode with only B checked, the worked time is B's 1:00, so the
        ' checked employee is kept in both modes.
        Part(Of RadioButton)(oScreen, "optTimeTrigged").Checked = True
        oEmployees.SetItemChecked(lIndexA, False)
        oEmployees.SetItemChecked(oEmployees.FindString("Test Temps7303"), True)
        Invoke(oScreen, "GenerateAnalysis", False, False)
        Assert.Equal(New TimeSpan(1, 0, 0), Part(Of cProject)(oScreen, "mProject").TimeWorked)
    End Sub

    ''' <summary>
    ''' Fichier › Conversion on an old folder of badge.dat, badge.bmp and YYYY/MM/DD/badge.log:
    ''' the photo is read and the new employee stops at the licence; for an employee with that
    ''' badge, each pair of the log becomes a punch in and out.
    ''' </summary>
    <Fact>
    Public Sub ConverterReadsThePhotoAndImportsTheLogPairs()
        ' The next free badge number names both the old files and the temporary folder, so no
        ' existing badge clashes.
        Dim lBadge As String = New cEmployee().GetNextBadge.ToString
        Dim lOld As String = IO.Path.Combine(IO.Path.GetTempPath(), "tempus-old-" & lBadge)
        ' The old log layout is one folder per year, month and day, holding one log per badge.
        Dim lDay As String = IO.Path.Combine(lOld, "2012", "03", "05")
        IO.Directory.CreateDirectory(lDay)
        IO.File.WriteAllText(IO.Path.Combine(lOld, lBadge & ".dat"), """Jean Roy"",""1""" & vbCrLf)
        ' A 4 by 4 bitmap is enough for the photo to be read.
        Using lPhoto As New Bitmap(4, 4)
            lPhoto.Save(IO.Path.Combine(lOld, lBadge & ".bmp"), Imaging.ImageFormat.Bmp)
        End Using
        ' Each line of the log is a quoted pair: time in, then time out.
        IO.File.WriteAllText(IO.Path.Combine(lDay, lBadge & ".log"), _
            """2012-03-05 08:00:00"",""2012-03-05 12:00:00""" & vbCrLf & """2012-03-05 13:00:00"",""2012-03-05 17:30:00""" & vbCrLf)

        Dim lConverter As New usrConverter(New Form)
        Part(Of TextBox)(lConverter, "txtOldPath").Text = lOld
        ' CheckPath reads the old folder and fills the employee and year lists that the test then
        ' checks.
        Invoke(lConverter, "CheckPath", lOld)
        Part(Of CheckedListBox)(lConverter, "cklEmployees").SetItemChecked(0, True)
        ' AnswerMessageBoxes returns the message boxes shown during the click. The one shown
        ' carries, in its second field, the refusal of a certificate, so the new employee stops at
        ' the licence.
        Dim lShown As List(Of String()) = AnswerMessageBoxes(Sub() Click(lConverter, "btnConvertEmpoyees"))
        Assert.Equal("Aucun certificat existant", lShown.Single()(1))

        ' An employee with this badge now exists, so the import of the log can attach its punches
        ' to it.
        Dim lEmp As Integer = TestDatabase.PutEmployee(lBadge, "Conversion")
        Part(Of CheckedListBox)(lConverter, "cklYears").SetItemChecked(0, True)
        Click(lConverter, "btnImportPunch")

        Dim lSQL As New cSQL
        lSQL.AutoConnect()
        ' Rows are read in ID order, which is the order of insertion, so they line up with the
        ' lines of the log.
        Dim lRows As List(Of cDataRow) = lSQL.SelectData("cPunch", Nothing, "WHERE EmployeeID=" & lEmp & " ORDER BY ID").GridOfData
        Assert.Equal({New Date(2012, 3, 5, 8, 0, 0), New Date(2012, 3, 5, 13, 0, 0)}, lRows.Select(Function(r) CDate(r.GetData("TimeIN").Value)))
        Assert.Equal({New Date(2012, 3, 5, 12, 0, 0), New Date(2012, 3, 5, 17, 30, 0)}, lRows.Select(Function(r) CDate(r.GetData("TimeOUT").Value)))
    End Sub

    <Fact>
    Public Sub PunchEditorOpensTheClickedRowOfASortedGridAndDropsADeletedPunch()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Correction7801")
        ' Two punches, on the 5th and the 6th, inside the editor's range.
        PutPunch(lEmp, New Date(2036, 5, 5, 8, 0, 0), New Date(2036, 5, 5, 12, 0, 0))
        PutPunch(lEmp, New Date(2036, 5, 6, 8, 0, 0), New Date(2036, 5, 6, 12, 0, 0))
        Dim lEditor As New usrPunchAlter
        Part(Of DateTimePicker)(lEditor, "dtpFrom").Value = New Date(2036, 5, 4)
        Part(Of DateTimePicker)(lEditor, "dtpTo").Value = New Date(2036, 5, 7)
        lEditor.EmployeeID = lEmp
        lEditor.IsExternal = True
        lEditor.ListPunch = New cPunch().GetPunchHistory(lEmp, New Date(2036, 5, 4), New Date(2036, 5, 7), 0, Nothing, cPunch.ShowPaidStatus.All)
        Dim lGrid As DataGridView = Part(Of DataGridView)(lEditor, "dtgPunchList")

        ' Sorted latest first, the first row is the punch of the 6th.
        lGrid.Sort(lGrid.Columns(1), System.ComponentModel.ListSortDirection.Descending)
        ' After the sort, row 0 holds the punch of the 6th, not the first punch of ListPunch; the
        ' editor must open the row shown.
        Raise(lGrid, "OnCellClick", New DataGridViewCellEventArgs(1, 0))
        Assert.Equal("6", Part(Of TextBox)(lEditor, "txtInDay").Text)

        ' The delete confirmation is answered. The grid then keeps one row, the punch of the 5th.
        AnswerMessageBoxes(Sub() Click(lEditor, "btnDelete"))
        Assert.Equal(5, CDate(Assert.Single(lGrid.Rows.Cast(Of DataGridViewRow)).Cells(1).Value).Day)
    End Sub

    <Fact>
    Public Sub CorrectionLogKeepsToTheDaysAsked()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Journal7901")
        Call New cCorrectionLog().Log(1, lEmp, "Sortie corrigée")

        ' The entry logged today is found for a range of today alone.
        Assert.Single(New cCorrectionLog().GetLogs(Today, Today, lEmp))
        ' A range ending yesterday leaves out today's entry.
        Assert.Empty(New cCorrectionLog().GetLogs(Today.AddDays(-3), Today.AddDays(-1), lEmp))
        ' Asking for log -1 must raise an exception of some kind.
        Assert.ThrowsAny(Of Exception)(Sub() Call New cCorrectionLog().GetCorrectionLog(-1))
    End Sub

    <Fact>
    Public Sub PunchHistoryKeepsToTheEmployeesAskedAndAWeeklyScheduleKeepsAnEarlyPunchWhole()
        Dim lEmp As Integer = TestDatabase.PutEmployee(Nothing, "Temps7106")
        PutPunch(lEmp, New Date(2038, 3, 8, 6, 0, 0), New Date(2038, 3, 8, 7, 30, 0))
        PutPunch(TestDatabase.PutEmployee(Nothing, "Temps7107"), New Date(2038, 3, 8, 6, 0, 0), New Date(2038, 3, 8, 7, 0, 0))

        ' The employee list alone, with no dates or other filter.
        Dim lHistory As List(Of cPunch) = New cPunch().GetPunchHistory(-1, Nothing, Nothing, -1, -1, New List(Of Integer)({lEmp}))
        Assert.Equal(New TimeSpan(1, 30, 0), Assert.Single(lHistory).TimeWorked)

        ' A weekly 08:00-17:00 that day: a punch ending before 08:00 keeps its own start.
        Dim oItem As New cScheduleItem
        oItem.IsDefault = True
        ' Weekday counts from Sunday as 1, so the item applies to the weekday of that punch.
        oItem.WeekDay = Weekday(New Date(2038, 3, 8))
        oItem.TimeIN = New Date(2038, 3, 8, 8, 0, 0)
        oItem.TimeOut = New Date(2038, 3, 8, 17, 0, 0)
        Dim oSchedule As New cSchedule
        oSchedule.Schedule = New List(Of cScheduleItem)({oItem})
        lHistory = New cPunch().GetPunchHistory(lEmp, New Date(2038, 3, 8), New Date(2038, 3, 8), -1, Nothing, Nothing, Nothing, Nothing, Schedule:=oSchedule)
        ' The 6:00-7:30 punch ends before the scheduled 08:00, and its 1:30 is kept whole instead
        ' of being moved to the schedule's start.
        Assert.Equal(New TimeSpan(1, 30, 0), Assert.Single(lHistory).TimeWorked)
    End Sub

    <Fact>
    Public Sub ProjectSavedTwiceWithANewTaskKeepsOneTaskRow()
        Dim oMaster As New cProject
        oMaster.Title = "Armoire"
        ' The master is saved first so that its ID can be the task's ParentProject.
        oMaster.ID = oMaster.SaveProject(oMaster, True)
        Dim oTask As New cProject
        oTask.Title = "Vernis"
        oTask.Level = 1
        oTask.ParentProject = oMaster.ID
        oMaster.SubProjects.Add(oTask)

        ' The first save stores the new task and sets its ID; the second save must update that
        ' row, not add another.
        oMaster.SaveProject(oMaster, True)
        oMaster.SaveProject(oMaster, True)

        Dim lSQL As New cSQL
        lSQL.AutoConnect()
        Dim lRow As cDataRow = Assert.Single(lSQL.SelectData("cProject", Nothing, "WHERE ParentProject=" & oMaster.ID).GridOfData)
        ' The one child row is the task, by the ID the first save gave it.
        Assert.Equal(oTask.ID, CInt(lRow.GetData("ID").Value))
    End Sub

End Class
