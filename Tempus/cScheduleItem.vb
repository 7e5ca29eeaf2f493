' Holds one schedule entry and stores it in the cScheduleItem table through cSQL. An entry is
' either a dated shift on DateSch or a default shift keyed by WeekDay with IsDefault set.
' SaveScheduleItem uses TimeIN to decide whether a row is inserted, updated or deleted, and
' LoadScheduleItem fills the current instance by ID. The LoadScheduleItems* overloads all reach
' the six-argument LoadScheduleItems, which builds the WHERE and ORDER BY text and returns new
' instances. The GetPersonHours* functions build on it, summing TimeOut minus TimeIN for a range,
' a Sunday-to-Saturday week or every employee of a department.
Imports Elrovo.DLL
Public Class cScheduleItem
    Private mID As Integer
    Private mEmployeeID As Integer
    Private mDeptID As Integer
    Private mPeriodID As Integer
    ''' <summary>
    ''' Date of a dated shift. Load queries compare it against midnight of the requested dates.
    ''' </summary>
    Private mDateSch As Date
    ''' <summary>
    ''' Besides giving the start time, this value steers SaveScheduleItem. An unset Date skips an
    ''' insert or deletes the stored row.
    ''' </summary>
    Private mTimeIn As Date
    Private mTimeOut As Date
    Private mIsOFF As Boolean
    Private mIsDefault As Boolean
    ''' <summary>
    ''' Day number for default rows. GetPersonHours matches it against DayOfWeek, where Sunday is 0
    ''' and Saturday is 6.
    ''' </summary>
    Private mWeekDay As Integer

    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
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

    Public Property DeptID() As Integer
        Get
            Return mDeptID
        End Get
        Set(ByVal value As Integer)
            mDeptID = value
        End Set
    End Property

    Public Property PeriodID() As Integer
        Get
            Return mPeriodID
        End Get
        Set(ByVal value As Integer)
            mPeriodID = value
        End Set
    End Property

    Public Property DateSch() As Date
        Get
            Return mDateSch
        End Get
        Set(ByVal value As Date)
            mDateSch = value
        End Set
    End Property

    Public Property TimeIN() As Date
        Get
            Return mTimeIn
        End Get
        Set(ByVal value As Date)
            mTimeIn = value
        End Set
    End Property

    Public Property TimeOut() As Date
        Get
            Return mTimeOut
        End Get
        Set(ByVal value As Date)
            mTimeOut = value
        End Set
    End Property
    Public Property IsOff() As Boolean
        Get
            Return mIsOFF
        End Get
        Set(ByVal value As Boolean)
            mIsOFF = value
        End Set
    End Property
    Public Property IsDefault() As Boolean
        Get
            Return mIsDefault
        End Get
        Set(ByVal value As Boolean)
            mIsDefault = value
        End Set
    End Property
    Public Property WeekDay() As Integer
        Get
            Return mWeekDay
        End Get
        Set(ByVal value As Integer)
            mWeekDay = value
        End Set
    End Property

    Public Sub SaveScheduleItem()
        Dim Values As New List(Of Elrovo.DLL.FieldValue)
        Dim mSQL As New cSQL

        Values.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.FLD_INT, Me.mID, 0, False))
        Values.Add(New FieldValue("EmployeeID", FieldValue.FieldTYPEOF.FLD_INT, Me.mEmployeeID, 20, False))
        Values.Add(New FieldValue("DeptID", FieldValue.FieldTYPEOF.FLD_INT, Me.mDeptID, 20, False))
        Values.Add(New FieldValue("PeriodID", FieldValue.FieldTYPEOF.FLD_INT, Me.mPeriodID, 20, False))
        Values.Add(New FieldValue("DateSch", FieldValue.FieldTYPEOF.FLD_DATETIME, Me.mDateSch, 20, False))
        Values.Add(New FieldValue("TimeIN", FieldValue.FieldTYPEOF.FLD_DATETIME, Me.mTimeIn, 20, False))
        Values.Add(New FieldValue("TimeOut", FieldValue.FieldTYPEOF.FLD_DATETIME, Me.mTimeOut, 20, False))
        Values.Add(New FieldValue("IsOff", FieldValue.FieldTYPEOF.FLD_BOOLEAN, Me.mIsOFF, 20, False))
        Values.Add(New FieldValue("IsDefault", FieldValue.FieldTYPEOF.FLD_BOOLEAN, Me.mIsDefault, 20, False))
        Values.Add(New FieldValue("WeekDay", FieldValue.FieldTYPEOF.FLD_INT, Me.mWeekDay, 20, False))


        mSQL.AutoConnect()
        If Me.mID <= 0 Then
            ' A new item is inserted only if TimeIN has a time of day other than midnight and it
            ' either carries a real date (year above 1) or is a default row. Otherwise nothing is
            ' written and ID stays 0. For example, a default row whose TimeIN holds only 08:30 is
            ' inserted, but one starting at exactly 00:00 is dropped.
            If (Me.TimeIN.Year > 1 Or Me.mIsDefault) And Me.TimeIN.Hour + Me.TimeIN.Minute + Me.TimeIN.Second > 0 Then
                mSQL.Insert("cScheduleItem", Values)
            End If
        Else
            ' A stored item whose TimeIN is back to the default Date value (year 1, midnight) is
            ' deleted. Any other value updates the row matching ID.
            If Me.TimeIN.Year = 1 And Me.TimeIN.Hour + Me.TimeIN.Minute + Me.TimeIN.Second = 0 Then
                mSQL.Delete("cScheduleItem", Me.mID)
            Else
                mSQL.Update("cScheduleItem", Values, New Elrovo.DLL.FieldValue("ID", FieldValue.FieldTYPEOF.FLD_INT, Me.mID, 0, False))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Unlike GetCorrectionLog, errors are swallowed. When the ID is absent or the query fails,
    ''' fields read before the failure keep their new values and the rest keep their old ones, and
    ''' nothing is reported to the caller.
    ''' </summary>
    Public Sub LoadScheduleItem(ByVal ID As Integer)
        Dim mSQL As New cSQL
        Dim DT As New cDataGrid
        Dim DR As cDataRow

        Try
            mSQL.AutoConnect()
            DT = mSQL.SelectData("cScheduleItem", Nothing, "WHERE ID=" & ID.ToString, True)
            DR = New cDataRow
            DR = DT.GetRow(0)
            mID = DR.GetData("ID").Value
            mEmployeeID = DR.GetData("EmployeeID").Value
            mDeptID = DR.GetData("DeptID").Value
            mPeriodID = DR.GetData("PeriodID").Value
            mDateSch = DR.GetData("DateSch").Value
            mTimeIn = DR.GetData("TimeIN").Value
            mTimeOut = DR.GetData("TimeOut").Value
            mIsOFF = DR.GetData("IsOff").Value
            mIsDefault = DR.GetData("IsDefault").Value
            mWeekDay = DR.GetData("WeekDay").Value
        Catch ex As Exception

        End Try
    End Sub

    Public Function LoadScheduleItemsForAllEmployees(ByVal DateStart As Date, ByVal DateEnd As Date, ByVal DefaultSchedule As Boolean, ByVal uWeekDay As Integer) As List(Of cScheduleItem)
        LoadScheduleItemsForAllEmployees = LoadScheduleItems(-1, DateStart, DateEnd, DefaultSchedule, uWeekDay)
    End Function
    Public Function LoadScheduleItemsForAllEmployees(ByVal Datestart As Date, ByVal DateEnd As Date, ByVal DefaultSchedule As Boolean) As List(Of cScheduleItem)
        LoadScheduleItemsForAllEmployees = LoadScheduleItems(-1, Datestart, DateEnd, DefaultSchedule, -1)
    End Function
    ''' <summary>
    ''' Both dates are the default Date, so the span is zero and the EmployeeID condition is kept,
    ''' but no date condition is added.
    ''' </summary>
    Public Function LoadScheduleItemsDefaultForAllEmployees(ByVal uWeekDay As Integer) As List(Of cScheduleItem)
        LoadScheduleItemsDefaultForAllEmployees = LoadScheduleItems(-1, Nothing, Nothing, True, uWeekDay)
    End Function

    Public Function LoadScheduleItemsDefault() As List(Of cScheduleItem)
        LoadScheduleItemsDefault = LoadScheduleItemsDefault(-1, -1)
    End Function
    Public Function LoadScheduleItemsDefault(ByVal EmployeeID As Integer, ByVal uWeekDay As Integer) As List(Of cScheduleItem)
        LoadScheduleItemsDefault = LoadScheduleItems(EmployeeID, Nothing, Nothing, True, uWeekDay)
    End Function
    Public Function LoadScheduleItems(ByVal EmployeeID As Integer, ByVal DateStart As Date, ByVal DateEnd As Date) As List(Of cScheduleItem)
        LoadScheduleItems = LoadScheduleItems(EmployeeID, DateStart, DateEnd, False)
    End Function
    Public Function LoadScheduleItems(ByVal EmployeeID As Integer, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal DefaultSchedule As Boolean) As List(Of cScheduleItem)
        LoadScheduleItems = LoadScheduleItems(EmployeeID, DateStart, DateEnd, DefaultSchedule, -1)
    End Function
    Public Function LoadScheduleItems(ByVal EmployeeID As Integer, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal DefaultSchedule As Boolean, ByVal uWeekDay As Integer) As List(Of cScheduleItem)
        LoadScheduleItems = LoadScheduleItems(EmployeeID, DateStart, DateEnd, DefaultSchedule, uWeekDay, False)
    End Function
    ''' <summary>
    ''' Returns new instances, one per matching row. A failed query is rethrown.
    ''' </summary>
    Public Function LoadScheduleItems(ByVal EmployeeID As Integer, ByVal DateStart As Date, ByVal DateEnd As Date, ByVal DefaultSchedule As Boolean, ByVal uWeekDay As Integer, ByVal ScanAllEmployee As Boolean) As List(Of cScheduleItem)
        Dim SchItems As New List(Of cScheduleItem)
        Dim mSQL As New cSQL
        Dim strSQL As String = String.Empty
        Dim DT As New cDataGrid
        Dim strWhere As String = String.Empty
        Dim strEmployeeID As String = String.Empty
        Dim strDateSch As String = String.Empty
        Dim strIsDefault As String = String.Empty
        Dim strOrderBy As String = String.Empty
        Dim strWeekDay As String = String.Empty
        Dim tsArchive As TimeSpan
        ' The span is counted in whole days. When it is exactly 7 or ScanAllEmployee is set, no
        ' EmployeeID condition is added, so rows for every employee come back. A week from
        ' GetPersonHoursThisWeek spans only 6 days and keeps the filter.
        tsArchive = New TimeSpan(DateEnd.Ticks - DateStart.Ticks)

        If tsArchive.Days <> 7 And Not ScanAllEmployee Then
            strEmployeeID = "EmployeeID=" & EmployeeID.ToString
        End If

        ' A default DateStart (year 1) or a default-schedule request adds no date condition. Equal
        ' dates match DateSch at midnight of that day. Otherwise both ends are inclusive and are
        ' also taken at midnight, because only the date parts are formatted.
        If DateStart = DateEnd Then
            If DateStart.Year > 1 And Not DefaultSchedule Then
                strDateSch = "DateSch=CONVERT(DATETIME, '" & DateStart.Year & "-" & DateStart.Month.ToString.PadLeft(2, "0") & "-" & DateStart.Day.ToString.PadLeft(2, "0") & "' , 120)"
            End If

        Else
            If DateStart.Year > 1 And Not DefaultSchedule Then
                strDateSch = "DateSch>=CONVERT(DATETIME, '" & DateStart.Year & "-" & DateStart.Month.ToString.PadLeft(2, "0") & "-" & DateStart.Day.ToString.PadLeft(2, "0") & "' , 120) and DateSch<=CONVERT(DATETIME, '" & DateEnd.Year & "-" & DateEnd.Month.ToString.PadLeft(2, "0") & "-" & DateEnd.Day.ToString.PadLeft(2, "0") & "' , 120)"
            End If
        End If

        ' Default rows are ordered by WeekDay and can be narrowed to one day, while uWeekDay -1
        ' keeps all days. Other queries are ordered by DeptID, then EmployeeID.
        If DefaultSchedule Then
            strIsDefault = "IsDefault=1"
            strOrderBy = " ORDER BY WeekDay ASC"
            If uWeekDay > -1 Then
                strWeekDay = "Weekday=" & uWeekDay.ToString
            End If

        End If
        If strOrderBy = String.Empty Then strOrderBy = " ORDER BY DeptID, EmployeeID ASC"
        ' Conditions are joined with " and " in a fixed order: employee, date, default flag, then
        ' weekday.
        If strEmployeeID <> String.Empty Then
            If strWhere <> String.Empty Then
                strWhere = strWhere & " and " & strEmployeeID
            Else
                strWhere += strEmployeeID
            End If
        End If


        If strDateSch <> String.Empty Then
            If strWhere <> String.Empty Then
                strWhere = strWhere & " and " & strDateSch
            Else
                strWhere += strDateSch

            End If
        End If

        If strIsDefault <> String.Empty Then
            If strWhere <> String.Empty Then
                strWhere = strWhere & " and " & strIsDefault
            Else
                strWhere += strIsDefault

            End If
        End If

        If strWeekDay <> String.Empty Then
            If strWhere <> String.Empty Then
                strWhere = strWhere & " and " & strWeekDay
            Else
                strWhere += strWeekDay
            End If
        End If

        ' ORDER BY is attached only together with WHERE. When no condition was built, the query is
        ' both unfiltered and unordered.
        If strWhere <> String.Empty Then
            strWhere = "WHERE " & strWhere & strOrderBy
        End If

        Try
            mSQL.AutoConnect()
            DT = mSQL.SelectData("cScheduleItem", Nothing, strWhere, False)
            Dim SchItem As cScheduleItem

            For Each DR As cDataRow In DT.GridOfData
                SchItem = New cScheduleItem
                SchItem.ID = DR.GetData("ID").Value
                SchItem.EmployeeID = DR.GetData("EmployeeID").Value
                SchItem.DeptID = DR.GetData("DeptID").Value
                SchItem.PeriodID = DR.GetData("PeriodID").Value
                SchItem.DateSch = DR.GetData("DateSch").Value
                SchItem.TimeIN = DR.GetData("TimeIN").Value
                SchItem.TimeOut = DR.GetData("TimeOut").Value
                SchItem.IsOff = DR.GetData("IsOff").Value
                SchItem.IsDefault = DR.GetData("IsDefault").Value
                SchItem.WeekDay = DR.GetData("WeekDay").Value
                SchItems.Add(SchItem)
            Next
        Catch ex As Exception
            Throw
        End Try

        Return SchItems

    End Function
    ''' <summary>
    ''' With LoadDefault, the default rows for each day's weekday are loaded once per day from
    ''' DateFrom through DateTo. A range covering 14 days therefore counts each weekday's defaults
    ''' twice. The loop body runs at least once, even when DateFrom is after DateTo. Without
    ''' LoadDefault, dated rows from LoadScheduleItems are used instead.
    ''' </summary>
    Public Function GetPersonHours(ByVal EmployeeID As Integer, ByVal DateFrom As Date, ByVal DateTo As Date, ByVal LoadDefault As Boolean) As TimeSpan
        Dim SchItems As New List(Of cScheduleItem)
        Dim i As Date
        If LoadDefault Then
            i = New Date(DateFrom.Ticks)
            Do
                SchItems.AddRange(LoadScheduleItemsDefault(EmployeeID, i.DayOfWeek))
                i = i.AddDays(1)
            Loop While i <= DateTo
        Else
            SchItems = LoadScheduleItems(EmployeeID, DateFrom, DateTo, False, -1, False)
        End If

        ' Each item adds TimeOut minus TimeIN, whether or not IsOff is set. The result starts at
        ' zero, so an empty list returns a zero span, and a shift ending before it starts
        ' subtracts time. Debug.Print writes only in debug builds.
        For Each SchItem As cScheduleItem In SchItems
            GetPersonHours = GetPersonHours.Add(New TimeSpan(SchItem.TimeOut.Ticks - SchItem.TimeIN.Ticks))
            Debug.Print(GetPersonHours.ToString)
        Next
    End Function
    Public Function GetPersonHoursThisWeek(ByVal EmployeeID As Integer, ByVal Today As Date, ByVal LoadDefault As Boolean) As TimeSpan
        ' A default Today (zero ticks) is replaced by the current time only when LoadDefault is
        ' set. Without LoadDefault, a default Today yields zero hours.
        If Today.Ticks = 0 And LoadDefault Then
            Today = New Date(DateAndTime.Now.Ticks)
        End If

        If Today.Ticks = 0 Then
            Return New TimeSpan(0)
        End If

        Dim DateStart As New Date(Today.Ticks)
        Dim DateEnd As New Date(Today.Ticks)
        ' The week runs from Sunday to Saturday. For a Wednesday (DayOfWeek 3), DateStart moves
        ' back 3 days and DateEnd forward 3, a span of 6 days. Both keep Today's time of day.
        DateStart = DateStart.AddDays(-Today.DayOfWeek)
        DateEnd = DateEnd.AddDays(6 - Today.DayOfWeek)

        Return GetPersonHours(EmployeeID, DateStart, DateEnd, LoadDefault)
    End Function
    ''' <summary>
    ''' Loads the employee list, keeps those whose DeptID matches and adds each one's hours from
    ''' dated rows only. The range is passed straight to GetPersonHours with LoadDefault off.
    ''' </summary>
    Public Function GetPersonHoursInDept(ByVal DeptID As Integer, ByVal DateFrom As Date, ByVal DateTo As Date) As TimeSpan
        Dim Emp As New cEmployee
        Dim Dept As New cDept
        Dim Depts As New List(Of cDept)
        Dim Emps As New List(Of cEmployee)
        GetPersonHoursInDept = New TimeSpan(0)
        Depts = Dept.GetList
        Emps = Emp.LoadEmployees(False, True, False, "", "DeptID", Depts)
        For Each E As cEmployee In Emps
            If E.DeptID = DeptID Then
                GetPersonHoursInDept = GetPersonHoursInDept.Add(GetPersonHours(E.ID, DateFrom, DateTo, False))
            End If
        Next

    End Function
End Class
