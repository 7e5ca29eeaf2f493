' Loads, rolls up, saves and deletes project records in the cProject table. Each project belongs
' to a tree whose rows share one ProjectMasterID and point to their parent through ParentProject.
' Reads go through GetProject or GetListProjects: GetSubProjectsList fetches the whole tree as a
' flat list, punch rows come from cPunch, and PopulateSubProjects walks the flat list recursively,
' attaching children and summing employee times, first and last punch dates and required time
' upward. Writes go through SaveProjectNode, which inserts when ID is negative and updates
' otherwise. Most methods act on the project passed in rather than on Me, so callers often create
' a new cProject just to call them.
Imports Elrovo.DLL
Public Class cProject
    ''' <summary>
    ''' Negative means not yet stored. SaveProjectNode inserts a row when ID is below 0 and updates
    ''' by ID otherwise. Clone and ResetSubProjectID set -1 to force fresh inserts.
    ''' </summary>
    Private mID As Integer = -1
    Private mJobNumber As String
    Private mTitle As String
    Private mDetails As String
    Private mCustomerID As Integer
    Private mShippingID As Integer
    Private mTimeStart As Date
    Private mTimeWorked As TimeSpan
    ''' <summary>
    ''' Public so GetTimeReqFromChildProjects can add into another instance's estimate directly,
    ''' bypassing the TimeReq getter, which returns worked time once the project is completed.
    ''' </summary>
    Public mTimeReq As TimeSpan
    ''' <summary>
    ''' Holds only the children kept by PopulateSubProjects. Save, delete, activate, complete,
    ''' deliver, the tree builders and the date shifters all recurse through it.
    ''' </summary>
    Private mSubProjects As New List(Of cProject)
    ''' <summary>
    ''' ID of the direct parent row. Top-level projects hold 0, and the root check in
    ''' PopulateSubProjects relies on that.
    ''' </summary>
    Private mParentProject As Integer

    ''' <summary>
    ''' Depth in the tree. GetListProjects lists only rows with Level 0, SaveProjectNode writes
    ''' child levels as the parent level plus one, and GenerateNodes uses it as an index into the
    ''' project type list.
    ''' </summary>
    Private mLevel As Integer
    Private mActive As Boolean
    Private mEmployeeID As Integer
    Private mProjectTypeID As Integer
    ''' <summary>
    ''' One entry per employee with accumulated time, built from punches by JointList and
    ''' AddEmpTimetoProject and summed upward from children.
    ''' </summary>
    Private mEmployeesDetails As New List(Of cEmpTime)
    ''' <summary>
    ''' Employees whose punch had no clock-out when it was read, collected from punches flagged
    ''' IsAlive by GetPunchFromList.
    ''' </summary>
    Private mEmployeesWorkingRealTime As New List(Of cEmpTime)
    ''' <summary>
    ''' Earliest punch-in and latest punch-out found for this project, widened across children for
    ''' parents; years before 1980 count as unset.
    ''' </summary>
    Private mFirstIn As Date
    Private mLastIN As Date
    ''' <summary>
    ''' Copies of the DateStart and DateEnd the project was loaded with.
    ''' </summary>
    Private mFilterFirstIN As Date
    Private mFilterLastIN As Date
    ''' <summary>
    ''' ID of the tree's root. Every row of one tree shares it, which is how GetSubProjectsList
    ''' fetches a whole tree in one query; Clone sets it to the root's own ID.
    ''' </summary>
    Private mProjectMasterID As Integer
    Private mCompleted As Boolean
    Private mDelivered As Boolean
    Private mBilled As Boolean
    Private mDateDelivered As Date
    Private mDateRequired As Date
    ''' <summary>
    ''' Punch rows loaded by GetProject on this instance and handed to PopulateSubProjects. They
    ''' stay on the instance GetProject was called on, not on the project it returns.
    ''' </summary>
    Private mListPunch As List(Of cPunch)
    Private mProductionOrder As Integer
    Private mProductionDeptID As Integer

    ''' <summary>
    ''' Selects the Active filter in GetListProjects: Active adds Active=1, Inactive adds Active=0,
    ''' and Both adds no condition.
    ''' </summary>
    Public Enum ProjectActive
        Both = 0
        Active = 1
        Inactive = 2
    End Enum

    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property
    Public Property JobNumber() As String
        Get
            Return mJobNumber
        End Get
        Set(ByVal value As String)
            mJobNumber = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            mTitle = value
        End Set
    End Property
    Public Property Details() As String
        Get
            Return mDetails
        End Get
        Set(ByVal value As String)
            mDetails = value
        End Set
    End Property
    Public Property CustomerID() As Integer
        Get
            Return mCustomerID
        End Get
        Set(ByVal value As Integer)
            mCustomerID = value
        End Set
    End Property
    Public Property ShippingID() As Integer
        Get
            Return mShippingID
        End Get
        Set(ByVal value As Integer)
            mShippingID = value
        End Set
    End Property

    Public Property ProjectTypeID() As Integer
        Get
            Return mProjectTypeID
        End Get
        Set(ByVal value As Integer)
            mProjectTypeID = value
        End Set
    End Property

    Public Property TimeStart() As Date
        Get
            Return mTimeStart
        End Get
        Set(ByVal value As Date)
            mTimeStart = value
        End Set
    End Property
    Public Property DateRequired() As Date
        Get
            ' An unset date (zero ticks) reads as 1900-01-01, so a project saved without a
            ' required date stores that value rather than the minimum date.
            If mDateRequired.Ticks = 0 Then
                Dim TempDate As New Date
                TempDate = New Date(1900, 1, 1)
                Return TempDate
            Else
                Return mDateRequired
            End If
        End Get
        Set(ByVal value As Date)
            mDateRequired = value
        End Set
    End Property

    Public Property TimeWorked() As TimeSpan
        Get
            Return mTimeWorked
        End Get
        Set(ByVal value As TimeSpan)
            mTimeWorked = value
        End Set
    End Property
    Public Property TimeWorkedToString() As String
        Get
            ' Uses total hours rather than the hour component, so 1 day 3 hours 5 minutes gives
            ' 27:05; minutes are padded to two digits.
            Return CStr((mTimeWorked.Days * 24) + mTimeWorked.Hours) + ":" + mTimeWorked.Minutes.ToString.PadLeft(2, "0"c)
        End Get
        Set(ByVal value As String)
            mTimeWorked = TimeSpan.Parse(value)
        End Set
    End Property
    Public Property TimeReq() As TimeSpan
        Get
            ' A completed project reports its worked time as its required time, so rollups and
            ' printing use actual figures once work is done. The setter still writes the estimate.
            If mCompleted Then
                Return mTimeWorked
            Else
                Return mTimeReq
            End If
        End Get
        Set(ByVal value As TimeSpan)
            mTimeReq = value
        End Set
    End Property
    Public Property TimeReqTostring() As String
        Get
            If mCompleted Then
                Return TimeWorkedToString
            Else
                ' Same hours:minutes format as TimeWorkedToString, so 2 hours 30 minutes gives
                ' 2:30.
                Return CStr((TimeReq.Days * 24) + TimeReq.Hours) + ":" + TimeReq.Minutes.ToString.PadLeft(2, "0"c)
            End If
        End Get
        Set(ByVal value As String)
            ' Edits are ignored once the project is completed, since the getter then shows worked
            ' time instead of the estimate.
            If Not mCompleted Then
                mTimeReq = TimeSpan.Parse(value)
            End If
        End Set
    End Property
    Public Property SubProjects() As List(Of cProject)
        Get
            Return mSubProjects
        End Get
        Set(ByVal value As List(Of cProject))
            mSubProjects = value
        End Set
    End Property
    Public Property ParentProject() As Integer
        Get
            Return mParentProject
        End Get
        Set(ByVal value As Integer)
            mParentProject = value
        End Set
    End Property

    Public Property Level() As Integer
        Get
            Return mLevel
        End Get
        Set(ByVal value As Integer)
            mLevel = value
        End Set
    End Property
    Public Property Active() As Boolean
        Get
            Return mActive
        End Get
        Set(ByVal value As Boolean)
            mActive = value
        End Set
    End Property
    Public Property EmployeeID() As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
        End Set
    End Property
    Public Property EmployeesDetails() As List(Of cEmpTime)
        Get
            Return mEmployeesDetails
        End Get
        Set(ByVal value As List(Of cEmpTime))
            mEmployeesDetails = value
        End Set
    End Property
    Public Property EmployeesWorkingRealTime() As List(Of cEmpTime)
        Get
            Return mEmployeesWorkingRealTime
        End Get
        Set(ByVal value As List(Of cEmpTime))
            mEmployeesWorkingRealTime = value
        End Set
    End Property
    Public Property FirstIN() As Date
        Get
            Return mFirstIn
        End Get
        Set(ByVal value As Date)
            mFirstIn = value
        End Set
    End Property
    Public Property LastIN() As Date
        Get
            Return mLastIN
        End Get
        Set(ByVal value As Date)
            mLastIN = value
        End Set
    End Property
    Public Property FilterFirstIN() As Date
        Get
            Return mFilterFirstIN
        End Get
        Set(ByVal value As Date)
            mFilterFirstIN = value
        End Set
    End Property
    Public Property FilterLastIN() As Date
        Get
            Return mFilterLastIN
        End Get
        Set(ByVal value As Date)
            mFilterLastIN = value
        End Set
    End Property
    Public Property ProjectMasterID() As Integer
        Get
            Return mProjectMasterID
        End Get
        Set(ByVal value As Integer)
            mProjectMasterID = value
        End Set
    End Property
    Public Property Completed() As Boolean
        Get
            Return mCompleted
        End Get
        Set(ByVal value As Boolean)
            mCompleted = value
        End Set
    End Property
    Public Property Delivered() As Boolean
        Get
            Return mDelivered
        End Get
        Set(ByVal value As Boolean)
            mDelivered = value
        End Set
    End Property
    Public Property Billed() As Boolean
        Get
            Return mBilled
        End Get
        Set(ByVal value As Boolean)
            mBilled = value
        End Set
    End Property
    Public Property DateDelivered() As Date
        Get
            ' Unset reads as 0001-01-01, the default Date. GenerateHeritances tests Year <= 1 to
            ' detect this case.
            If mDateDelivered.Ticks = 0 Then
                Dim TempDate As New Date
                TempDate = New Date(1, 1, 1)
                Return TempDate
            Else
                Return mDateDelivered
            End If
        End Get
        Set(ByVal value As Date)
            mDateDelivered = value
        End Set
    End Property

    Public Property ProductionOrder() As Integer
        Get
            Return mProductionOrder
        End Get
        Set(ByVal value As Integer)
            mProductionOrder = value
        End Set
    End Property

    Public Property ProductionDeptID() As Integer
        Get
            Return mProductionDeptID
        End Get
        Set(ByVal value As Integer)
            mProductionDeptID = value
        End Set
    End Property

    ''' <summary>
    ''' Loads without employee time. The overload chain below passes default dates and no employee
    ''' filter, keeps children that have no time, and uses the master-based punch history.
    ''' </summary>
    Public Function GetProject(ByVal ID As Integer) As cProject
        Return GetProject(ID, False)
    End Function
    Public Function GetProject(ByVal ID As Integer, ByVal IncludeTime As Boolean) As cProject
        Return GetProject(ID, IncludeTime, Nothing, Nothing, Nothing)
    End Function
    Public Function GetProject(ByVal ID As Integer, ByVal IncludeTime As Boolean, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListEmployees As List(Of Integer)) As Object
        Return GetProject(ID, IncludeTime, DateStart, DateEnd, ListEmployees, False)
    End Function

    Public Function GetProject(ByVal ID As Integer, ByVal IncludeTime As Boolean, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListEmployees As List(Of Integer), ByVal ExcludeElementWithNoTime As Boolean) As Object
        Return GetProject(ID, IncludeTime, DateStart, DateEnd, ListEmployees, ExcludeElementWithNoTime, Nothing)
    End Function
    ''' <summary>
    ''' Builds one project with its tree. It reads the row by ID, loads punches for the range, and
    ''' fetches every row of the same tree. PopulateSubProjects then attaches children recursively
    ''' and rolls up their figures; a project without kept children sums its own punches instead.
    ''' Passing Nothing as a date gives the default Date.
    ''' </summary>
    Public Function GetProject(ByVal ID As Integer, ByVal IncludeTime As Boolean, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListEmployees As List(Of Integer), ByVal ExcludeElementWithNoTime As Boolean, ByVal ListProjects As List(Of Integer)) As Object

        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim DataGrid As New cDataGrid
        Dim MyRow As New cDataRow
        Dim ListOfSubProjects As New List(Of cProject)
        Dim TempPunch As New cPunch
        ' Reset on each call so punches from an earlier load on this instance are not reused.
        mListPunch = New List(Of cPunch)

        SQL.AutoConnect()
        ' At most one row is expected. If none matches, the returned project keeps its defaults,
        ' including ID -1.
        DataGrid = SQL.SelectData("cProject", Nothing, "WHERE ID=" & ID.ToString)

        Dim myProject As New cProject
        For Each R As cDataRow In DataGrid.GridOfData
            myProject.ID = CType(R.GetData("ID").Value, Integer)
            myProject.Active = CType(R.GetData("Active").Value, Boolean)
            myProject.Title = CType(R.GetData("Title").Value, String)
            myProject.CustomerID = CType(R.GetData("CustomerID").Value, Integer)
            myProject.ShippingID = CType(R.GetData("ShippingID").Value, Integer)
            myProject.TimeStart = CType(R.GetData("TimeStart").Value, Date)
            myProject.ProjectTypeID = CType(R.GetData("ProjectTypeID").Value, Integer)
            myProject.ParentProject = CType(R.GetData("ParentProject").Value, Integer)
            myProject.JobNumber = CType(R.GetData("JobNumber").Value, String)
            myProject.Details = CType(R.GetData("Details").Value, String)
            myProject.ProjectMasterID = CType(R.GetData("ProjectMasterID").Value, Integer)
            myProject.Completed = CType(R.GetData("Completed").Value, Boolean)
            myProject.Billed = CType(R.GetData("Billed").Value, Boolean)
            myProject.Delivered = CType(R.GetData("Delivered").Value, Boolean)
            ' A column value of Nothing converts to the default Date, which the DateDelivered and
            ' DateRequired getters then report as their unset values.
            myProject.DateDelivered = CType(R.GetData("DateDelivered").Value, Date)
            myProject.DateRequired = CType(R.GetData("DateRequired").Value, Date)
            myProject.ProductionOrder = CType(R.GetData("ProductionOrder").Value, Integer)
            myProject.ProductionDeptID = CType(R.GetData("ProductionDeptID").Value, Integer)

            ' The same range is passed on to the punch history and subproject loads below.
            myProject.FilterFirstIN = DateStart
            myProject.FilterLastIN = DateEnd
            ' The column is parsed from its text form, such as 1.02:30:00 for 26.5 hours as
            ' written by SaveProjectNode. A Nothing value converts to a zero TimeSpan.
            If R.GetData("TimeReq").Value IsNot Nothing Then
                myProject.TimeReq = TimeSpan.Parse(R.GetData("TimeReq").Value.ToString)
            Else
                myProject.TimeReq = CType(R.GetData("TimeReq").Value, TimeSpan)
            End If
            myProject.Level = CType(R.GetData("Level").Value, Integer)
        Next

        ' Without a project list, punches are fetched by ID and master ID. With one,
        ' GetProjectHistoryTrig receives the list as well.
        If ListProjects Is Nothing Then
            mListPunch = TempPunch.GetProjectHistory(DateStart, DateEnd, myProject.ID, myProject.ProjectMasterID, ListEmployees)
        Else
            mListPunch = TempPunch.GetProjectHistoryTrig(DateStart, DateEnd, myProject.ID, ListEmployees, ListProjects)
        End If

        ' The flat list holds every row of the tree; PopulateSubProjects picks out children by
        ' ParentProject.
        ListOfSubProjects = GetSubProjectsList(myProject, DateStart, DateEnd, ListProjects)
        ' myProject is both the target and the instance the call runs on, so the rollup lands on
        ' the returned object.
        myProject.PopulateSubProjects(myProject, ListOfSubProjects, mListPunch, IncludeTime, DateStart, DateEnd, ListEmployees, ExcludeElementWithNoTime)
        '' if no subproject and entry of time then add the time here
        If myProject.SubProjects.Count = 0 Then
            ' A leaf has no children to sum from, so its employee times and TimeWorked come
            ' straight from its own punches.
            AddEmpTimetoProject(myProject, mListPunch)
        End If

        Return myProject

    End Function
    ''' <summary>
    ''' Returns every row sharing the master's ProjectMasterID, ordered by ProductionOrder, as
    ''' unlinked cProject objects; when ListProjects has IDs, only those rows are returned. Linking
    ''' by ParentProject happens later in PopulateSubProjects.
    ''' </summary>
    Private Function GetSubProjectsList(ByVal MasterProject As cProject, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListProjects As List(Of Integer)) As List(Of cProject)
        Dim ListOfSubProjects As New List(Of cProject)
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim DataGrid As New cDataGrid
        Dim MyRow As New cDataRow
        Dim StrProject As String = String.Empty

        SQL.AutoConnect()
        If ListProjects IsNot Nothing Then
            If ListProjects.Count > 0 Then
                StrProject = String.Empty
                ' For example, IDs 4 and 7 give " AND ID IN (4,7)". The comma is left off after the
                ' item at the last index.
                StrProject = " AND ID IN ("
                For Each projectID As Integer In ListProjects
                    StrProject = StrProject & projectID.ToString
                    If ListProjects.IndexOf(projectID) <> ListProjects.Count - 1 Then
                        StrProject = StrProject & ","
                    End If
                Next
                StrProject = StrProject & ")"
            End If
        End If
        ' An empty or Nothing ListProjects leaves StrProject empty, so no ID condition is added.
        DataGrid = SQL.SelectData("cProject", Nothing, "WHERE ProjectMasterID=" & MasterProject.ProjectMasterID.ToString & StrProject & " ORDER BY ProductionOrder")

        ' The field mapping matches GetProject's, so a column added to one belongs in the other as
        ' well.
        For Each R As cDataRow In DataGrid.GridOfData
            Dim mSubProject As New cProject
            mSubProject.ID = CType(R.GetData("ID").Value, Integer)
            mSubProject.Active = CType(R.GetData("Active").Value, Boolean)
            mSubProject.Title = CType(R.GetData("Title").Value, String)
            mSubProject.CustomerID = CType(R.GetData("CustomerID").Value, Integer)
            mSubProject.ShippingID = CType(R.GetData("ShippingID").Value, Integer)
            mSubProject.TimeStart = CType(R.GetData("TimeStart").Value, Date)
            mSubProject.ProjectTypeID = CType(R.GetData("ProjectTypeID").Value, Integer)
            mSubProject.ParentProject = CType(R.GetData("ParentProject").Value, Integer)
            mSubProject.JobNumber = CType(R.GetData("JobNumber").Value, String)
            mSubProject.Details = CType(R.GetData("Details").Value, String)
            mSubProject.ProjectMasterID = CType(R.GetData("ProjectMasterID").Value, Integer)
            mSubProject.Completed = CType(R.GetData("Completed").Value, Boolean)
            mSubProject.Billed = CType(R.GetData("Billed").Value, Boolean)
            mSubProject.Delivered = CType(R.GetData("Delivered").Value, Boolean)
            mSubProject.DateDelivered = CType(R.GetData("DateDelivered").Value, Date)
            mSubProject.DateRequired = CType(R.GetData("DateRequired").Value, Date)
            mSubProject.ProductionOrder = CType(R.GetData("ProductionOrder").Value, Integer)
            mSubProject.ProductionDeptID = CType(R.GetData("ProductionDeptID").Value, Integer)

            mSubProject.FilterFirstIN = DateStart
            mSubProject.FilterLastIN = DateEnd
            If R.GetData("TimeReq").Value IsNot Nothing Then
                mSubProject.TimeReq = TimeSpan.Parse(R.GetData("TimeReq").Value.ToString)
            Else
                mSubProject.TimeReq = CType(R.GetData("TimeReq").Value, TimeSpan)
            End If
            mSubProject.Level = CType(R.GetData("Level").Value, Integer)
            ListOfSubProjects.Add(mSubProject)
        Next

        Return ListOfSubProjects

    End Function

    ''' <summary>
    ''' Defaults ExcludeItemsWithNoTime to True, so children without employee entries are dropped;
    ''' GetListProjects uses this overload.
    ''' </summary>
    Public Sub PopulateSubProjects(ByRef Project As cProject, ByVal UsingSubProjectList As List(Of cProject), ByVal UsingListPunch As List(Of cPunch), ByVal IncludeTime As Boolean, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListEmployees As List(Of Integer))
        PopulateSubProjects(Project, UsingSubProjectList, UsingListPunch, IncludeTime, DateStart, DateEnd, ListEmployees, True)
    End Sub

    ''' <summary>
    ''' Each call scans the whole flat tree list and recurses for each direct child of Project, so
    ''' every level scans the list again. Direct children get their punch times, first and last
    ''' dates and kept status. On the root, rows that are not direct children still widen the root's
    ''' date range. Afterwards the required time of a project with kept children becomes the sum of
    ''' theirs.
    ''' </summary>
    Public Sub PopulateSubProjects(ByRef Project As cProject, ByVal UsingSubProjectList As List(Of cProject), ByVal UsingListPunch As List(Of cPunch), ByVal IncludeTime As Boolean, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListEmployees As List(Of Integer), ByVal ExcludeItemsWithNoTime As Boolean)
        Dim IteratingParent As Boolean = True
        Dim timeReqSubProject As New TimeSpan(0, 0, 0)
        Dim ParentTimeReq As New TimeSpan(0, 0, 0)

        For Each mSubProject As cProject In UsingSubProjectList
            Dim SubPunches As New List(Of cPunch)
            ' Filtering also marks open punches as alive and sets their TimeOUT to now. The change
            ' is made on the shared punch objects.
            SubPunches = GetPunchFromList(UsingListPunch, mSubProject.ID)
            If mSubProject.ParentProject = Project.ID Then
                If IncludeTime Then
                    ' Loads the child's own punch times before the recursion below, so grandchild
                    ' times are then added on top of them.
                    AddEmpTimetoProject(mSubProject, UsingListPunch)
                End If
                mSubProject.FirstIN = mSubProject.GetFirstIn(mSubProject.ID, SubPunches)
                mSubProject.LastIN = mSubProject.GetLastIn(mSubProject.ID, SubPunches)
                ' A parent date before 1980 counts as unset and is replaced. Otherwise a child
                ' date wins only if it is earlier and itself after 1980. For example, an unset
                ' parent and a child at 08:00 give 08:00, and a later child at 07:30 lowers it to
                ' 07:30.
                If Project.FirstIN.Year < 1980 Or (Project.FirstIN > mSubProject.FirstIN And mSubProject.FirstIN.Year > 1980) Then
                    Project.FirstIN = mSubProject.FirstIN
                End If
                ' Mirror of the rule above for the latest punch-out: a later child value after
                ' 1980 raises the parent's.
                If Project.LastIN.Year < 1980 Or (Project.LastIN < mSubProject.LastIN And mSubProject.LastIN.Year > 1980) Then
                    Project.LastIN = mSubProject.LastIN
                End If
                If IteratingParent Then
                    ' Attaches the child's own children first, so its TimeReq, TimeWorked and
                    ' employee lists already include deeper levels when it is added to Project
                    ' below.
                    PopulateSubProjects(mSubProject, UsingSubProjectList, UsingListPunch, IncludeTime, DateStart, DateEnd, ListEmployees, ExcludeItemsWithNoTime)
                    timeReqSubProject = timeReqSubProject.Add(New TimeSpan(CInt(mSubProject.TimeReq.TotalHours), mSubProject.TimeReq.Minutes, mSubProject.TimeReq.Seconds))
                    ' Employee entries are only created when IncludeTime is True, so with
                    ' IncludeTime False and the exclusion on, no child is kept.
                    If mSubProject.EmployeesDetails.Count > 0 Or Not ExcludeItemsWithNoTime Then
                        Project.SubProjects.Add(mSubProject)
                    End If
                    If IncludeTime Then
                        MergeListEmpToLevel(mSubProject, Project)
                        ' Children add to the parent's TimeWorked. For example, a child with 1
                        ' hour of its own punches and a grandchild with 2 hours gives the child 3
                        ' hours, which is then added here.
                        Project.TimeWorked = Project.TimeWorked.Add(mSubProject.TimeWorked)
                        ' Adds each employee's child time into the parent's matching entry, so the
                        ' parent lists every employee found anywhere below it.
                        GetTimeFromChildProject(Project, mSubProject)
                    End If
                Else      '__ Get times from current level
                    If IncludeTime Then
                        MergeListEmpToLevel(mSubProject, Project)
                        Project.TimeWorked = mSubProject.TimeWorked
                        GetTimeFromChildProject(Project, mSubProject)
                    End If
                End If
            Else
                '' this check if the project has no parent project this also check to see if the project does not belong to an employee
                If Project.ParentProject = 0 And Project.ID > 0 Then
                    ' Rows that are not direct children of the root still widen its FirstIN and
                    ' LastIN, so the root's range covers the whole tree. When Project is a child,
                    ' its ParentProject is nonzero and this step is skipped.
                    mSubProject.FirstIN = mSubProject.GetFirstIn(mSubProject.ID, SubPunches)
                    mSubProject.LastIN = mSubProject.GetLastIn(mSubProject.ID, SubPunches)
                    If Project.FirstIN.Year < 1980 Or (Project.FirstIN > mSubProject.FirstIN And mSubProject.FirstIN.Year > 1980) Then
                        Project.FirstIN = mSubProject.FirstIN
                    End If
                    If Project.LastIN.Year < 1980 Or (Project.LastIN < mSubProject.LastIN And mSubProject.LastIN.Year > 1980) Then
                        Project.LastIN = mSubProject.LastIN
                    End If
                End If
            End If
        Next
        ' Only when children were kept; a leaf keeps the estimate read from its own row.
        If Project.SubProjects.Count > 0 Then
            GetTimeReqFromChildProjects(Project)
            If IncludeTime Then

            End If
        End If

    End Sub
    ''' <summary>
    ''' Resets the estimate, then adds each kept child's TimeReq, where a completed child
    ''' contributes its worked time. For example, an open child with 2:00 required and a completed
    ''' child that worked 1:30 give 3:30.
    ''' </summary>
    Private Sub GetTimeReqFromChildProjects(ByRef Project As cProject)
        Project.TimeReq = New TimeSpan(0, 0, 0)
        For Each ChildProject As cProject In Project.SubProjects
            Project.mTimeReq = Project.mTimeReq.Add(ChildProject.TimeReq)
        Next

    End Sub
    ''' <summary>
    ''' Sums the project's own punches per employee. TimeWorked is replaced by the total, not added
    ''' to. For example, employee 5 with punches of 1:00 and 0:30 gets 1:30 on its entry, and the
    ''' project's TimeWorked becomes 1:30.
    ''' </summary>
    Private Sub AddEmpTimetoProject(ByRef Project As cProject, ByVal UsingListPunch As List(Of cPunch))
        Dim SubPunches As New List(Of cPunch)
        SubPunches = GetPunchFromList(UsingListPunch, Project.ID)
        ' Ensures an entry exists for each punch's employee before summing, so the loop below
        ' finds a match for every punch.
        JointList(SubPunches, Project)
        Dim TotalToAdd As New TimeSpan(0, 0, 0)
        For Each E As cEmpTime In Project.EmployeesDetails
            For Each P As cPunch In SubPunches
                If E.EmployeeID = P.EmployeeID Then
                    E.Time = E.Time.Add(P.TimeWorked)     '-- for totalizing
                    TotalToAdd = TotalToAdd.Add(P.TimeWorked)
                End If
            Next
        Next
        Project.TimeWorked = TotalToAdd
    End Sub
    ''' <summary>
    ''' Returns the punches for one project ID. A TimeOUT before 1980 is taken as still open: it is
    ''' set to Now and the punch is flagged IsAlive on the caller's punch objects, so later filters
    ''' over the same list see the change.
    ''' </summary>
    Private Function GetPunchFromList(ByVal UsingListPunch As List(Of cPunch), ByVal ProjectID As Integer) As List(Of cPunch)
        Dim SubPunches As New List(Of cPunch)
        For Each P As cPunch In UsingListPunch
            If P.ProjectID = ProjectID Then
                If P.TimeOUT.Year < 1980 Then
                    P.TimeOUT = Now
                    P.IsAlive = True
                End If
                SubPunches.Add(P)
            End If
        Next
        Return SubPunches
    End Function
    ''' <summary>
    ''' Fetches punch history by ID and master ID for the given range and employees; GetListProjects
    ''' calls it once per root.
    ''' </summary>
    Private Function GetListPunch(ByVal Project As cProject, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListEmployees As List(Of Integer)) As List(Of cPunch)
        Dim ListPunch As New List(Of cPunch)
        Dim TempPunch As New cPunch
        ListPunch = TempPunch.GetProjectHistory(DateStart, DateEnd, Project.ID, Project.ProjectMasterID, ListEmployees)
        Return ListPunch
    End Function
    ''' <summary>
    ''' True when any cPunch row references the ID as its ProjectID, regardless of date.
    ''' </summary>
    Public Function ContainsTime(ByVal ID As Integer) As Boolean
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim DataGrid As New cDataGrid
        SQL.AutoConnect()
        DataGrid = SQL.SelectData("cPunch", Nothing, "WHERE ProjectID=" & ID.ToString)
        If DataGrid.GridOfData.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads JobNumber from the first row returned for the ID.
    ''' </summary>
    Public Function GetJobNumber(ByVal ID As Integer) As String
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim DataGrid As New cDataGrid
        Dim ListString As New List(Of String)
        SQL.AutoConnect()
        ListString.Add("ID")
        ListString.Add("JobNumber")
        DataGrid = SQL.SelectData("cProject", ListString, "WHERE ID=" & ID.ToString)
        Return CStr(DataGrid.GetRow(0).GetData("JobNumber").Value)
    End Function
    ''' <summary>
    ''' Relies on GetID returning 0 when no row matches.
    ''' </summary>
    Public Function JobNumberExist(ByVal JobNumber As String) As Boolean
        If Me.GetID(JobNumber) = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    Public Function GetID(ByVal JobNumber As String) As Integer
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim DataGrid As New cDataGrid
        Dim ListString As New List(Of String)
        SQL.AutoConnect()
        ListString.Add("ID")
        ListString.Add("JobNumber")

        ' Single quotes are doubled to keep the value inside the SQL literal. The comparison uses
        ' LIKE, so % and _ in the job number act as wildcards.
        DataGrid = SQL.SelectData("cProject", ListString, "WHERE JobNumber like '" & Replace(JobNumber, "'", "''") & "'")
        If DataGrid.GridOfData.Count = 0 Then
            'No record
            Return 0
        Else
            ' When several rows match, the first row's ID is returned.
            Return CInt(DataGrid.GetRow(0).GetData("ID").Value)
        End If
    End Function
    ''' <summary>
    ''' Adds each punch's employee to EmployeesDetails once, and also to EmployeesWorkingRealTime
    ''' once when the punch is flagged IsAlive. It only builds entries; AddEmpTimetoProject adds the
    ''' times.
    ''' </summary>
    Private Sub JointList(ByVal ListPunch As List(Of cPunch), ByRef Project As cProject)
        Dim Exist As Boolean = False
        For Each P As cPunch In ListPunch
            Exist = False
            '-- Create a list of all the employees IN/OUT for this Project and subprojects 
            For Each E As cEmpTime In Project.EmployeesDetails
                If E.EmployeeID = P.EmployeeID Then
                    Exist = True
                End If
            Next
            If Not Exist Then
                Project.EmployeesDetails.Add(New cEmpTime(P.EmployeeID))
            End If
            If P.IsAlive Then
                '-- if timeout = max(date) then add this to the list so for 
                '   real time tracking we know who is currently working on 
                '   this project
                Exist = False
                For Each E As cEmpTime In Project.EmployeesWorkingRealTime
                    If E.EmployeeID = P.EmployeeID Then
                        Exist = True
                    End If
                Next
                If Not Exist Then
                    Project.EmployeesWorkingRealTime.Add(New cEmpTime(P.EmployeeID))
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies the child's employee entries into the parent, adding time to entries already present.
    ''' It only runs while the parent has no kept subprojects.
    ''' </summary>
    Private Sub MergeListEmpToLevel(ByVal ChildProject As cProject, ByRef Project As cProject)
        Dim Exist As Boolean = False
        '-- only merge
        If Project.SubProjects.Count > 0 Then
            Exit Sub
        End If
        For Each E As cEmpTime In ChildProject.EmployeesDetails
            Exist = False
            '-- Create a list of all the employees IN/OUT for this Project and subprojects 
            For Each ParentE As cEmpTime In Project.EmployeesDetails
                If ParentE.EmployeeID = E.EmployeeID Then
                    Exist = True
                    ' When child and parent are the same project, matching entries are not added
                    ' to themselves, which would double their time.
                    If ChildProject.ID <> Project.ID Then
                        ParentE.Time = ParentE.Time.Add(E.Time)
                    End If
                End If
            Next
            If Not Exist Then
                Project.EmployeesDetails.Add(New cEmpTime(E.EmployeeID, E.Time))
            End If
        Next
        For Each E As cEmpTime In ChildProject.EmployeesWorkingRealTime
            Exist = False
            '-- Create a list of all the employees IN/OUT for this Project and subprojects 
            For Each ParentE As cEmpTime In Project.EmployeesWorkingRealTime
                If ParentE.EmployeeID = E.EmployeeID Then
                    Exist = True
                    If ChildProject.ID <> Project.ID Then
                        ParentE.Time = ParentE.Time.Add(E.Time)
                    End If
                End If
            Next
            If Not Exist Then
                Project.EmployeesWorkingRealTime.Add(New cEmpTime(E.EmployeeID, E.Time))
            End If
        Next

    End Sub
    ''' <summary>
    ''' Works like MergeListEmpToLevel but without the subproject check. For example, a parent with
    ''' employee 3 at 2:00 and a child with employee 3 at 1:00 and employee 8 at 0:30 leave the
    ''' parent with 3 at 3:00 and a new entry for 8 at 0:30.
    ''' </summary>
    Private Sub GetTimeFromChildProject(ByRef MainProject As cProject, ByVal ChildProject As cProject)
        Dim Exist As Boolean = False
        ' Merging a project into itself would double every time.
        If MainProject.ID = ChildProject.ID Then Exit Sub
        For Each E As cEmpTime In ChildProject.EmployeesDetails
            Exist = False
            '-- Create a list of all the employees IN/OUT for this Project and subprojects 
            For Each MainE As cEmpTime In MainProject.EmployeesDetails
                If MainE.EmployeeID = E.EmployeeID Then
                    Exist = True
                    MainE.Time = MainE.Time.Add(E.Time)
                End If
            Next
            If Not Exist Then
                MainProject.EmployeesDetails.Add(New cEmpTime(E.EmployeeID, E.Time))
            End If
        Next
        For Each E As cEmpTime In ChildProject.EmployeesWorkingRealTime
            Exist = False
            '-- Create a list of all the employees IN/OUT for this Project and subprojects 
            For Each MainE As cEmpTime In MainProject.EmployeesWorkingRealTime
                If MainE.EmployeeID = E.EmployeeID Then
                    Exist = True
                    MainE.Time = MainE.Time.Add(E.Time)
                End If
            Next
            If Not Exist Then
                MainProject.EmployeesWorkingRealTime.Add(New cEmpTime(E.EmployeeID, E.Time))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Saves the project with its own ParentProject and Level. For an existing row, its kept
    ''' subprojects are saved too.
    ''' </summary>
    Public Function SaveProject(ByVal Project As cProject, ByVal IsActive As Boolean) As Integer
        Return SaveProjectNode(Project, Project.ParentProject, IsActive, Project.Level, False)
    End Function
    ''' <summary>
    ''' Builds the field list from the project, then updates by ID or inserts and returns the new
    ''' ID. An insert returns before the subproject loop, so the children of a new project must be
    ''' written separately, as Clone does. SkipSubProjects saves only this row.
    ''' </summary>
    Private Function SaveProjectNode(ByVal Project As cProject, ByVal ParentID As Integer, ByVal IsActive As Boolean, ByVal Level As Integer, ByVal SkipSubProjects As Boolean) As Integer
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim tempProject As cProject = Nothing
        Dim fld As New List(Of FieldValue)
        Dim TempVar As New FieldValue
        SQL.AutoConnect()
        ' A Nothing JobNumber leaves the column out, so an update keeps the stored job number.
        If Project.JobNumber IsNot Nothing Then
            fld.Add(New FieldValue("JobNumber", FieldValue.FieldTYPEOF.strg, Project.JobNumber))
        End If
        fld.Add(New FieldValue("Title", FieldValue.FieldTYPEOF.strg, Project.Title))
        fld.Add(New FieldValue("CustomerID", FieldValue.FieldTYPEOF.intg, Project.CustomerID))
        fld.Add(New FieldValue("ShippingID", FieldValue.FieldTYPEOF.intg, Project.ShippingID))
        fld.Add(New FieldValue("TimeStart", FieldValue.FieldTYPEOF.dtime, Project.TimeStart))
        ' Completed projects skip TimeReq: the getter would return worked time, and leaving the
        ' field out keeps the stored estimate.
        If Not Project.Completed Then
            ' TimeSpan.ToString writes text such as 1.02:30:00, which GetProject parses back with
            ' TimeSpan.Parse.
            fld.Add(New FieldValue("TimeReq", FieldValue.FieldTYPEOF.strg, Project.TimeReq.ToString))
        End If
        fld.Add(New FieldValue("Level", FieldValue.FieldTYPEOF.intg, Level))
        fld.Add(New FieldValue("ParentProject", FieldValue.FieldTYPEOF.intg, ParentID))
        ' Booleans go through the integer field type. Level and ParentProject come from the
        ' arguments rather than the object.
        fld.Add(New FieldValue("Active", FieldValue.FieldTYPEOF.intg, IsActive))
        fld.Add(New FieldValue("ProjectTypeID", FieldValue.FieldTYPEOF.intg, Project.ProjectTypeID))
        ' Also replaces Nothing on the caller's object.
        If Project.Details Is Nothing Then Project.Details = String.Empty
        fld.Add(New FieldValue("Details", FieldValue.FieldTYPEOF.strg, Project.Details))
        fld.Add(New FieldValue("ProjectMasterID", FieldValue.FieldTYPEOF.intg, Project.ProjectMasterID))
        fld.Add(New FieldValue("Completed", FieldValue.FieldTYPEOF.intg, Project.Completed))
        fld.Add(New FieldValue("Billed", FieldValue.FieldTYPEOF.intg, Project.Billed))
        fld.Add(New FieldValue("Delivered", FieldValue.FieldTYPEOF.intg, Project.Delivered))
        fld.Add(New FieldValue("DateDelivered", FieldValue.FieldTYPEOF.dtime, Project.DateDelivered))
        fld.Add(New FieldValue("DateRequired", FieldValue.FieldTYPEOF.dtime, Project.DateRequired))
        fld.Add(New FieldValue("ProductionOrder", FieldValue.FieldTYPEOF.intg, Project.ProductionOrder))
        fld.Add(New FieldValue("ProductionDeptID", FieldValue.FieldTYPEOF.intg, Project.ProductionDeptID))

        ' ID 0 counts as stored too; only negative IDs are inserted.
        If Project.ID >= 0 Then
            TempVar.Field = "ID"
            TempVar.Value = Project.ID
            SQL.Update("cProject", fld, TempVar)
        Else
            SQL.Insert("cProject", fld)
            If Project.Level > 0 And Not SkipSubProjects Then
                ' The new ID is written back to the object only for subprojects saved with their
                ' children; the return value below carries it in every case.
                Project.ID = SQL.GetLastID("cProject")
            End If
            Return SQL.GetLastID("cProject")
        End If
        If Not SkipSubProjects Then
            For Each mSubProject As cProject In Project.SubProjects
                tempProject = New cProject
                ' Completion cascades: a completed parent marks each child completed before saving
                ' it, which also drops TimeReq from the child's fields.
                If Project.Completed Then
                    mSubProject.Completed = True
                End If
                If mSubProject.Details Is Nothing Then mSubProject.Details = ""
                If Project.ID >= 0 Then
                    ' A fresh instance saves each child with its own ParentProject and the
                    ' parent's level plus one, recursing into deeper levels through the same
                    ' method.
                    tempProject.SaveProjectNode(mSubProject, mSubProject.ParentProject, IsActive, Level + 1, False)
                Else
                    tempProject.SaveProjectNode(mSubProject, Project.ParentProject, IsActive, Level + 1, False)
                End If
            Next
        End If
        Return Project.ID
    End Function
    ''' <summary>
    ''' Loads the tree with GetProject, which keeps every direct child. It deletes each child's
    ''' subtree before the row itself, so children are removed before their parent.
    ''' </summary>
    Public Sub DeleteProject(ByVal ID As Integer)
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        SQL.AutoConnect()
        '-- get Subproject
        Dim Project As New cProject
        Project = Project.GetProject(ID)
        For Each SubProject As cProject In Project.SubProjects
            Dim TempProject As New cProject
            TempProject = TempProject.GetProject(SubProject.ID)
            TempProject.DeleteProject(TempProject.ID)
        Next
        SQL.ExecuteCommand("DELETE FROM cProject WHERE ID=" & Project.ID.ToString)
    End Sub
    ''' <summary>
    ''' Applies the flag to the whole subtree, children first, then updates this row by ID.
    ''' </summary>
    Public Sub SetActive(ByVal ID As Integer, ByVal Active As Boolean)
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim fldValue As New List(Of FieldValue)
        fldValue.Add(New FieldValue("Active", FieldValue.FieldTYPEOF.boln, Active))
        SQL.AutoConnect()
        Dim Project As New cProject
        Project = Project.GetProject(ID)
        '-- set subprojects
        For Each subProject As cProject In Project.SubProjects
            Dim TempProject As New cProject
            ' Reloaded so its own children are listed for the recursion.
            TempProject = TempProject.GetProject(subProject.ID)
            TempProject.SetActive(TempProject.ID, Active)
        Next
        Dim FldUpdate As New FieldValue("ID", FieldValue.FieldTYPEOF.boln, Project.ID)
        SQL.Update("cProject", fldValue, FldUpdate)
    End Sub
    ''' <summary>
    ''' Overload chain: default dates, Nothing for the employee and type lists and CustomerID 0 each
    ''' add no filter.
    ''' </summary>
    Public Function GetListProjects(ByVal ShowActive As ProjectActive, ByVal IncludeAllLevels As Boolean) As List(Of cProject)
        Return Me.GetListProjects(ShowActive, IncludeAllLevels, False)
    End Function
    Public Function GetListProjects(ByVal ShowActive As ProjectActive, ByVal CustomerID As Integer) As List(Of cProject)
        Return Me.GetListProjects(ShowActive, False, False, Nothing, Nothing, Nothing, Nothing, CustomerID)
    End Function
    Public Function GetListProjects(ByVal ShowActive As ProjectActive, ByVal IncludeAllLevels As Boolean, ByVal IncludeTime As Boolean) As List(Of cProject)
        Return GetListProjects(ShowActive, IncludeAllLevels, IncludeTime, Nothing, Nothing, Nothing, Nothing)
    End Function

    Public Function GetListProjects(ByVal ShowActive As ProjectActive, ByVal IncludeAllLevels As Boolean, ByVal IncludeTime As Boolean, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListEmployees As List(Of Integer), ByVal ListProjectTypes As List(Of cProjectType)) As List(Of cProject)
        Return GetListProjects(ShowActive, IncludeAllLevels, IncludeTime, DateStart, DateEnd, ListEmployees, ListProjectTypes, Nothing)
    End Function
    ''' <summary>
    ''' Lists level-0 projects matching the filters. GetListOfID turns the employee and date filters
    ''' into a list of root IDs; the type, customer and active filters become WHERE conditions. With
    ''' IncludeAllLevels, each root's tree is loaded and rolled up through PopulateSubProjects, and
    ''' children lacking time are dropped.
    ''' </summary>
    Public Function GetListProjects(ByVal ShowActive As ProjectActive, ByVal IncludeAllLevels As Boolean, ByVal IncludeTime As Boolean, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal ListEmployees As List(Of Integer), ByVal ListProjectTypes As List(Of cProjectType), ByVal CustomerID As Integer) As List(Of cProject)

        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim ListProjet As New List(Of cProject)
        Dim DataGrid As New cDataGrid
        Dim MyProject As cProject
        Dim ListSubProject As List(Of cProject)
        Dim ListString As New List(Of String)

        Dim strListET As String = ""
        Dim strListPT As String = ""
        Dim strSearchByCustomerID As String = ""
        Dim strShowActive As String = ""

        Dim ListCalendarEmployee As New List(Of Integer)

        ' The time filter applies unless both dates fall before 1980, as when both are left at the
        ' default Date.
        If DateStart.Year < 1980 And DateEnd.Year < 1980 Then
            ListCalendarEmployee = GetListOfID(DateStart, DateEnd, ListEmployees, False)
        Else
            ' GetListOfID returns Nothing when there is nothing to filter on, which adds no ID
            ' condition. An empty list means no root matched, and the function then returns
            ' Nothing instead of an empty list.
            ListCalendarEmployee = GetListOfID(DateStart, DateEnd, ListEmployees, True)
        End If

        '' only do the subproject if the calendar employee variable is not nothing
        If ListCalendarEmployee IsNot Nothing Then
            '' if the variables = Nothing then the employee don't have work that day
            If ListCalendarEmployee.Count = 0 Then Return Nothing
        End If

        ListString.Add("ID")
        ListString.Add("Active")
        ListString.Add("JobNumber")
        ListString.Add("Title")
        ListString.Add("CustomerID")
        ListString.Add("ShippingID")
        ListString.Add("TimeStart")
        ListString.Add("TimeWorked")
        ListString.Add("TimeReq")
        ListString.Add("ProjectTypeID")
        ListString.Add("Completed")
        ListString.Add("Delivered")
        ListString.Add("Billed")
        ListString.Add("DateDelivered")
        ListString.Add("DateRequired")
        ListString.Add("ProductionOrder")
        ListString.Add("ProductionDeptID")

        SQL.AutoConnect()
        ' For example, IDs 3 and 9 give " and ID IN(3,9)".
        If ListCalendarEmployee IsNot Nothing Then
            For Each i As Integer In ListCalendarEmployee
                strListET = strListET & i.ToString
                If ListCalendarEmployee.IndexOf(i) <> ListCalendarEmployee.Count - 1 Then
                    strListET = strListET & ","
                End If
            Next
            '' If all employees are return don't filter,  It's the same as having no employee por filters
            If strListET <> "" Then
                strListET = " and ID IN(" & strListET & ")"
            End If
        End If

        ' Filters on each type's LevelID, compared with the ProjectTypeID column.
        If ListProjectTypes IsNot Nothing Then
            For Each PT As cProjectType In ListProjectTypes
                strListPT = strListPT & PT.LevelID.ToString
                If ListProjectTypes.IndexOf(PT) <> ListProjectTypes.Count - 1 Then
                    strListPT = strListPT & ","
                End If
            Next
        End If
        If strListPT <> "" Then
            strListPT = " and ProjectTypeID IN(" & strListPT & ")"
        End If

        ' A CustomerID of 0 or below adds no customer condition.
        If CustomerID > 0 Then strSearchByCustomerID = " and CustomerID=" & CustomerID.ToString

        If ShowActive = cProject.ProjectActive.Active Then
            strShowActive = " and Active=1"
        ElseIf ShowActive = cProject.ProjectActive.Inactive Then
            strShowActive = " and Active=0"
        End If
        ' Only roots are listed; their children come from GetSubProjectsList when IncludeAllLevels
        ' is set.
        DataGrid = SQL.SelectData("cProject", Nothing, "WHERE Level=0" & strListET & strListPT & strSearchByCustomerID & strShowActive)

        For Each R As cDataRow In DataGrid.GridOfData
            MyProject = New cProject
            MyProject.ID = CType(R.GetData("ID").Value, Integer)
            MyProject.Active = CType(R.GetData("Active").Value, Boolean)
            MyProject.JobNumber = CType(R.GetData("JobNumber").Value, String)
            MyProject.Title = CType(R.GetData("Title").Value, String)
            MyProject.CustomerID = CType(R.GetData("CustomerID").Value, Integer)
            MyProject.ShippingID = CType(R.GetData("ShippingID").Value, Integer)
            MyProject.ProjectTypeID = CType(R.GetData("ProjectTypeID").Value, Integer)
            MyProject.TimeStart = CType(R.GetData("TimeStart").Value, Date)
            MyProject.TimeWorked = CType(R.GetData("TimeWorked").Value, TimeSpan)
            MyProject.Completed = CType(R.GetData("Completed").Value, Boolean)
            MyProject.Delivered = CType(R.GetData("Delivered").Value, Boolean)
            MyProject.Billed = CType(R.GetData("Billed").Value, Boolean)
            MyProject.DateDelivered = CType(R.GetData("DateDelivered").Value, Date)
            MyProject.DateRequired = CType(R.GetData("DateRequired").Value, Date)
            MyProject.ProductionOrder = CType(R.GetData("ProductionOrder").Value, Integer)
            MyProject.ProductionDeptID = CType(R.GetData("ProductionDeptID").Value, Integer)
            ' A Nothing TimeReq leaves the estimate at zero.
            If R.GetData("TimeReq").Value IsNot Nothing Then
                MyProject.TimeReq = TimeSpan.Parse(R.GetData("TimeReq").Value.ToString)
            End If

            If IncludeAllLevels Then
                ListSubProject = New List(Of cProject)
                ' Each root costs separate queries for its tree and its punches.
                ListSubProject = GetSubProjectsList(MyProject, DateStart, DateEnd, Nothing)
                MyProject.PopulateSubProjects(MyProject, ListSubProject, GetListPunch(MyProject, DateStart, DateEnd, ListEmployees), IncludeTime, DateStart, DateEnd, ListEmployees)
            End If
            ListProjet.Add(MyProject)
            MyProject = Nothing
        Next

        Return ListProjet

    End Function
    ''' <summary>
    ''' Returns the IDs of level-0 projects with at least one cPunch row under their ProjectMasterID
    ''' that matches the employee and date conditions. One punch query runs per root.
    ''' </summary>
    Public Function GetListOfID(ByVal DateFrom As Date, ByVal DateTo As Date, ByVal ListEmployee As List(Of Integer), ByVal FilterByTime As Boolean) As List(Of Integer)
        If ListEmployee Is Nothing Then ListEmployee = New List(Of Integer)
        ' With no employees and no time filter, Nothing, not an empty list, tells GetListProjects
        ' to skip the ID condition.
        If Not FilterByTime And ListEmployee.Count = 0 Then Return Nothing
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim ListProject As New List(Of cProject)
        Dim DataGridProject As New cDataGrid
        Dim DataGridPunch As New cDataGrid
        Dim ListOfID As New List(Of Integer)
        Dim ListString As New List(Of String)
        Dim ListStringPunch As New List(Of String)
        Dim ID As Integer
        Dim strListET As String = String.Empty
        Dim strListDate As String = String.Empty

        ListString.Add("ID")
        ListString.Add("Level")

        ListStringPunch.Add("ID")
        ListStringPunch.Add("ProjectMasterID")
        ListStringPunch.Add("TimeIN")
        ListStringPunch.Add("TimeOUT")

        SQL.AutoConnect()
        DataGridProject = SQL.SelectData("cProject", Nothing, "WHERE Level=0")

        ' For example, employees 2 and 6 give " and EmployeeID IN(2,6)"; an empty list adds no
        ' employee condition.
        If ListEmployee IsNot Nothing Then
            For Each i As Integer In ListEmployee
                strListET = strListET & i.ToString
                If ListEmployee.IndexOf(i) <> ListEmployee.Count - 1 Then
                    strListET = strListET & ","
                End If
            Next
            If strListET <> "" Then
                strListET = " and EmployeeID IN(" & strListET & ")"
            End If
        End If
        If FilterByTime Then
            ' Only the date parts are sent, so the range runs from midnight of DateFrom to
            ' midnight after DateTo, and every punch started on DateTo is inside it.
            Dim DayAfter As Date = DateTo.AddDays(1)
            strListDate = " and TimeIN>=CONVERT(DATETIME, '" & DateFrom.Year & "-" & DateFrom.Month.ToString.PadLeft(2, "0"c) & "-" & DateFrom.Day.ToString.PadLeft(2, "0"c) & "' , 120) and TimeIN<CONVERT(DATETIME, '" & DayAfter.Year & "-" & DayAfter.Month.ToString.PadLeft(2, "0"c) & "-" & DayAfter.Day.ToString.PadLeft(2, "0"c) & "' , 120)"
        End If

        For Each Row As cDataRow In DataGridProject.GridOfData
            ID = CType(Row.GetData("ID").Value, Integer)
            ' Each root is tested separately with the combined date and employee conditions.
            DataGridPunch = SQL.SelectData("cPunch", Nothing, "WHERE ProjectMasterID=" & ID.ToString & strListDate & strListET)
            If DataGridPunch.GridOfData.Count > 0 Then
                ListOfID.Add(ID)
            End If
        Next
        Return ListOfID
    End Function
    Public Function GetTimeWorked() As TimeSpan

    End Function

    ''' <summary>
    ''' Adds one tree node per kept subproject under TreeNode, with the title as text and the ID in
    ''' Tag, recursing through a fresh instance for deeper levels. The icon comes from ProjectLevels
    ''' at index Level, so the list needs an entry for each level used.
    ''' </summary>
    Public Sub GenerateNodes(ByRef TreeNode As TreeNode, ByVal Project As cProject, ByVal ProjectLevels As List(Of cProjectType))
        Dim mTreeNode As TreeNode
        Dim mTreeNodeLocal As TreeNode = TreeNode
        For Each subProject As cProject In Project.SubProjects
            mTreeNode = New TreeNode
            mTreeNode.Text = subProject.Title
            mTreeNode.Tag = subProject.ID
            mTreeNode.ImageIndex = ProjectLevels(subProject.Level).IconIndex
            mTreeNode.SelectedImageIndex = mTreeNode.ImageIndex
            If subProject.SubProjects.Count > 0 Then
                Dim P As New cProject
                P.GenerateNodes(mTreeNode, subProject, ProjectLevels)
            End If
            ' Sets the parent node's text on each pass; with no subprojects, the node's text is
            ' left unchanged.
            mTreeNodeLocal.Text = Project.Title
            mTreeNodeLocal.Nodes.Add(mTreeNode)
        Next
        TreeNode = mTreeNodeLocal
        Return
    End Sub
    ''' <summary>
    ''' Returns whatever the select leaves in the field's Value, which starts at 0.
    ''' </summary>
    Public Function GetLevel(ByVal ID As Integer) As Integer
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim ListFields As New FieldValue("Level", FieldValue.FieldTYPEOF.intg, 0)

        SQL.AutoConnect()
        SQL.SelectDataObject("cProject", ListFields, "WHERE ID=" & ID.ToString)
        Return CType(ListFields.Value, Integer)

    End Function
    ''' <summary>
    ''' Delegates to cProjectType with this instance's ProjectTypeID, so the result depends on that
    ''' field being loaded.
    ''' </summary>
    Public Function GetLevelCount() As Integer
        Dim MyLevel As cProjectType = New cProjectType
        Return MyLevel.GetLevelCount(Me.ProjectTypeID)
    End Function
    ''' <summary>
    ''' Creates and inserts one child of Project for each cProjectType entry. Customer, master, type
    ''' and dates are copied from the parent; title, production order and department come from the
    ''' entry. Project.ID must already be stored, since it becomes each child's ParentProject.
    ''' </summary>
    Public Sub GenerateHeritances(ByVal Project As cProject, ByVal Heritances As List(Of cProjectType))
        Dim SubProjectChild As cProject
        For Each Heritage As cProjectType In Heritances
            SubProjectChild = New cProject
            SubProjectChild.ID = -1
            SubProjectChild.JobNumber = ""
            SubProjectChild.Level = Project.Level + 1
            SubProjectChild.ParentProject = Project.ID
            SubProjectChild.Title = Heritage.DefaultLevel
            SubProjectChild.ProjectTypeID = Project.ProjectTypeID
            SubProjectChild.CustomerID = Project.CustomerID
            SubProjectChild.ProjectMasterID = Project.ProjectMasterID
            SubProjectChild.ProductionOrder = Heritage.ProductionOrder
            SubProjectChild.ProductionDeptID = Heritage.ProductionDeptID
            SubProjectChild.TimeStart = Project.TimeStart
            SubProjectChild.DateRequired = Project.DateRequired

            ' An unset delivery date on the parent reads as year 1, and the child then gets the
            ' current time.
            If Project.DateDelivered.Year <= 1 Then
                SubProjectChild.DateDelivered = Now
            Else
                SubProjectChild.DateDelivered = Project.DateDelivered
            End If
            If Project.TimeReq.TotalMinutes > 0 And Heritage.PcTime > 0 Then
                ' The child's share of the parent estimate is the total minutes times PcTime over
                ' 100, rounded by CInt. For example, 600 minutes at 25 gives 150 minutes, or 2:30.
                ' A completed parent's TimeReq is its worked time.
                SubProjectChild.TimeReq = New TimeSpan(0, CInt(Project.TimeReq.TotalMinutes * Heritage.PcTime / 100), 0)
            Else
                SubProjectChild.TimeReq = New TimeSpan(0, 0, 0)
            End If
            ' ID -1 makes this an insert.
            SubProjectChild.SaveProject(SubProjectChild, True)
        Next
    End Sub
    ''' <summary>
    ''' Returns the project's own list object, so changes the caller makes show in the project.
    ''' </summary>
    Public Function GetEmployeesInProject(ByVal Project As cProject) As List(Of cEmpTime)
        Return Project.EmployeesDetails
    End Function
    Public Function GetMasterID(ByVal ID As Integer) As Integer
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim fvVar As New FieldValue("ProjectMasterID", FieldValue.FieldTYPEOF.intg)
        SQL.AutoConnect()
        SQL.SelectDataObject("cProject", fvVar, "WHERE ID=" & ID.ToString)
        Return CInt(fvVar.Value)
    End Function
    Public Function GetCustomerID(ByVal ID As Integer) As Integer
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim fvVar As New FieldValue("CustomerID")
        SQL.AutoConnect()
        SQL.SelectDataObject("cProject", fvVar, "WHERE ID=" & ID.ToString)
        Return CInt(fvVar.Value)
    End Function
    ''' <summary>
    ''' Finds the earliest TimeIN among punches whose ProjectMasterID or ProjectID equals ID; the
    ''' first match replaces the default Date. With no match it returns year 1, which
    ''' PopulateSubProjects ignores. The result is also stored on this instance.
    ''' </summary>
    Public Function GetFirstIn(ByVal ID As Integer, ByVal UsingListPunch As List(Of cPunch)) As Date
        Dim FirstIn As New Date
        For Each P As cPunch In UsingListPunch
            If P.ProjectMasterID = ID Or P.ProjectID = ID Then
                If FirstIn.Year <= 1 Then FirstIn = P.TimeIN
                If FirstIn > P.TimeIN Then
                    FirstIn = P.TimeIN
                End If
            End If
        Next
        ' PopulateSubProjects calls this on the child itself, so this store and its own assignment
        ' set the same field.
        Me.mFirstIn = FirstIn
        Return FirstIn
    End Function
    ''' <summary>
    ''' Finds the latest TimeOUT by the same matching rule. Punches still open carry Now after
    ''' GetPunchFromList, so ongoing work pushes LastIN to the current time.
    ''' </summary>
    Public Function GetLastIn(ByVal ID As Integer, ByVal UsingListPunch As List(Of cPunch)) As Date
        Dim LastIn As New Date
        For Each P As cPunch In UsingListPunch
            If P.ProjectMasterID = ID Or P.ProjectID = ID Then
                If LastIn.Year <= 1 Then LastIn = P.TimeOUT
                If LastIn < P.TimeOUT Then
                    LastIn = P.TimeOUT
                End If
            End If
        Next
        Me.mLastIN = LastIn
        Return LastIn
    End Function
    Public Sub SetFirstIn(ByVal ID As Integer)
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim FlvTimeIN As New FieldValue("TimeIN", FieldValue.FieldTYPEOF.dtime)
        SQL.AutoConnect()
        ' Ascending order puts the earliest punch for the project or its tree first.
        SQL.SelectDataObject("cPunch", FlvTimeIN, "WHERE ProjectMasterID=" & ID.ToString & " OR ProjectID=" & ID.ToString & " ORDER BY TimeIN Asc")
        Me.mFirstIn = CDate(FlvTimeIN.Value)

    End Sub
    Public Sub SetLastIn(ByVal ID As Integer)
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim FlvTimeOUT As New FieldValue("TimeOUT", FieldValue.FieldTYPEOF.dtime)
        SQL.AutoConnect()
        ' Descending order puts the latest punch-out first.
        SQL.SelectDataObject("cPunch", FlvTimeOUT, "WHERE ProjectMasterID=" & ID.ToString & " OR ProjectID=" & ID.ToString & " ORDER BY TimeOUT DESC")
        Me.mLastIN = CDate(FlvTimeOUT.Value)
    End Sub
    ''' <summary>
    ''' Prints a work order for the stored project, reloaded by ID, for the range TimeStart to
    ''' TimeStart plus TimeReq, which is the worked time when completed. Cancelling the print dialog
    ''' exits before the project is loaded.
    ''' </summary>
    Public Sub PrintBT(ByVal ProjectID As Integer, ByVal Exploded As Boolean)
        Dim ToPrint As cPrintWorkOrder
        Dim dialogResults As New System.Windows.Forms.PrintDialog
        Dim PoDlg As DialogResult = dialogResults.ShowDialog()
        Dim pSettings As Drawing.Printing.PrinterSettings
        Dim SettingPrinter As New cSettings
        Dim MyProject As New cProject
        SettingPrinter.LoadSettings(Nothing)

        If PoDlg = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        pSettings = dialogResults.PrinterSettings

        MyProject = MyProject.GetProject(ProjectID)
        ToPrint = New cPrintWorkOrder(MyProject, Exploded)

        ToPrint.Print(pSettings, MyProject.TimeStart, (MyProject.TimeStart + MyProject.TimeReq), Nothing, SettingPrinter)

    End Sub
    ''' <summary>
    ''' Prints the project object as passed, after the user picks a printer.
    ''' </summary>
    Public Sub PrintReport(ByVal Project As cProject)
        Dim ToPrint As cPrintProjectReport
        Dim dialogResults As New System.Windows.Forms.PrintDialog
        Dim PoDlg As DialogResult = dialogResults.ShowDialog()
        Dim pSettings As Drawing.Printing.PrinterSettings
        Dim SettingPrinter As New cSettings
        SettingPrinter.LoadSettings(Nothing)
        If PoDlg = Windows.Forms.DialogResult.Cancel Then Exit Sub
        pSettings = dialogResults.PrinterSettings
        ToPrint = New cPrintProjectReport(Project)
        ToPrint.Print(pSettings)
    End Sub
    ''' <summary>
    ''' Copies a level-0 project and its subtree as new rows; other levels are ignored. The passed
    ''' object itself is changed and ends up representing the copy. The root is inserted first, then
    ''' updated so its ProjectMasterID equals its new ID, which is only known after the insert;
    ''' children are inserted afterwards with that master ID.
    ''' </summary>
    Public Sub Clone(ByVal Project As cProject, ByVal SetTimeReqwTimeworked As Boolean)
        Dim ParentID As Integer
        Dim ProjType As New cProjectType
        If Project.Level = 0 Then
            ' The copy gets the next job number for its type.
            Project.JobNumber = ProjType.GetNextJobNumber(Project.ProjectTypeID)
            Project.ID = -1
            Project.ParentProject = 0
            Project.ProjectMasterID = 0
            Project.Completed = False
            Project.Billed = False
            Project.Delivered = False
            Project.TimeStart = Now()
            If Project.SubProjects.Count > 0 Then
                ' Every descendant gets ID -1, so SaveProjectNode inserts them instead of
                ' overwriting the source rows.
                ResetSubProjectID(Project)

            End If
            Project.Title = "Clone." + Project.Title
            ' Takes the insert path, which returns the new ID and writes no subprojects.
            ParentID = Project.SaveProject(Project, True)
            Project.ID = ParentID
            Project.ProjectMasterID = Project.ID
            ' Level 0 and ParentProject 0 mark the copy as a root. SkipSubProjects keeps children,
            ' still at ID -1, from being saved here.
            Project.SaveProjectNode(Project, 0, True, 0, True)
            '-- Save the subprojects
            If Project.SubProjects.Count > 0 Then
                SubProjectClone(Project, Project.ID, SetTimeReqwTimeworked)
            End If
        End If
    End Sub
    Private Sub ResetSubProjectID(ByRef Project As cProject)
        '-- This is reset all the project and subproject to id = -1
        For Each SubProject As cProject In Project.SubProjects
            SubProject.ID = -1
            SubProject.ParentProject = 0
            ' The master ID is replaced by the root's new ID in SubProjectClone.
            SubProject.ProjectMasterID = -1
            SubProject.Completed = False
            SubProject.Billed = False
            SubProject.Delivered = False
            SubProject.TimeStart = Now()
            If SubProject.SubProjects.Count > 0 Then
                ResetSubProjectID(SubProject)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Inserts each child under its already saved parent with the given master ID and records the
    ''' new ID, then recurses, so every parent row exists before its children.
    ''' </summary>
    Private Sub SubProjectClone(ByRef Project As cProject, ByVal ProjectMasterID As Integer, ByVal SetTimeReqwTimeworked As Boolean)
        Dim ID As Integer
        For Each SubProject As cProject In Project.SubProjects
            SubProject.ParentProject = Project.ID
            SubProject.ProjectMasterID = ProjectMasterID
            ID = Project.SaveProjectNode(SubProject, Project.ID, True, Project.Level + 1, True)
            SubProject.ID = ID
            If SubProject.SubProjects.Count > 0 Then
                ' A child with its own children has its estimate zeroed on the object before they
                ' are cloned.
                SubProject.TimeReq = New TimeSpan(0, 0, 0)
                SubProjectClone(SubProject, ProjectMasterID, SetTimeReqwTimeworked)
            Else
                ' Leaves can take their worked time as the new estimate and are then saved again
                ' as an update, now that they have an ID. ResetSubProjectID cleared Completed, so
                ' TimeReq is written.
                If SetTimeReqwTimeworked Then
                    SubProject.TimeReq = SubProject.TimeWorked
                    If SubProject.Details Is Nothing Then SubProject.Details = String.Empty
                    Project.SaveProjectNode(SubProject, SubProject.ParentProject, True, SubProject.Level, True)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Marks the project and every kept descendant completed, saving each row alone. From then on
    ''' SaveProjectNode leaves TimeReq out for them.
    ''' </summary>
    Public Sub SetProjectAsCompleted(ByVal Project As cProject)
        Project.Completed = True
        Project.SaveProjectNode(Project, Project.ParentProject, Project.Active, Project.Level, True)
        '-- Save the subprojects
        For Each SubProject As cProject In Project.SubProjects
            SetProjectAsCompleted(SubProject)
        Next
    End Sub
    ''' <summary>
    ''' Same cascade for delivery, stamping each row with the current time.
    ''' </summary>
    Public Sub SetProjectAsDelivered(ByVal Project As cProject)
        Project.Delivered = True
        Project.DateDelivered = Now()
        Project.SaveProjectNode(Project, Project.ParentProject, Project.Active, Project.Level, True)
        For Each SubProject As cProject In Project.SubProjects
            SetProjectAsDelivered(SubProject)
        Next
    End Sub
    ''' <summary>
    ''' Collects both ProjectMasterID and ProjectID of every punch with no TimeOUT, so one open
    ''' punch adds two IDs and duplicates are kept.
    ''' </summary>
    Public Function GetProjectsInProduction(ByVal IncludeSubProjects As Boolean) As List(Of Integer)
        Dim SQL As New cSQL(cSQL.ServerType.MySQL)
        Dim DataGrid As New cDataGrid
        Dim ListStringUse As New List(Of String)
        Dim ListProjectInProduction As New List(Of Integer)

        ListStringUse.Add("ProjectMasterID")
        ListStringUse.Add("ProjectID")

        SQL.AutoConnect()
        DataGrid = SQL.SelectData("cPunch", ListStringUse, "where TimeOUT is NULL")

        For Each row As cDataRow In DataGrid.GridOfData
            ListProjectInProduction.Add(CInt(row.GetData("ProjectMasterID").Value))
            ListProjectInProduction.Add(CInt(row.GetData("ProjectID").Value))
        Next
        Return ListProjectInProduction
    End Function
    ''' <summary>
    ''' Shifts TimeStart of every descendant by TimeToAdd, deepest levels first. The root itself is
    ''' not changed and nothing is written to the table.
    ''' </summary>
    Public Sub AlterTimeStart(ByRef Project As cProject, ByVal TimeToAdd As TimeSpan)
        For Each subProject As cProject In Project.SubProjects
            If subProject.SubProjects.Count > 0 Then
                AlterTimeStart(subProject, TimeToAdd)
            End If
            subProject.TimeStart = subProject.TimeStart.AddTicks(TimeToAdd.Ticks)
        Next
    End Sub
    ''' <summary>
    ''' Same shift for DateRequired. An unset date reads as 1900-01-01, so it is shifted from that
    ''' value.
    ''' </summary>
    Public Sub AlterDateRequired(ByRef Project As cProject, ByVal TimeToAdd As TimeSpan)
        For Each subProject As cProject In Project.SubProjects
            If subProject.SubProjects.Count > 0 Then
                AlterDateRequired(subProject, TimeToAdd)
            End If
            subProject.DateRequired = subProject.DateRequired.AddTicks(TimeToAdd.Ticks)
        Next
    End Sub

End Class
