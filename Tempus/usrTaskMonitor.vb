''' <summary>
''' Shows a project's task tree in two grids, one with state, present workers, progress and dates,
''' the other with a time scale of punch bars, and lets the user mark tasks done or delivered, add
''' sub-tasks, edit properties and open a time report. LoadProject is the hub: it resolves the
''' project list, picks the time window, loads punches and walks each tree depth-first through
''' ShowSubProjectInGrid, which adds a project row and then its employee rows before recursing.
''' Every cell is a bitmap drawn for its row. Row Tags carry project IDs, -1 for the timeline header
''' and -3 for employee rows, and the event handlers depend on these tags.
''' </summary>
Public Class usrTaskMonitor

#Region " Members "

    ''' <summary>
    ''' A positive value loads that one project and AllActiveProject (-2) loads every active one;
    ''' any other value makes LoadProject clear the grids and stop.
    ''' </summary>
    Private mProjectID As Integer                               '   Task Monitor for Project ID

    ''' <summary>
    ''' Reassigned for each project in the LoadProject loop, so after loading every active project
    ''' it holds the last one; the title, the menu actions and the property editor look rows up in
    ''' this tree.
    ''' </summary>
    Private mProject As cProject                                '   Used for working pattern ower the loaded project

    ''' <summary>
    ''' Either a one-item list holding a stub with only the ID set, or the active projects;
    ''' LoadProject fetches the full tree for each entry.
    ''' </summary>
    Private mListProjects As List(Of cProject)                  '   Used for working pattern ower a list of Projects    

    ''' <summary>
    ''' Used as a lookup service for type levels, level names and the shared image list, not as data
    ''' of its own.
    ''' </summary>
    Private mProjectType As New cProjectType

    ''' <summary>
    ''' Indexed by project Level: entry 0 describes the root level, entry 1 its children, and so on;
    ''' icons and plural level names come from here.
    ''' </summary>
    Private mProjectTypeLevels As New List(Of cProjectType)

    Private mImageList As ImageList                             '   ImageList for the DataGrid cells

    Private mFontArial8Reg As New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point)

    Private mFontArial8Bold As New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point)

    ''' <summary>
    ''' Row Tags also use -1 for the timeline header row and -3 for employee rows, so these
    ''' sentinels must not collide with real project IDs.
    ''' </summary>
    Private Const AllActiveProject As Integer = -2

    ''' <summary>
    ''' Punches inside the current time window for the project being drawn; the timeline bitmaps and
    ''' the hover label both read it.
    ''' </summary>
    Private mListPunch As List(Of cPunch)

    Private mListProjectsInProduction As New List(Of Integer)

    ''' <summary>
    ''' When True, AddRowInDataGridProject updates the existing rows in place instead of adding new
    ''' ones, and LoadProject skips clearing the grids.
    ''' </summary>
    Private mSynchronize As Boolean = False

    ''' <summary>
    ''' The project the property panel, the add-sub-task item and the time analysis act on; set by a
    ''' right-click on a row and reloaded by EditProjectProperties.
    ''' </summary>
    Private mMainProjectManage As cProject

    ''' <summary>
    ''' Default sub-levels offered for the level below the managed project; filled by ListHeritances
    ''' and matched against checked items in btnDefault_Click.
    ''' </summary>
    Private mHeritanceList As New List(Of cProjectType)

    Private mListEmployees As New List(Of cEmployee)

    ''' <summary>
    ''' IDs of employees punched in anywhere, used to tell "active elsewhere" apart from "inactive"
    ''' on a project's employee rows.
    ''' </summary>
    Private mListEmployeesActive As New List(Of Integer)

    ''' <summary>
    ''' Left edge of the timeline; the punch filter compares against this value, not against the
    ''' snapped start used for drawing.
    ''' </summary>
    Private mTimePanStart As Date                               '   Time Scale Min Left

    Private mTimePanEnd As Date                                 '   Time Scale Max Right

    ''' <summary>
    ''' Tick spacing in .NET ticks (100 ns each), chosen from the span when the header row is built.
    ''' </summary>
    Private mTimePanInterval As Long                            '   Tick interval

    Private mPanInterval As PanInterval                         '   Min, H, D, W, Y

    ''' <summary>
    ''' Pixel ranges of drawn punch bars used for hover hit-testing; cleared when a timeline header
    ''' is built and appended to by every bar drawn afterwards.
    ''' </summary>
    Private mTagList As New List(Of cTag)

    ''' <summary>
    ''' Scale unit; it picks the tick label format and how far the drawn start is rounded down.
    ''' </summary>
    Private Enum PanInterval
        Minutes
        Hours
        Days
        Weeks
        Months
        Years
    End Enum


#End Region

#Region " Properties "

    ''' <summary>
    ''' Assigning this property reloads the grids immediately.
    ''' </summary>
    Public Property ProjectID() As Integer
        Get
            Return mProjectID
        End Get
        Set(ByVal Value As Integer)
            mProjectID = Value
            ' A positive ID forces a full rebuild; assigning AllActiveProject leaves the current
            ' mode unchanged.
            If mProjectID > 0 Then mSynchronize = False
            LoadProject()
        End Set
    End Property


#End Region

#Region " Control_Events "

    ''' <summary>
    ''' When every active project is shown, a fixed global title is drawn instead of the last loaded
    ''' project's number and title.
    ''' </summary>
    Private Sub picTitle_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim uTools As New cTools
        Dim strTitle As String = String.Empty
        ' Before any project has loaded, mProject is Nothing and the title has no job part.
        If mProject Is Nothing Then
            strTitle = ""
        Else
            strTitle = " #" & mProject.JobNumber & " " & mProject.Title
        End If
        If Me.ProjectID = AllActiveProject Then
            uTools.DrawText(e, "Production globale ", 1, 5, "Arial", 22, Brushes.White, FontStyle.Italic Or FontStyle.Bold)
        Else
            uTools.DrawText(e, "Suivi de production " & strTitle, 1, 5, "Arial", 22, Brushes.White, FontStyle.Italic Or FontStyle.Bold)
        End If
    End Sub

    ''' <summary>
    ''' Called at each reload so the present, elsewhere and inactive states follow the latest
    ''' punch-ins.
    ''' </summary>
    Private Sub LoadEmployees()
        Dim uEmp As New cEmployee
        mListEmployees = uEmp.LoadEmployees(False, True, False, "", "")
        mListEmployeesActive = uEmp.GetEmployeesPunchedIN
    End Sub

    ''' <summary>
    ''' The root is passed as its own parent, so IndexOf finds nothing (-1); that equals Count - 1
    ''' only when the root has no children, which makes bLast True for a leaf root and False
    ''' otherwise.
    ''' </summary>
    Private Sub ShowProjectInGrid(ByRef uDataGrid As DataGridView)
        Dim IsLast As Boolean
        If mProject.SubProjects.Count > 0 Then IsLast = False Else IsLast = True
        ShowSubProjectInGrid(mProject, mProject, uDataGrid, mProject.SubProjects.Count <> 0, IsLast)
    End Sub

    ''' <summary>
    ''' Depth-first, pre-order walk: the project row first, then its employee rows when that filter
    ''' is on, then each child in list order. IsLast drives the connector drawn for this row; bLast
    ''' is computed again from the parent's list and handed down as ParentIsLast.
    ''' </summary>
    Private Sub ShowSubProjectInGrid(ByVal ParentProject As cProject, ByRef uProject As cProject, ByRef uDataGridControl As DataGridView, ByVal IsLast As Boolean, ByVal ParentIsLast As Boolean)
        Dim bLast As Boolean
        ' IndexOf relies on the project object being the same instance held in the parent's
        ' SubProjects list.
        If ParentProject.SubProjects.IndexOf(uProject) = ParentProject.SubProjects.Count - 1 Then
            bLast = True
        Else
            bLast = False
        End If
        AddRowInDataGridProject(uProject, uDataGridControl, IsLast, ParentIsLast)
        If Me.FilterEmployees.Checked Then
            AddRowInDataGridEmployee(uProject, uProject.Level + 1, uDataGridControl, bLast, ParentIsLast)
        End If
        ' Only the final child gets True, so its vertical connector stops at mid-height instead of
        ' running on to the row below.
        For Each uSubProj As cProject In uProject.SubProjects
            If uProject.SubProjects.IndexOf(uSubProj) = uProject.SubProjects.Count - 1 Then
                ShowSubProjectInGrid(uProject, uSubProj, uDataGridControl, True, bLast)
            Else
                ShowSubProjectInGrid(uProject, uSubProj, uDataGridControl, False, bLast)
            End If
        Next

    End Sub

    Private Sub ShowEmployeesInGrid(ByVal uProject As cProject, ByRef uDataGridControl As DataGridView)

    End Sub

    ''' <summary>
    ''' Adds one row for each worker entry that matches a loaded employee; entries with no match in
    ''' mListEmployees add nothing. Cell 0 Tag holds the level used for collapsing, and cell 1 Tag
    ''' holds the employee ID used by the hover label.
    ''' </summary>
    Private Sub AddRowInDataGridEmployee(ByVal uProject As cProject, ByVal Level As Integer, ByRef uDataGridControl As DataGridView, ByVal IsLast As Boolean, ByVal ParentIsLast As Boolean)
        For Each uEmpTime As cEmpTime In uProject.EmployeesDetails
            For Each uEmp As cEmployee In mListEmployees
                If uEmpTime.EmployeeID = uEmp.ID Then
                    Dim lRow As New DataGridViewRow
                    ' -3 marks employee rows; the context menu, the in-place update and
                    ' GetOwnerTaskID all test for it.
                    lRow.Tag = -3 'IdentEmployeeTimeRow
                    lRow.CreateCells(uDataGridControl)
                    lRow.DefaultCellStyle.BackColor = Color.White
                    lRow.Cells(0).Value = CreateGraphicEmployeeNAME(uEmp, Level, uDataGridControl, 0, IsLast, ParentIsLast)
                    lRow.Cells(0).Tag = Level
                    lRow.Cells(1).Tag = uEmp.ID
                    ' With the in-production filter on, only employees currently punched on this
                    ' project get a row.
                    If Me.FilterInProduction.Checked Then
                        If EmpTimeContains(uProject.EmployeesWorkingRealTime, uEmpTime) = True Then
                            lRow.Cells(1).Value = CreateGraphicEmployeeSTATE(True, "Actif")
                            ' The same method fills either grid: the task grid gets the progress
                            ' cell and the time text, and the timeline grid gets this employee's
                            ' own bars on this project.
                            If uDataGridControl Is dtgProject Then
                                lRow.Cells(2).Value = CreateGraphicEmployeeCOMPLETEpc(uProject, uDataGridControl, 2)
                                lRow.Cells(8).Value = uEmpTime.TimeShortToString
                            End If
                            If uDataGridControl Is dtgMonitor Then
                                lRow.Cells(2).Value = CreateGraphicWORKFLOW(uEmp.ID, uProject.ID, mListPunch, False, mTimePanStart, mTimePanEnd)
                            End If
                            uDataGridControl.Rows.Add(lRow)
                        End If
                    Else
                        If EmpTimeContains(uProject.EmployeesWorkingRealTime, uEmpTime) = True Then
                            lRow.Cells(1).Value = CreateGraphicEmployeeSTATE(True, "Actif")
                            If uDataGridControl Is dtgProject Then
                                lRow.Cells(2).Value = CreateGraphicEmployeeCOMPLETEpc(uProject, uDataGridControl, 2)
                                lRow.Cells(8).Value = uEmpTime.TimeShortToString
                            End If
                            If uDataGridControl Is dtgMonitor Then
                                lRow.Cells(2).Value = CreateGraphicWORKFLOW(uEmp.ID, uProject.ID, mListPunch, False, mTimePanStart, mTimePanEnd)
                            End If
                            uDataGridControl.Rows.Add(lRow)
                        Else
                            ' Someone not working on this project shows as active elsewhere if
                            ' punched in on another one, otherwise as inactive.
                            If mListEmployeesActive.Contains(uEmpTime.EmployeeID) Then
                                lRow.Cells(1).Value = CreateGraphicEmployeeSTATE(False, "Actif Ailleurs")
                            Else
                                lRow.Cells(1).Value = CreateGraphicEmployeeSTATE(False, "Inactif")
                            End If
                            If uDataGridControl Is dtgProject Then
                                lRow.Cells(2).Value = CreateGraphicEmployeeCOMPLETEpc(uProject, uDataGridControl, 2)
                                lRow.Cells(8).Value = uEmpTime.TimeShortToString
                            End If
                            If uDataGridControl Is dtgMonitor Then
                                lRow.Cells(2).Value = CreateGraphicWORKFLOW(uEmp.ID, uProject.ID, mListPunch, False, mTimePanStart, mTimePanEnd)
                            End If
                            uDataGridControl.Rows.Add(lRow)
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Matches on EmployeeID only, not on the object, so any entry for the same employee counts; an
    ''' empty list gives False.
    ''' </summary>
    Private Function EmpTimeContains(ByVal ListEmpTime As List(Of cEmpTime), ByVal EmpTime As cEmpTime) As Boolean
        For Each oEmpTime As cEmpTime In ListEmpTime
            If oEmpTime.EmployeeID = EmpTime.EmployeeID Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Builds (or, in sync mode, refreshes) the row for one project in either grid. On the timeline
    ''' grid the first call of a rebuild also picks the scale unit and adds the frozen header row.
    ''' </summary>
    Private Sub AddRowInDataGridProject(ByRef uProject As cProject, ByRef uDataGridControl As DataGridView, ByVal IsLast As Boolean, ByVal ParentIsLast As Boolean)
        If mSynchronize Then
            ' Sync mode refreshes every row tagged with this project's ID and every employee row
            ' (-3), whichever project they belong to.
            For Each dgvRow As DataGridViewRow In uDataGridControl.Rows
                If dgvRow.Tag = uProject.ID Or dgvRow.Tag = -3 Then
                    If uDataGridControl Is dtgProject Then
                        AttribActiveInfoProduction(uProject, dgvRow, uDataGridControl)
                    End If
                    If uDataGridControl Is dtgMonitor Then
                        dgvRow.Cells(1).Value = CreateGraphicProjectSTATE(uProject)
                        dgvRow.Cells(2).Value = CreateGraphicWORKFLOW(0, uProject.ID, mListPunch, False, mTimePanStart, mTimePanEnd)
                        AttribActiveInfoProduction(uProject, dgvRow, uDataGridControl)
                    End If
                    ' In sync mode only the in-production filter is reapplied; the completion
                    ' filters are not.
                    If Me.FilterInProduction.Checked Then
                        If uProject.EmployeesWorkingRealTime.Count = 0 Then
                            dgvRow.Visible = False
                        Else
                            dgvRow.Visible = True
                        End If
                    Else    'Show All
                        dgvRow.Visible = True
                    End If
                End If
            Next
        Else
            Dim lRow As New DataGridViewRow
            lRow.Tag = uProject.ID
            lRow.CreateCells(uDataGridControl)
            ' Parent nodes get a light blue background; leaves stay white.
            If uProject.SubProjects.Count = 0 Then
                lRow.DefaultCellStyle.BackColor = Color.White
            Else
                lRow.DefaultCellStyle.BackColor = Color.FromArgb(212, 234, 254)
            End If
            lRow.Cells(0).Value = CreateGraphicProjectNAME(uProject, uDataGridControl, 0, IsLast, ParentIsLast)
            ' The level stored here drives double-click collapsing and the level lookup for the
            ' context menu.
            lRow.Cells(0).Tag = uProject.Level
            If uDataGridControl Is dtgProject Then
                lRow.Cells(2).Value = CreateGraphicProjectCOMPLETEpc(uProject, uDataGridControl, 2)
                AttribActiveInfoProduction(uProject, lRow, uDataGridControl)
                ' A date with zero ticks counts as unset and is shown as "-".
                If uProject.DateRequired.Ticks = 0 Then lRow.Cells(5).Value = "-" Else lRow.Cells(5).Value = uProject.DateRequired
                If uProject.FirstIN.Ticks = 0 Then lRow.Cells(6).Value = "-" Else lRow.Cells(6).Value = uProject.FirstIN.ToShortDateString & " " & uProject.FirstIN.ToShortTimeString
                If uProject.LastIN.Ticks <= 0 Then lRow.Cells(7).Value = "-" Else lRow.Cells(7).Value = uProject.LastIN.ToShortDateString & " " & uProject.LastIN.ToShortTimeString
                lRow.Cells(8).Value = uProject.TimeWorkedToString
                lRow.Cells(9).Value = uProject.TimeReqTostring
            ElseIf uDataGridControl Is dtgMonitor Then
                '   TIMESCALE HEADER
                If uDataGridControl.Rows.Count = 0 Then
                    ' Tags are cleared only here, once per rebuild, so with several projects
                    ' loaded the hover list holds the bars of all of them.
                    mTagList.Clear()
                    ' The header is built only when the grid is still empty, so with all active
                    ' projects the scale unit comes from the first project's window.
                    Dim oTimeSpan As New TimeSpan(mTimePanEnd.Ticks - mTimePanStart.Ticks)
                    '   Get interval auto-magically
                    '   oTimeSpan > 365
                    If oTimeSpan.Days > 365 Then
                        '   Year Interval (ticks by month)
                        mPanInterval = PanInterval.Months
                        ' 26611200000000 ticks is about 30.8 days, so spans longer than a year get
                        ' roughly monthly ticks.
                        mTimePanInterval = 26611200000000
                    ElseIf oTimeSpan.Days > 31 Then
                        '   Month Interval (ticks by week)
                        mPanInterval = PanInterval.Weeks
                        ' 6048000000000 ticks is 7 days; spans of 32 to 365 days get weekly ticks.
                        mTimePanInterval = 6048000000000
                    ElseIf oTimeSpan.Days > 6 Then
                        '   Week Interval (ticks by day)
                        mPanInterval = PanInterval.Days
                        ' 864000000000 ticks is one day (TimeSpan.TicksPerDay); for example a
                        ' 10-day span has Days = 10 > 6 and gets daily ticks.
                        mTimePanInterval = 864000000000
                    ElseIf oTimeSpan.Days > 1 Then
                        '   ~2 days to 7 Day Interval (ticks by hour)
                        mPanInterval = PanInterval.Hours
                        ' 36000000000 ticks is one hour; this and the next three branches all give
                        ' hourly ticks, so every span above two hours and under seven whole days
                        ' is hourly.
                        mTimePanInterval = 36000000000
                    ElseIf oTimeSpan.TotalHours > 24 Then
                        '   From 1 day - 2 days (ticks by hour)
                        mPanInterval = PanInterval.Hours
                        mTimePanInterval = 36000000000
                    ElseIf oTimeSpan.TotalHours > 12 Then
                        '   From 12 hours - A day (ticks by hour)
                        mPanInterval = PanInterval.Hours
                        mTimePanInterval = 36000000000
                    ElseIf oTimeSpan.TotalHours > 2 Then
                        '   From 3 hours - 12 hours (ticks by hour)
                        mPanInterval = PanInterval.Hours
                        mTimePanInterval = 36000000000
                    Else
                        '   The smallest interval 
                        mPanInterval = PanInterval.Minutes
                        ' 600000000 ticks is one minute, used only for spans of two hours or less.
                        mTimePanInterval = 600000000
                    End If
                    Dim opRow As New DataGridViewRow
                    opRow.CreateCells(uDataGridControl)
                    opRow.Cells(0).Value = CreateGraphicProjectNameHeader("Description", dtgMonitor, 0)
                    opRow.Cells(1).Value = CreateGraphicProjectNameHeader("État", dtgMonitor, 1)
                    ' -1 marks the header row so it is never matched as a project or employee row.
                    opRow.Tag = -1
                    opRow.Cells(2).Value = CreateGraphicWORKFLOW(0, uProject.ID, mListPunch, True, mTimePanStart, mTimePanEnd)
                    uDataGridControl.Rows.Add(opRow)
                    ' Frozen so the time ruler stays on top while the rows scroll; its 32 px
                    ' height fits the header bitmaps.
                    uDataGridControl.Rows(0).Frozen = True
                    uDataGridControl.Rows(0).Height = 32
                    ' A white selection back color keeps the header's look when the row gets
                    ' selected.
                    uDataGridControl.Rows(0).Cells(0).Style.SelectionBackColor = Color.White
                    uDataGridControl.Rows(0).Cells(1).Style.SelectionBackColor = Color.White
                    uDataGridControl.Rows(0).Cells(2).Style.SelectionBackColor = Color.White
                End If
                lRow.Cells(1).Value = CreateGraphicProjectSTATE(uProject)
                ' EmployeeID 0 asks for the bars of every employee on this project.
                lRow.Cells(2).Value = CreateGraphicWORKFLOW(0, uProject.ID, mListPunch, False, mTimePanStart, mTimePanEnd)
            End If

            ' The row is added first and its visibility set afterwards, in filter order.
            uDataGridControl.Rows.Add(lRow)

            ' Completed-only and not-completed hide rows, show-all forces them visible again, and
            ' the in-production filter runs last so it hides rows with no one working whatever the
            ' others decided.
            If FilterCompleteOnly.Checked Then
                If uProject.Completed = False Then
                    lRow.Visible = False
                End If
            End If
            If FilterCompleteNOT.Checked Then
                If uProject.Completed Then
                    lRow.Visible = False
                End If
            End If
            If FilterCompleteALL.Checked Then lRow.Visible = True
            If Me.FilterInProduction.Checked Then
                If uProject.EmployeesWorkingRealTime.Count = 0 Then
                    lRow.Visible = False
                End If
            End If
        End If
    End Sub

    Private Sub AttribActiveInfoProduction(ByVal uProject As cProject, ByRef lRow As DataGridViewRow, ByRef uDataGrid As DataGridView)
        Try

            If uDataGrid Is dtgProject Then
                ' Cell 3 shows the worker's name when exactly one person is punched on the project
                ' and a count such as "3 Employés" when there are more.
                If uProject.EmployeesWorkingRealTime.Count > 0 Then
                    lRow.Cells(1).Value = CreateGraphicProjectSTATE(uProject)
                    Dim Sufix As String = ""
                    If uProject.EmployeesWorkingRealTime.Count > 1 Then
                        Sufix = "s"
                    End If
                    If uProject.EmployeesWorkingRealTime.Count = 1 Then
                        '   Un seul employé punch pour ce projet, afficher le nom...
                        For Each uEmp As cEmployee In mListEmployees
                            If uEmp.ID = uProject.EmployeesWorkingRealTime.Item(0).EmployeeID Then
                                lRow.Cells(3).Value = uEmp.FirstName & " " & uEmp.LastName
                            End If
                        Next
                    Else
                        '   ...sinon juste le nombre...
                        lRow.Cells(3).Value = uProject.EmployeesWorkingRealTime.Count.ToString & " Employé" & Sufix
                    End If
                Else
                    lRow.Cells(1).Value = CreateGraphicProjectSTATE(uProject)
                    lRow.Cells(3).Value = ""
                End If
            End If

            If uDataGrid Is dtgMonitor Then
                '   WORKFLOW VISUALIZER
                If uProject.EmployeesDetails.Count > 0 Then
                    For Each uEmpPunch As cEmpTime In uProject.EmployeesDetails
                        lRow.Cells(2).Value = CreateGraphicWORKFLOW(uEmpPunch.EmployeeID, uProject.ID, mListPunch, False, mTimePanStart, mTimePanEnd)
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Function CreateGraphicEmployeeSTATE(ByVal Present As Boolean, ByVal Text As String) As Bitmap
        ' Sized to the task grid's state column even when the bitmap goes into the timeline grid.
        Dim cBitMap As New Bitmap(dtgProject.Columns(1).Width, 24)
        Dim g As Graphics = Graphics.FromImage(cBitMap)
        If Present Then
            g.DrawImage(My.Resources.ResShared.icoRun, -3, 3, My.Resources.ResShared.icoRun.Width, My.Resources.ResShared.icoRun.Height)
            g.DrawString(Text, mFontArial8Reg, New SolidBrush(Color.FromArgb(51, 153, 51)), 10, 5)
            ' White is made transparent so the row background shows around the icon and text.
            cBitMap.MakeTransparent(Color.White)
        Else
            ' Centering: with a column 80 px wide and text 30 px wide, x = 40 - 15 = 25.
            g.DrawString(Text, mFontArial8Reg, Brushes.LightGray, cBitMap.Width / 2 - g.MeasureString(Text, mFontArial8Reg).Width / 2, 5)
        End If
        g.Dispose()
        Return cBitMap
    End Function

    ''' <summary>
    ''' Precedence is someone working, then delivered, then completed; a project matching none of
    ''' these gets an empty bitmap.
    ''' </summary>
    Private Function CreateGraphicProjectSTATE(ByVal Project As cProject) As Bitmap
        Dim cBitMap As New Bitmap(dtgProject.Columns(1).Width, 24)
        Dim g As Graphics = Graphics.FromImage(cBitMap)
        If Project.EmployeesWorkingRealTime.Count > 0 Then
            g.DrawImage(My.Resources.ResShared.icoRun, -3, 3, My.Resources.ResShared.icoRun.Width, My.Resources.ResShared.icoRun.Height)
            g.DrawString("En Cours", mFontArial8Bold, New SolidBrush(Color.FromArgb(51, 153, 51)), 10, 5)
            cBitMap.MakeTransparent(Color.White)
        ElseIf Project.Delivered Then
            g.DrawString("Livré", mFontArial8Reg, Brushes.Black, cBitMap.Width / 2 - g.MeasureString("Livré", mFontArial8Reg).Width / 2, 5)
        ElseIf Project.Completed Then
            g.DrawString("Terminé", mFontArial8Reg, Brushes.Black, cBitMap.Width / 2 - g.MeasureString("Terminé", mFontArial8Reg).Width / 2, 5)
        End If
        g.Dispose()
        Return cBitMap
    End Function

    ''' <summary>
    ''' Maps time to pixels linearly: x = (t - start) * width / (end - start). For example, with a
    ''' column 600 px wide and a one-day window, a punch at 06:00 lands at x = 150. Builds either
    ''' the header ruler or a row background with punch bars, and records each bar in mTagList.
    ''' </summary>
    Private Function CreateGraphicWORKFLOW(ByVal EmployeeID As Integer, ByVal ProjectID As Integer, ByVal usingListPunch As List(Of cPunch), ByVal GenerateHeader As Boolean, ByVal DateStart As Date, ByVal dateEnd As Date) As Bitmap
        Dim cBitMap As New Bitmap(dtgMonitor.Columns(2).Width, 32)
        Dim g As Graphics = Graphics.FromImage(cBitMap)
        Dim ptX As Integer
        Dim ptXEnd As Integer
        Dim fntArialBold7 As New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point)
        Dim dateMark As New Date
        Dim str As String = String.Empty

        '   DEFAULT DATE MIN
        If DateStart.Ticks = 0 Then
            DateStart = New Date(Now.Ticks)
        End If

        If dateEnd.Ticks = 0 Then
            dateEnd = New Date(Now.Ticks + TimeSpan.TicksPerDay)
        End If

        '   PAN DATE :: BYDAY, BYWEEK, BYMONTH
        If mPanInterval = PanInterval.Days Or mPanInterval = PanInterval.Weeks Or mPanInterval = PanInterval.Months Then
            DateStart = New Date(DateStart.Year, DateStart.Month, DateStart.Day)
        End If

        ' On the hourly scale the start is rounded down to the whole hour so labels read as round
        ' hours.
        If mPanInterval = PanInterval.Hours Then
            DateStart = New Date(DateStart.Year, DateStart.Month, DateStart.Day, DateStart.Hour, 0, 0)
        End If

        If GenerateHeader Then
            g.FillRectangle(New SolidBrush(Color.FromArgb(235, 234, 219)), 0, 0, cBitMap.Width, cBitMap.Height)
            g.FillRectangle(New SolidBrush(Color.FromArgb(172, 168, 153)), 0, 1, cBitMap.Width, 1)
            g.FillRectangle(New SolidBrush(Color.FromArgb(226, 222, 205)), 0, cBitMap.Height - 3, cBitMap.Width, cBitMap.Height - 3)
            g.FillRectangle(New SolidBrush(Color.FromArgb(214, 210, 194)), 0, cBitMap.Height - 2, cBitMap.Width, cBitMap.Height - 2)
            g.FillRectangle(New SolidBrush(Color.FromArgb(203, 199, 184)), 0, cBitMap.Height - 1, cBitMap.Width, cBitMap.Height - 1)
            g.DrawString(DateStart.ToShortDateString & " " & mPanInterval.ToString, fntArialBold7, Brushes.Black, 1, 1)
            g.DrawString(dateEnd.ToShortDateString, fntArialBold7, Brushes.Black, dtgMonitor.Columns(2).Width - g.MeasureString(dateEnd.ToShortDateString, fntArialBold7).Width - 3, 1)
            ' Ticks run from the rounded start through the end in mTimePanInterval steps; ticks
            ' later than now are drawn in white, earlier ones in gray with black labels.
            For x As Long = DateStart.Ticks To dateEnd.Ticks Step mTimePanInterval
                ' ptX is an Integer, so the Double product is rounded when assigned.
                ptX = (x - DateStart.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
                dateMark = New Date(x)
                If mPanInterval = PanInterval.Weeks Then
                    str = dateMark.Day.ToString
                ElseIf mPanInterval = PanInterval.Months Then
                    ' Month scale labels use the abbreviated month name; week and day scales both
                    ' show the day of month.
                    str = MonthName(dateMark.Month, True)
                ElseIf mPanInterval = PanInterval.Days Then
                    str = dateMark.Day.ToString
                ElseIf mPanInterval = PanInterval.Hours Then
                    str = dateMark.Hour.ToString
                ElseIf mPanInterval = PanInterval.Minutes Then
                    str = dateMark.Minute.ToString
                Else
                    str = String.Empty
                End If
                If x > Now.Ticks Then
                    g.DrawLine(Pens.White, ptX, 22, ptX, cBitMap.Height - 1)
                    g.DrawString(str, fntArialBold7, Brushes.White, ptX, 12)
                Else
                    g.DrawLine(Pens.Gray, ptX, 22, ptX, cBitMap.Height - 1)
                    g.DrawString(str, fntArialBold7, Brushes.Black, ptX, 12)
                End If
            Next
            ' The current time is marked by a green line with a small arrowhead; if now falls
            ' outside the window, the marker lands outside the bitmap.
            ptX = (Now.Ticks - DateStart.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
            g.DrawLine(Pens.LimeGreen, ptX, 0, ptX, cBitMap.Height - 1)
            g.DrawLine(Pens.LimeGreen, ptX - 4, cBitMap.Height - 5, ptX, cBitMap.Height - 1)
            g.DrawLine(Pens.LimeGreen, ptX + 4, cBitMap.Height - 5, ptX, cBitMap.Height - 1)
        Else    '   GENERATE BACKGROUND
            ' Everything right of now is shaded silver; when now is before the start, ptX is
            ' negative and the fill covers the whole cell.
            ptX = (Now.Ticks - DateStart.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
            g.FillRectangle(Brushes.Silver, ptX, 0, cBitMap.Width - ptX, cBitMap.Height)
            For x As Long = DateStart.Ticks To dateEnd.Ticks Step mTimePanInterval
                ptX = (x - DateStart.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
                If x > Now.Ticks Then
                    g.DrawLine(Pens.DarkGray, ptX, 0, ptX, cBitMap.Height)
                Else
                    g.DrawLine(Pens.LightGray, ptX, 0, ptX, cBitMap.Height)
                End If
            Next

            'WORKFLOW GRAPHICS
            For Each uPunch As cPunch In usingListPunch
                ' Only punches starting after the unrounded window start are drawn, and only these
                ' are added to the hover tags.
                If uPunch.TimeIN > mTimePanStart Then
                    ' An open punch has its TimeOUT set to now in the shared list itself, so the
                    ' hover label later reads the same end time.
                    If uPunch.TimeOUT.Ticks = 0 Then
                        uPunch.TimeOUT = New Date(Now.Ticks)
                    End If
                    ' A punch booked on this exact project is drawn violet when its employee
                    ' matches or when EmployeeID is 0 (all employees).
                    If uPunch.ProjectID = ProjectID Then
                        If uPunch.EmployeeID = EmployeeID Or EmployeeID = 0 Then
                            ptX = (uPunch.TimeIN.Ticks - DateStart.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
                            ' The bar length comes from TimeWorked added to TimeIN, not from
                            ' TimeOUT.
                            ptXEnd = ((uPunch.TimeIN.Ticks - DateStart.Ticks) + uPunch.TimeWorked.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
                            ' Zero-width bars are widened to 1 px so very short punches stay
                            ' visible and can be hovered.
                            If ptX = ptXEnd Then ptXEnd = ptX + 1
                            g.FillRectangle(Brushes.BlueViolet, ptX, 0, ptXEnd - ptX, cBitMap.Height)
                            ' The tag stores the bar's pixel range and the row's project ID; the
                            ' hover handler matches that ID against row Tags.
                            mTagList.Add(New cTag(uPunch.EmployeeID, uPunch.ProjectMasterID, uPunch.ID, ptX, 0, ptXEnd, 32, ProjectID))
                        End If
                    Else
                        ' A punch on a descendant, identified by ProjectMasterID, is drawn blue on
                        ' an employee row when the employee matches.
                        If uPunch.ProjectMasterID = ProjectID And uPunch.EmployeeID = EmployeeID Then
                            ptX = (uPunch.TimeIN.Ticks - DateStart.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
                            ptXEnd = ((uPunch.TimeIN.Ticks - DateStart.Ticks) + uPunch.TimeWorked.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
                            If ptX = ptXEnd Then ptXEnd = ptX + 1
                            g.FillRectangle(Brushes.DodgerBlue, ptX, 0, ptXEnd - ptX, cBitMap.Height)
                            mTagList.Add(New cTag(uPunch.EmployeeID, uPunch.ProjectMasterID, uPunch.ID, ptX, 0, ptXEnd, 32, ProjectID))
                        Else
                            '   WORKFLOW IDLE TIME
                        End If
                    End If
                    ' On a project row (EmployeeID 0), punches whose master is this project are
                    ' drawn blue and tagged with this row's ID.
                    If uPunch.ProjectMasterID = ProjectID And EmployeeID = 0 Then
                        ptX = (uPunch.TimeIN.Ticks - DateStart.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
                        ptXEnd = ((uPunch.TimeIN.Ticks - DateStart.Ticks) + uPunch.TimeWorked.Ticks) * (dtgMonitor.Columns(2).Width / (dateEnd.Ticks - DateStart.Ticks))
                        If ptX = ptXEnd Then ptXEnd = ptX + 1
                        g.FillRectangle(Brushes.DodgerBlue, ptX, 0, ptXEnd - ptX, cBitMap.Height)
                        mTagList.Add(New cTag(uPunch.EmployeeID, uPunch.ProjectMasterID, uPunch.ID, ptX, 0, ptXEnd, 32, ProjectID))
                        Debug.Print(mTagList(0).Tag)
                    End If
                End If
            Next
        End If
        ' The bitmap is kept and returned; only the font and the Graphics are released.
        fntArialBold7.Dispose()
        g.Dispose()
        Return cBitMap
    End Function

    ''' <summary>
    ''' Indents 24 px per level and draws the level's icon, dotted tree connectors and the title,
    ''' bold for parents. For example, at level 2 the connector runs at x = 36, the icon starts at x
    ''' = 49 and the title at x = 73.
    ''' </summary>
    Private Function CreateGraphicProjectNAME(ByVal Project As cProject, ByRef uDataGridControl As DataGridView, ByVal ColumnIndex As Integer, ByVal IsLast As Boolean, ByVal ParentIsLast As Boolean) As Bitmap
        Dim cBitMap As New Bitmap(uDataGridControl.Columns(ColumnIndex).Width, 24)
        Dim pn As New Pen(Color.DarkGray, 1)
        Dim iIsLat As Integer
        If IsLast Then iIsLat = 0 Else iIsLat = 1
        Dim g As Graphics = Graphics.FromImage(cBitMap)
        Dim mFontStyle As FontStyle
        If Project.SubProjects.Count = 0 Then mFontStyle = FontStyle.Regular Else mFontStyle = FontStyle.Bold
        ' GhostWhite is not pure white, so the indent area stays opaque after MakeTransparent.
        g.FillRectangle(Brushes.GhostWhite, 0, 0, Project.Level * 24, 24)
        ' Needs mProjectTypeLevels to have an entry for this Level and mImageList to be loaded,
        ' both done in LoadProject before the rows are drawn.
        g.DrawImage(mImageList.Images.Item(mProjectTypeLevels.Item(Project.Level).IconIndex), 1 + Project.Level * 24, 4)
        pn.DashStyle = Drawing2D.DashStyle.Dot
        ' iIsLat 0 stops the vertical line at mid-height for a last child; 1 runs it the full 24
        ' px.
        g.DrawLine(pn, Project.Level * 24 - 12, 0, Project.Level * 24 - 12, 12 + iIsLat * 12)
        g.DrawLine(pn, Project.Level * 24 - 12, 12, Project.Level * 24, 12)
        ' When the parent is not the last child, its own branch line continues one level to the
        ' left through this row.
        If Not ParentIsLast Then
            g.DrawLine(pn, (Project.Level - 1) * 24 - 12, 0, (Project.Level - 1) * 24 - 12, 24)
        End If
        g.DrawString(Project.Title, New Font("Tahoma", 8, mFontStyle, GraphicsUnit.Point), Brushes.Black, 25 + Project.Level * 24, 4)
        ' White becomes transparent so the row background, blue for parents, shows through the
        ' label.
        cBitMap.MakeTransparent(Color.White)
        g.Dispose()
        Return cBitMap
    End Function

    ''' <summary>
    ''' Draws a column-header look-alike 32 px tall to match the frozen timeline header row.
    ''' </summary>
    Private Function CreateGraphicProjectNameHeader(ByVal Text As String, ByRef uDatagridControl As DataGridView, ByVal ColumnIndex As Integer) As Bitmap
        Dim cBitMap As New Bitmap(uDatagridControl.Columns(ColumnIndex).Width, 32)
        Dim g As Graphics = Graphics.FromImage(cBitMap)
        g.FillRectangle(New SolidBrush(Color.FromArgb(235, 234, 219)), 0, 0, cBitMap.Width, cBitMap.Height)
        ' For columns after the first, the top line starts at or left of x = 0 so it joins the
        ' neighbouring cell.
        g.FillRectangle(New SolidBrush(Color.FromArgb(172, 168, 153)), 1 - ColumnIndex, 1, cBitMap.Width, 1)
        g.FillRectangle(New SolidBrush(Color.FromArgb(226, 222, 205)), 0, cBitMap.Height - 3, cBitMap.Width, cBitMap.Height - 3)
        g.FillRectangle(New SolidBrush(Color.FromArgb(214, 210, 194)), 0, cBitMap.Height - 2, cBitMap.Width, cBitMap.Height - 2)
        g.FillRectangle(New SolidBrush(Color.FromArgb(203, 199, 184)), 0, cBitMap.Height - 1, cBitMap.Width, cBitMap.Height - 1)
        ' The last two pixel columns draw a separator at the right edge, as between header cells.
        g.FillRectangle(New SolidBrush(Color.FromArgb(199, 197, 178)), cBitMap.Width - 2, 6, cBitMap.Width - 2, cBitMap.Height - 12)
        g.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255)), cBitMap.Width - 1, 6, cBitMap.Width - 1, cBitMap.Height - 12)
        If ColumnIndex = 0 Then g.FillRectangle(New SolidBrush(Color.FromArgb(172, 168, 153)), 1, 1, 1, cBitMap.Height)

        ' Centered horizontally and vertically around y = 16, half the 32 px height.
        g.DrawString(Text, uDatagridControl.ColumnHeadersDefaultCellStyle.Font, Brushes.Black, cBitMap.Width / 2 - g.MeasureString(Text, uDatagridControl.ColumnHeadersDefaultCellStyle.Font).Width / 2, 16 - g.MeasureString(Text, uDatagridControl.ColumnHeadersDefaultCellStyle.Font).Height / 2)
        g.Dispose()
        Return cBitMap
    End Function

    ''' <summary>
    ''' Same geometry as the project name, with Level one deeper than the owning project and a fixed
    ''' person icon instead of a level icon.
    ''' </summary>
    Private Function CreateGraphicEmployeeNAME(ByVal uEmployee As cEmployee, ByVal Level As Integer, ByRef uDataGridControl As DataGridView, ByVal ColumnIndex As Integer, ByVal IsLast As Boolean, ByVal ParentIsLast As Boolean) As Bitmap
        Dim cBitMap As New Bitmap(uDataGridControl.Columns(ColumnIndex).Width, 24)
        Dim pn As New Pen(Color.DarkGray, 1)
        Dim mFontStyle As FontStyle
        Dim iIsLat As Integer
        If IsLast Then iIsLat = 0 Else iIsLat = 1
        Dim g As Graphics = Graphics.FromImage(cBitMap)
        g.DrawImage(My.Resources.ResShared.EmployeeMan16, Level * 24, 1)
        pn.DashStyle = Drawing2D.DashStyle.Dot
        g.DrawLine(pn, Level * 24 - 12, 0, Level * 24 - 12, 12 + iIsLat * 12)
        g.DrawLine(pn, Level * 24 - 12, 12, Level * 24, 12)
        If Not ParentIsLast Then
            g.DrawLine(pn, (Level - 1) * 24 - 12, 0, (Level - 1) * 24 - 12, 24)
            ' When the parent is not last, two ancestor lines continue through the row, one and
            ' two levels to the left.
            g.DrawLine(pn, (Level - 2) * 24 - 12, 0, (Level - 2) * 24 - 12, 24)
        End If
        ' mFontStyle is never assigned, so it keeps the enum's zero value, FontStyle.Regular.
        g.DrawString(uEmployee.FirstName & " " & uEmployee.LastName, New Font("Tahoma", 8, mFontStyle, GraphicsUnit.Point), Brushes.Black, 25 + Level * 24, 4)
        cBitMap.MakeTransparent(Color.White)
        g.Dispose()
        Return cBitMap
    End Function

    ''' <summary>
    ''' Draws a bar of worked time against required time. For example, with a column 105 px wide,
    ''' iWidthMax = 100; 90 minutes worked out of 120 gives 75 px filled and "75 %".
    ''' </summary>
    Private Function CreateGraphicProjectCOMPLETEpc(ByVal project As cProject, ByRef uDataGridControl As DataGridView, ByVal ColumnIndex As Integer) As Bitmap
        Dim iWidthMax As Integer = uDataGridControl.Columns(ColumnIndex).Width - 5
        Dim iWidthDone As Integer = 0
        Dim iGradient As Integer = 0

        Dim cBitMap As New Bitmap(iWidthMax + 2, 24)

        Dim g As Graphics = Graphics.FromImage(cBitMap)

        ' With no required time the fill and the percentage stay 0 unless the project is completed
        ' or delivered.
        If project.TimeReq.TotalMinutes > 0 Then
            iWidthDone = CInt((project.TimeWorked.TotalMinutes * iWidthMax) / project.TimeReq.TotalMinutes)
            iGradient = CInt((project.TimeWorked.TotalMinutes * 100 / (project.TimeReq.TotalMinutes)))
        End If

        ' Completed or delivered projects always show a full bar at 100 %.
        If project.Completed Or project.Delivered Then iWidthDone = iWidthMax : iGradient = 100

        ' Over budget the whole bar turns red while the label shows the real percentage, such as
        ' 150 %.
        If project.TimeReq.TotalMinutes > 0 And project.TimeReq < project.TimeWorked Then
            g.FillRectangle(New SolidBrush(Color.FromArgb(255, 190, 190)), 2, 4, iWidthMax, 3)
            g.FillRectangle(New SolidBrush(Color.FromArgb(254, 141, 141)), 2, 7, iWidthMax, 3)
            g.FillRectangle(New SolidBrush(Color.FromArgb(211, 0, 0)), 2, 10, iWidthMax, 10)
        Else
            g.FillRectangle(New SolidBrush(Color.FromArgb(239, 239, 239)), 2, 4, iWidthMax, 3)
            g.FillRectangle(New SolidBrush(Color.FromArgb(227, 227, 227)), 2, 7, iWidthMax, 3)
            g.FillRectangle(New SolidBrush(Color.FromArgb(203, 203, 203)), 2, 10, iWidthMax, 10)

            ' The fill is capped one pixel short of the maximum so it stays inside the border.
            If iWidthDone >= iWidthMax Then iWidthDone = iWidthMax - 1
            g.FillRectangle(New SolidBrush(Color.FromArgb(205, 255, 205)), 2, 4, iWidthDone, 3)
            g.FillRectangle(New SolidBrush(Color.FromArgb(173, 244, 184)), 2, 7, iWidthDone, 3)
            g.FillRectangle(New SolidBrush(Color.FromArgb(0, 211, 40)), 2, 10, iWidthDone, 10)

        End If

        g.DrawString(iGradient.ToString & " %", mFontArial8Reg, Brushes.Black, iWidthMax / 2 - g.MeasureString(iGradient.ToString & " %", mFontArial8Reg).Width / 2, 5)
        g.DrawRectangle(Pens.DarkGray, 1, 3, iWidthMax, 17)
        g.Dispose()
        Return cBitMap
    End Function

    ''' <summary>
    ''' Returns an empty transparent bitmap the size of the progress bar, so employee rows leave the
    ''' progress column blank.
    ''' </summary>
    Private Function CreateGraphicEmployeeCOMPLETEpc(ByVal project As cProject, ByRef uDataGridControl As DataGridView, ByVal ColumnIndex As Integer) As Bitmap
        Dim iWidthMax As Integer = uDataGridControl.Columns(ColumnIndex).Width - 5
        Dim cBitMap As New Bitmap(iWidthMax + 2, 24)
        cBitMap.MakeTransparent()
        Return cBitMap
    End Function

    Private Sub picTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTitle.Click
        LoadProject()
    End Sub

    Private Sub dtgProject_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgProject.CellDoubleClick
        '   bare bones nested grids
        Dim iExpand As Boolean = False
        ' The last row is excluded because the expand or collapse direction is read from the row
        ' below the clicked one.
        If e.RowIndex >= 0 AndAlso e.RowIndex < dtgProject.Rows.Count - 1 Then
            ' If the next row is visible the click collapses; otherwise it expands.
            If dtgProject.Rows.Item(e.RowIndex + 1).Cells.Item(0).Visible = True Then iExpand = True
            For Each dgvRow As DataGridViewRow In dtgProject.Rows
                ' Every row in the grid deeper than the clicked row's level is toggled, using the
                ' level stored in cell 0's Tag.
                If dgvRow.Cells(0).Tag > dtgProject.Rows.Item(e.RowIndex).Cells.Item(0).Tag Then
                    dgvRow.Visible = Not iExpand
                End If
            Next
            ' Scrolls the clicked row to the top if it is still visible.
            If dtgProject.Rows.Item(e.RowIndex).Visible Then
                dtgProject.FirstDisplayedScrollingRowIndex = e.RowIndex
            End If
        End If
    End Sub


    ''' <summary>
    ''' Turns sync mode off so the refresh clears and rebuilds both grids.
    ''' </summary>
    Public Sub SyncProduction()
        mSynchronize = False
        RefreshProject()
        mSynchronize = False
    End Sub

    Public Sub Print()
        '   Get printer configuration and settings
        Dim PD As New PrintDialog
        ' Cancelling the dialog leaves printing untouched.
        If PD.ShowDialog() <> DialogResult.OK Then Exit Sub
        '   Set printer settings
        prtGridview.PrinterSettings = PD.PrinterSettings
        '   Start print when ready
        prtGridview.Print()
    End Sub

    Private Sub prtGridview_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prtGridview.PrintPage
        ' Prints only what the task grid currently shows on screen, as one bitmap on one page.
        Dim bFullGRV As New Bitmap(dtgProject.Width, dtgProject.Height)
        dtgProject.DrawToBitmap(bFullGRV, New Rectangle(0, 0, dtgProject.Width, dtgProject.Height))
        ' Draw the image
        e.Graphics.DrawImage(bFullGRV, 0, 0)
    End Sub

    '   Filter
    Private Sub FilterComplete_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles FilterCompleteALL.Click, FilterCompleteOnly.Click, FilterCompleteNOT.Click
        ' The three completion filters act as a radio group: all are cleared and then the clicked
        ' one is checked.
        FilterCompleteALL.Checked = False
        FilterCompleteNOT.Checked = False
        FilterCompleteOnly.Checked = False
        sender.Checked = True
        LoadProject()
    End Sub

    '   Filter
    Private Sub FilterProduction_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles FilterInProduction.Click, FilterProductionALL.Click
        ' The two production filters form a radio group, handled the same way.
        FilterProductionALL.Checked = False
        FilterInProduction.Checked = False
        sender.Checked = True
        LoadProject()
    End Sub

    '   ACTIOS
    Private Sub ToolStripElementDONE_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles ToolStripElementDONE.Click
        If dtgProject.SelectedRows.Count = 0 Then
            MsgBox("Vous devez sélectionner un ou plusieurs éléments de la liste", vbInformation + MsgBoxStyle.OkOnly, sender.Text)
            Exit Sub
        End If
        Dim uProject As cProject
        For Each dgvRow As DataGridViewRow In dtgProject.SelectedRows
            ' Each selected row's Tag is resolved in the loaded tree, so actions apply to the
            ' project tree currently held in mProject.
            uProject = mProject.GetProject(dgvRow.Tag)
            mProject.SetProjectAsCompleted(uProject)
        Next
        ' RefreshProject rebuilds the grids while keeping the scroll positions.
        RefreshProject()
    End Sub

    Private Sub ToolStripElementShipped_Click(ByVal sender As System.Windows.Forms.ToolStripMenuItem, ByVal e As System.EventArgs) Handles ToolStripElementShipped.Click
        If dtgProject.SelectedRows.Count = 0 Then
            MsgBox("Vous devez sélectionner un ou plusieurs éléments de la liste", vbInformation + MsgBoxStyle.OkOnly, sender.Text)
            Exit Sub
        End If
        Dim uProject As cProject
        For Each dgvRow As DataGridViewRow In dtgProject.SelectedRows
            uProject = mProject.GetProject(dgvRow.Tag)
            mProject.SetProjectAsDelivered(uProject)
        Next
        RefreshProject()
    End Sub

    Private Sub ToggleContextMenu(ByVal Enabled As Boolean)
        ActionsToolStripMenuItem.Enabled = Enabled
        AppliquerLÉtatToolStripMenuItem.Enabled = Enabled
        PropriétésToolStripMenuItem.Enabled = Enabled
        AnalyserLeTempsToolStripMenuItem.Enabled = Enabled
        tsmenuAddSubProject.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Prepares the context menu for the row under the mouse: disabled on employee rows, and on
    ''' project rows the add-sub-task item is labelled from the type's level names.
    ''' </summary>
    Private Sub dtgProject_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtgProject.CellMouseDown
        '   RULES ::	DONTOPEN ON EMPLOYEEROWS
        '			THEN OPEN IMPUT NEW PROJECT NAME
        If e.RowIndex = -1 Then     'Nul part, pas dans les rangées de projet
            Exit Sub
        End If
        ' Employee rows (-3) switch the menu off so project actions never receive an employee row.
        If e.RowIndex < 0 Or dtgProject.Rows.Item(e.RowIndex).Tag = -3 Then     '   Désactiver le MENU pour les rangées d'employé (TAG)
            ToggleContextMenu(False)
            Exit Sub
        Else
            ToggleContextMenu(True)
            dtgProject.HitTest(e.X, e.Y)

            ' A single selection is replaced, but a multiple selection is kept, so bulk done and
            ' delivered actions still cover every selected row.
            If dtgProject.SelectedRows.Count = 1 Then dtgProject.ClearSelection()

            dtgProject.Rows(e.RowIndex).Selected = True

            Dim uLevels As List(Of cProjectType) = mProjectType.GetLevels(mProject.ProjectTypeID)
            ' The deepest level cannot take children: with three levels (0, 1, 2), a row at level
            ' 2 disables the item and shows the last level's name.
            If dtgProject.Rows.Item(e.RowIndex).Cells.Item(0).Tag = mProjectType.GetLevelCount(mProject.ProjectTypeID) - 1 Then
                '   Nouveau dérivé LEVEL > Max COUNT
                tsmenuAddSubProject.Enabled = False
                tsmenuAddSubProject.Text = "Dernier palier (" & mProjectType.GetLevelName(mProject.ProjectTypeID, dtgProject.Rows.Item(e.RowIndex).Cells.Item(0).Tag) & ")"

                tsmenuAddSubProject.Image = Nothing
            Else
                tsmenuAddSubProject.Enabled = True
                '   Nouveau dérivé
                tsmenuAddSubProject.Text = "Ajouter " & _
                                            mProjectType.GetLevelName(mProject.ProjectTypeID, dtgProject.Rows.Item(e.RowIndex).Cells.Item(0).Tag + 1) & _
                                            " (Dérivé de " & mProjectType.GetLevelName(mProject.ProjectTypeID, dtgProject.Rows.Item(e.RowIndex).Cells.Item(0).Tag) & ")"
                ' The icon comes from the next level's entry, at index Level + 1.
                tsmenuAddSubProject.Image = mProjectType.GetImageList.Images(uLevels.Item(dtgProject.Rows.Item(e.RowIndex).Cells.Item(0).Tag + 1).IconIndex)
                ' Only set here, so right-clicking a row at the deepest level leaves the
                ' previously managed project in place.
                mMainProjectManage = mProject.GetProject(dtgProject.Rows.Item(e.RowIndex).Tag)
            End If
            ' With the property panel already open, it switches to the newly clicked row.
            If pnlProjectProperties.Visible = True Then
                '   LOAD FLAGGED PROPETIES
                EditProjectProperties()
            End If
        End If
    End Sub

    '   EDIT FOR DUPLICATE : ADDSUBPROJECT - ProjectMasterID - TITLE - PROJECTTYPEID -	TIMESTART - DATEREQUIRED

    Private Sub tsmenuAddSubProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmenuAddSubProject.Click
        Dim savRowIndex As Integer = dtgProject.FirstDisplayedScrollingRowIndex
        Dim newSubProject As New cProject
        ' The new sub-task takes its parent, master, customer, type and dates from the managed
        ' project, one level deeper.
        newSubProject.ParentProject = mMainProjectManage.ID
        newSubProject.ProjectMasterID = mMainProjectManage.ProjectMasterID
        newSubProject.Level = mMainProjectManage.Level + 1
        newSubProject.CustomerID = mMainProjectManage.CustomerID
        newSubProject.Title = "Nouveau Dérivé"
        newSubProject.ProjectTypeID = mMainProjectManage.ProjectTypeID
        newSubProject.TimeStart = mMainProjectManage.TimeStart

        ' A start inherited from the past is moved up to now.
        If newSubProject.TimeStart < Now Then
            newSubProject.TimeStart = Now
        End If

        newSubProject.DateRequired = mMainProjectManage.DateRequired
        newSubProject.DateDelivered = mMainProjectManage.DateDelivered
        newSubProject.SaveProject(newSubProject, True)

        LoadProject()
        ' Restores the earlier scroll position after the full reload.
        dtgProject.FirstDisplayedScrollingRowIndex = savRowIndex
    End Sub

    Private Sub RefreshProject()
        Try
            ' Scroll positions are read before the reload because LoadProject clears the rows.
            Dim IndexProject As Integer = dtgProject.FirstDisplayedScrollingRowIndex
            Dim IndexMonitor As Integer = dtgMonitor.FirstDisplayedScrollingRowIndex
            LoadProject()
            If IndexProject >= 0 And dtgProject.DisplayedRowCount(False) > 0 Then dtgProject.FirstDisplayedScrollingRowIndex = IndexProject
            ' Index 0 of the timeline grid is the frozen header, so only positions above 0 are
            ' restored.
            If IndexMonitor > 0 And dtgMonitor.DisplayedRowCount(False) > 0 Then dtgMonitor.FirstDisplayedScrollingRowIndex = IndexMonitor
        Catch ex As Exception
            '   Did Nothing on purpose
        End Try
    End Sub

    '   PROPERTIES
    Private Sub PropriétésToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PropriétésToolStripMenuItem.Click
        '   Quand l'utilisateur demande à voir ou éditer les propriétés d'un projet, tu fait-load-me tout ici!
        mMainProjectManage = New cProject
        ' The managed project is reset to an empty object used only for its GetProject lookup;
        ' with anything other than one selected row, nothing further happens.
        If dtgProject.SelectedRows.Count <> 1 Then Exit Sub
        EditProjectProperties()
    End Sub

    Private Sub EditProjectProperties()
        ' Enabling also clears every text box, so the fields below are filled onto an empty form.
        EnableControlsInProperties(True)
        btnDefault.Enabled = False

        ' Loads the project behind the first selected row.
        mMainProjectManage = mMainProjectManage.GetProject(dtgProject.SelectedRows(0).Tag)

        txtElementTitle.Text = mMainProjectManage.Title
        txtElementDetails.Text = mMainProjectManage.Details
        dtpElementEnd.Value = mMainProjectManage.DateRequired
        dtpElementStart.Value = mMainProjectManage.TimeStart
        txtProdOrder.Text = mMainProjectManage.ProductionOrder.ToString
        UsrTimeReq.Value = mMainProjectManage.TimeReq
        UsrTimeReq.Font = New Font("Tahoma", 8, FontStyle.Regular)
        ShowProjectPropertiesEditor()
    End Sub

    ''' <summary>
    ''' Writes the panel back to the managed project. Date shifts are taken against the stored
    ''' values before they are overwritten; for example, moving the start from the 1st to the 3rd
    ''' gives a two-day shift for AlterTimeStart.
    ''' </summary>
    Private Sub btnSaveProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveProject.Click
        Dim TImeReqShift As TimeSpan
        Dim TimeStartShift As TimeSpan
        If Not mMainProjectManage Is Nothing Then
            ' A zero stored date leaves its shift at zero, so no shift is applied.
            If mMainProjectManage.TimeStart.Ticks > 0 Then
                TimeStartShift = New TimeSpan(dtpElementStart.Value.Ticks - mMainProjectManage.TimeStart.Ticks)
            End If
            If mMainProjectManage.DateRequired.Ticks > 0 Then
                TImeReqShift = New TimeSpan(dtpElementEnd.Value.Ticks - mMainProjectManage.DateRequired.Ticks)
            End If
            mMainProjectManage.Title = txtElementTitle.Text
            mMainProjectManage.Details = txtElementDetails.Text
            mMainProjectManage.DateRequired = dtpElementEnd.Value
            mMainProjectManage.TimeStart = dtpElementStart.Value
            mMainProjectManage.TimeReq = UsrTimeReq.Value
            If Not Me.txtProdOrder.Text = "" Then mMainProjectManage.ProductionOrder = txtProdOrder.Text

            ' Only projects that already have an ID are saved; the shifts are applied through
            ' mProject before the save.
            If mMainProjectManage.ID > 0 Then
                If TimeStartShift.Ticks <> 0 Then mProject.AlterTimeStart(mMainProjectManage, TimeStartShift)
                If TImeReqShift.Ticks <> 0 Then mProject.AlterDateRequired(mMainProjectManage, TImeReqShift)
                mMainProjectManage.SaveProject(mMainProjectManage, mMainProjectManage.Active)
            End If
        End If

        EnableControlsInProperties(False)
        RefreshProject()
    End Sub

    Private Sub ShowProjectPropertiesEditor()
        dtgProject.Width = SplitContainer1.Panel1.Width - pnlProjectProperties.Width - 2
        pnlProjectProperties.Left = dtgProject.Left + dtgProject.Width + 1
        ListHeritances()
        pnlProjectProperties.Visible = True
    End Sub

    Private Sub HideProjectProperties()
        dtgProject.Width = SplitContainer1.Panel1.Width
        pnlProjectProperties.Visible = False
    End Sub

    Private Sub EnableControlsInProperties(ByVal Enabled As Boolean)
        For Each uControl As Control In pnlProjectProperties.Controls
            uControl.Enabled = Enabled
            If TypeOf uControl Is TextBox Then uControl.Text = ""
        Next
        lblTitleProperties.Enabled = True
        imgCloseProperties.Enabled = True
    End Sub

    Private Sub imgCloseProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgCloseProperties.Click
        HideProjectProperties()
    End Sub

    ''' <summary>
    ''' Applies the checked default sub-levels to the managed project. For example, 600 required
    ''' minutes and a level share of 25 % give an existing sub-task named like that level 150
    ''' minutes; checked levels with no matching sub-task are collected for generation.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        Dim tList As New List(Of cProjectType)
        Dim bSubHeritanceExists As Boolean = False
        Dim bHeritanceExists As Boolean = False

        ' The required time is taken from the panel before it is used as the base for the
        ' percentages.
        mMainProjectManage.TimeReq = UsrTimeReq.Value

        For Each oLVI In cklDefault.CheckedItems
            For Each oPT As cProjectType In mHeritanceList
                If Not oPT.DefaultLevel Is Nothing Then
                    If oPT.DefaultLevel = oLVI.text Then
                        ' Reset for each matching heritage entry, so tList only receives entries
                        ' with no sub-task of the same title.
                        bSubHeritanceExists = False
                        For Each subProj As cProject In mMainProjectManage.SubProjects
                            If subProj.Title = oLVI.text Then
                                '   For each Project assigned to DefaultLevelName has the same name than subProject add %
                                If UsrTimeReq.Value.TotalMinutes > 0 And oPT.PcTime > 0 Then
                                    subProj.TimeReq = New TimeSpan(0, CInt(UsrTimeReq.Value.TotalMinutes * oPT.PcTime / 100), 0)
                                    bHeritanceExists = True
                                Else
                                    subProj.TimeReq = New TimeSpan(0, 0, 0)
                                End If
                                bSubHeritanceExists = True
                            End If
                        Next
                        If Not bSubHeritanceExists Then tList.Add(oPT)
                    End If
                End If
            Next
        Next

        '   SAVE MASTER PROJECT TO HAVE CONSISTENCY WITH DO
        If tList.Count > 0 Then
            SaveCurrentManagedProject()
            mMainProjectManage.GenerateHeritances(mMainProjectManage, tList)
        Else
            If bHeritanceExists Then
                SaveCurrentManagedProject()
            End If
        End If
        EnableControlsInProperties(False)
        LoadProject()
    End Sub

    ''' <summary>
    ''' Copies the panel fields into the managed project, stamps DateDelivered with now, takes type
    ''' and master ID from the loaded tree, and saves it.
    ''' </summary>
    Private Sub SaveCurrentManagedProject()
        mMainProjectManage.TimeStart = dtpElementStart.Value
        mMainProjectManage.Title = txtElementTitle.Text
        mMainProjectManage.Details = txtElementDetails.Text
        mMainProjectManage.DateDelivered = Now
        mMainProjectManage.ProjectTypeID = mProject.ProjectTypeID
        mMainProjectManage.ProjectMasterID = mProject.ID
        mMainProjectManage.SaveProject(mMainProjectManage, mMainProjectManage.Active)
    End Sub

    Private Sub ListHeritances()
        ' A local instance that hides the field of the same name.
        Dim mProjectType As New cProjectType
        ' Asks for the default levels one below the managed project's level.
        mHeritanceList = mProjectType.GetDefaultLevels(mMainProjectManage.ProjectTypeID, mMainProjectManage.Level + 1)

        cklDefault.Items.Clear()
        cklDefault.SmallImageList = mProjectType.GetImageList

        For Each oPT As cProjectType In mHeritanceList
            If Not oPT.DefaultLevel Is Nothing Then
                cklDefault.Items.Add(oPT.DefaultLevel)
                ' The group title and the item icons come from the level entry at Level + 1 of the
                ' loaded type.
                grpHeritances.Text = mProjectTypeLevels.Item(mMainProjectManage.Level + 1).NamePlurial & " (Sous-Dérivés)"
                cklDefault.Items(cklDefault.Items.Count - 1).ImageIndex = mProjectTypeLevels.Item(mMainProjectManage.Level + 1).IconIndex
            End If
        Next
    End Sub


    Private Sub usrTaskMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The property panel starts hidden and the task grid takes the full width.
        HideProjectProperties()
    End Sub

    Private Sub AnalyserLeTempsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalyserLeTempsToolStripMenuItem.Click
        ' Needs a project picked by a right-click or by the property panel first.
        If mMainProjectManage Is Nothing Then Exit Sub

        Dim uBrowser As New WebBrowser
        Dim u As New cProjectReport

        u.IncludeTimeRequired = True
        u.RealCost = False
        uBrowser.Top = 1
        uBrowser.Left = 1
        uBrowser.ScrollBarsEnabled = True
        uBrowser.Height = SplitContainer1.Panel2.Height - 3

        ' Reloads the managed project with full detail before building the HTML report from it.
        mMainProjectManage = mMainProjectManage.GetProject(mMainProjectManage.ID, True, Date.MinValue, Date.MinValue, Nothing)

        uBrowser.DocumentText = u.GetHtmlReport(mMainProjectManage, mMainProjectManage.ID)
        uBrowser.Width = SplitContainer1.Panel2.Width - 3
        uBrowser.Visible = True

        ' The previous report browser is removed before the new one is added, so the new one is
        ' not removed with it.
        ClearBrowsers()

        ' The timeline controls are hidden rather than removed so the graph item can show them
        ' again.
        For Each Ctrl As Control In SplitContainer1.Panel2.Controls
            Ctrl.Visible = False
        Next

        uBrowser.BringToFront()
        SplitContainer1.Panel2.Controls.Add(uBrowser)

        uBrowser.ScriptErrorsSuppressed = True
        uBrowser.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
    End Sub

    ''' <summary>
    ''' Removes and disposes the last WebBrowser found in the lower panel; each report adds only one
    ''' after clearing.
    ''' </summary>
    Private Sub ClearBrowsers()
        Dim uBrowser As Control = Nothing
        For Each Ctrl As Control In SplitContainer1.Panel2.Controls
            If TypeOf Ctrl Is WebBrowser Then
                uBrowser = Ctrl
            End If
        Next
        If uBrowser IsNot Nothing Then
            SplitContainer1.Panel2.Controls.Remove(uBrowser)
            uBrowser.Dispose()
        End If
    End Sub

    Private Sub FilterEmployees_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterEmployees.CheckedChanged
        LoadProject()
    End Sub

    Private Sub FilterProduction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilterInProduction.Click, FilterProductionALL.Click
    End Sub

    Private Sub chkFullSpan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFullSpan.CheckedChanged
        ' Lets pending paint messages run so the checkbox updates before the reload starts.
        System.Windows.Forms.Application.DoEvents()
        LoadProject()
    End Sub

    Private Sub SplitContainer1_Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel2.Paint

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        LoadProject()
    End Sub

    ''' <summary>
    ''' Drops the report browser and shows the timeline controls again.
    ''' </summary>
    Private Sub AfficherLeGraphiqueTemporelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfficherLeGraphiqueTemporelToolStripMenuItem.Click
        '   Clear Browser(s)
        ClearBrowsers()
        For Each Ctrl As Control In SplitContainer1.Panel2.Controls
            Ctrl.Visible = True
        Next
    End Sub

    Private Sub dtgMonitor_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgMonitor.CellContentClick

    End Sub

    Private Sub dtgMonitor_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtgMonitor.CellMouseDown
    End Sub

    ''' <summary>
    ''' Finds the punch bar under the mouse in the timeline column and shows who worked, when, and
    ''' for how long, such as "... 08:00 - 09:05 (1h05)".
    ''' </summary>
    Private Sub dtgMonitor_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dtgMonitor.CellMouseMove
        Dim oTS As TimeSpan
        Dim str As String = String.Empty
        ' The nearest project row above is needed because employee rows carry -3 instead of a
        ' project ID.
        Dim oOwnerTaskID As Integer = GetOwnerTaskID(e.RowIndex)
        For Each oTag As cTag In mTagList

            ' Over the timeline column, a session matches when its tag equals the row's Tag, or
            ' when the row is an employee row (-3) whose employee ID matches and whose task row
            ' above holds the session's tag.
            If e.ColumnIndex = 2 AndAlso (oTag.Tag = dtgMonitor.Rows(e.RowIndex).Tag Or (dtgMonitor.Rows(e.RowIndex).Tag = -3 And dtgMonitor.Rows(e.RowIndex).Cells(1).Tag = oTag.EmployeeID And oTag.Tag = oOwnerTaskID)) Then
                ' Hit-tests the pointer's X against the bar's pixel range stored when it was
                ' drawn.
                If oTag.X <= e.X And oTag.X2 >= e.X Then
                    For Each oPunch As cPunch In mListPunch
                        If oPunch.ID = oTag.ID Then
                            For Each uEmp As cEmployee In mListEmployees
                                If uEmp.ID = oTag.EmployeeID Then
                                    ' The duration comes from TimeOUT minus TimeIN, while the
                                    ' bar's length came from TimeWorked.
                                    oTS = New TimeSpan(oPunch.TimeOUT.Ticks - oPunch.TimeIN.Ticks)
                                    str = uEmp.FirstName & " " & uEmp.LastName & " " & oPunch.TimeIN.ToShortTimeString & " - " & oPunch.TimeOUT.ToShortTimeString
                                    Exit For
                                Else
                                    ' The unknown-employee text is a fallback only; a later
                                    ' matching employee overwrites it before the loop ends.
                                    If str = "" Then str = "Employé Inconnu " & oPunch.TimeIN.ToShortTimeString & " - " & oPunch.TimeOUT.ToShortTimeString
                                End If
                            Next
                        End If
                        If Not str = "" Then Exit For
                    Next
                End If
            End If
            If Not str = "" Then Exit For
        Next
        If Not str = "" Then
            ' Minutes are padded to two digits; for example, 65 minutes shows as 1h05.
            Me.lblTagInfo.Text = str & " (" & oTS.Duration.Hours.ToString & "h" & oTS.Duration.Minutes.ToString.PadLeft(2, "0"c) & ")"
            pnlTagInfo.Visible = True
        Else
            Me.lblTagInfo.Text = str
            pnlTagInfo.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Walks up from the given row past employee rows (-3) to the nearest project row. For example,
    ''' with the header at 0, project 42 at 1 and employees at 2 and 3, row 3 gives 42; the walk
    ''' stops at row 0.
    ''' </summary>
    Private Function GetOwnerTaskID(ByVal RowIndex As Integer) As Integer
        Dim i As Integer = RowIndex
        While i > 0 AndAlso CInt(dtgMonitor.Rows(i).Tag) = -3
            i -= 1
        End While
        Return CInt(dtgMonitor.Rows(i).Tag)
    End Function

    Private Sub chkMonitorSpanAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMonitorSpanAuto.CheckedChanged
        ' Today and the manual range exclude each other; neither change reloads the grids.
        If chkMonitorSpanAuto.Checked Then
            chkToday.Checked = False
        End If
    End Sub

    Private Sub chkToday_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToday.CheckedChanged
        If chkToday.Checked Then
            chkMonitorSpanAuto.Checked = False
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Reloading is skipped while the context menu is open so the rows it acts on are not
        ' cleared and rebuilt under it.
        If Not Me.ContextMenuStrip1.Visible Then
            LoadProject()
        End If
    End Sub

    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved

    End Sub

    Private Sub cklDefault_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles cklDefault.ItemChecked
        ' The apply button is enabled only while at least one default level is checked.
        If Me.cklDefault.CheckedItems.Count > 0 Then
            btnDefault.Enabled = True
        Else
            btnDefault.Enabled = False
        End If

    End Sub

    Private Sub cklDefault_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cklDefault.MouseUp

    End Sub

    Private Sub cklDefault_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cklDefault.SelectedIndexChanged

    End Sub

#End Region


    ''' <summary>
    ''' Rebuilds both grids for ProjectID (or for every active project when it is -2): the task
    ''' tree with its worked time, present employees and progress, and the punch timeline between
    ''' mTimePanStart and mTimePanEnd.
    ''' </summary>
    Private Sub LoadProject()
        Dim uProject As New cProject
        Dim uPunch As New cPunch

        ' Outside sync mode both grids start empty, so each project's rows are added again from
        ' scratch.
        If Not mSynchronize Then
            dtgProject.Rows.Clear()
            dtgMonitor.Rows.Clear()
        End If
        ' An invalid ID stops here with both grids already cleared.
        If mProjectID <= 0 And mProjectID <> AllActiveProject Then Exit Sub

        LoadEmployees()
        mImageList = mProjectType.GetImageList

        If mProjectID = AllActiveProject Then
            ' The all-projects mode fetches active projects; otherwise a stub carrying only the ID
            ' is enough for the full load in the loop.
            mListProjects = uProject.GetListProjects(cProject.ProjectActive.Active, False)
        Else
            uProject.ID = mProjectID
            mListProjects = New List(Of cProject)
            mListProjects.Add(uProject)
        End If

        For Each uListProject As cProject In mListProjects
            ' The whole tree with the time of all its punches, open punches marking who works now
            mProject = uProject.GetProject(uListProject.ID, True)
            ' Levels are per project type, so they are reloaded for each project before its rows
            ' are drawn.
            mProjectTypeLevels = mProjectType.GetLevels(mProject.ProjectTypeID)

            '   TIME SCALE
            If chkToday.Checked Then
                mTimePanStart = Now.Date
                mTimePanEnd = Now.Date.AddDays(1)
            ElseIf chkMonitorSpanAuto.Checked Then
                mTimePanStart = dtpMonitorStart.Value.Date
                mTimePanEnd = dtpMonitorEnd.Value.Date.AddDays(1)
            ElseIf chkFullSpan.Checked Then
                ' Zoom on the activity of the project
                mTimePanStart = mProject.FirstIN
                mTimePanEnd = mProject.LastIN
            Else
                mTimePanStart = mProject.TimeStart
                mTimePanEnd = mProject.DateRequired
            End If
            ' An unset or inverted end draws the scale up to a day after now
            If mTimePanEnd <= mTimePanStart Then mTimePanEnd = New Date(Now.Ticks + TimeSpan.TicksPerDay)

            ' Punches are fetched for this project's window only, and the next two calls draw from
            ' them.
            mListPunch = uPunch.GetProjectHistory(mTimePanStart, mTimePanEnd, mProject.ID, mProject.ProjectMasterID, Nothing)

            ' Both grids are built from the same tree in the same order, so their rows line up.
            ShowProjectInGrid(dtgProject)
            ShowProjectInGrid(dtgMonitor)
        Next

        ' Repaints the title so it shows the project just loaded.
        picTitle.Refresh()
    End Sub

End Class
