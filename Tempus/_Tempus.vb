' Records time and money per employee or per period, and the company holidays that affect pay.
' cEmpTime holds an employee's worked time and hourly rate, and derives a rounded cost and
' hour:minute text in which whole days are counted as hours. cHoliday maps rows of the "cHoliday"
' table through cSQL and cDataGrid: it loads holidays by year or by exact date and writes one back
' as an insert, update or delete chosen by its ID. It also turns an employee's holiday flags and
' hours into pay or bank time over a date range. cPeriodTime holds a period ID and a time with
' similar text forms. The list totals on cEmpTime and cPeriodTime read only their argument, so any
' instance can call them.
Imports Elrovo.DLL
Public Class cEmpTime
    Private mEmployeeID As Integer
    Private mTime As TimeSpan
    Private mRate As Double
    Public Property EmployeeID() As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
        End Set
    End Property
    Public Property Time() As TimeSpan
        Get
            Return mTime
        End Get
        Set(ByVal value As TimeSpan)
            mTime = value
        End Set
    End Property
    Public Property Rate() As Double
        Get
            Return mRate
        End Get
        Set(ByVal value As Double)
            mRate = value
        End Set
    End Property

    Public ReadOnly Property Cost() As Double
        Get
            Dim uCost As Double
            ' Cost is the rate times the fractional hours, rounded to two decimals: a rate of 20.5
            ' over 1h30m gives 20.5 * 1.5 = 30.75.
            uCost = Math.Round(mRate * mTime.TotalHours, 2)
            Return uCost
        End Get
    End Property
    Public Property TimeToString As String
        Get
            Dim hours As Integer

            Dim minut As Integer
            Dim sec As Integer
            ' TimeSpan.Hours only runs from 0 to 23, so days are folded back into hours; 1 day 3h
            ' 5m 7s gives "27:05:07".
            hours = CInt(mTime.Days * 24 + mTime.Hours)
            minut = mTime.Minutes
            sec = mTime.Seconds
            Dim s As String = hours.ToString() & ":" & minut.ToString().PadLeft(2, "0"c) & ":" & sec.ToString().PadLeft(2, "0"c)
            Return s
        End Get
        Set(ByVal value As String)
            ' TimeSpan.Parse throws on text it cannot read, and mTime then keeps its old value.
            mTime = TimeSpan.Parse(value)
        End Set
    End Property
    Public Property TimeShortToString() As String
        Get
            Dim s As String

            ' Same folding of days into hours as TimeToString, but without seconds, so 1 day 3h 5m
            ' gives "27:05".
            s = CStr((mTime.Days * 24 + mTime.Hours)) + ":" + mTime.Minutes.ToString().PadLeft(2, "0"c)
            Return (s)
        End Get
        Set(ByVal value As String)
            mTime = TimeSpan.Parse(value)
        End Set
    End Property
    Public Sub New()


    End Sub
    Public Sub New(ByVal EmployeeID As Integer)
        Me.mEmployeeID = EmployeeID
    End Sub
    Public Sub New(ByVal EmployeeID As Integer, ByVal Time As TimeSpan)
        Me.mEmployeeID = EmployeeID
        Me.mTime = Time
    End Sub

    ''' <summary>
    ''' Seconds of the total are dropped, and an empty list gives "0:00".
    ''' </summary>
    Public Function GetTotalTimeToString(ByVal List As List(Of cEmpTime)) As String
        Dim uTime As New TimeSpan
        Dim hours As Integer

        Dim minut As Integer
        Dim s As String
        uTime = GetTotalTime(List)
        hours = CInt(uTime.Days * 24 + uTime.Hours)
        minut = uTime.Minutes
        s = hours.ToString() & ":" & minut.ToString().PadLeft(2, "0"c)
        Return s
    End Function
    Public Function GetTotalTime(ByVal List As List(Of cEmpTime)) As TimeSpan
        Dim uTime As New TimeSpan
        For Each cEmp As cEmpTime In List
            ' TimeSpan is a value type and Add returns a new value, so the result must be assigned
            ' back.
            uTime = uTime.Add(cEmp.Time)
        Next
        Return uTime
    End Function

    Public Function GetTotalCost(ByVal List As List(Of cEmpTime)) As Double
        Dim uCost As Double = 0.0
        For Each cEmp As cEmpTime In List
            uCost += cEmp.Cost
        Next
        ' Each Cost is already rounded to cents, and rounding the sum again removes floating-point
        ' drift from the additions.
        Return Math.Round(uCost, 2)
    End Function
End Class
Public Class cHoliday
    Private mID As Integer
    Private mYear As Integer
    Private mMonth As Integer
    Private mDay As Integer
    Private mDetails As String
    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property
    Public Property Year() As Integer
        Get
            Return mYear
        End Get
        Set(ByVal value As Integer)
            mYear = value
        End Set
    End Property
    Public Property Month() As Integer
        Get
            Return mMonth
        End Get
        Set(ByVal value As Integer)
            mMonth = value
        End Set
    End Property
    Public Property Day() As Integer
        Get
            Return mDay
        End Get
        Set(ByVal value As Integer)
            mDay = value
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
    Public Function GetHolidays(ByVal Year As Integer) As List(Of cHoliday)
        ' Zero is passed for the neighbouring years, so the filter only adds YEAR=0 terms next to
        ' the requested year.
        Return GetHolidays(Year, 0, 0)
    End Function
    ''' <summary>
    ''' The three years are fetched in one query, so a range that crosses a year boundary can be
    ''' checked against a single list.
    ''' </summary>
    Public Function GetHolidays(ByVal Year As Integer, ByVal YearBefore As Integer, ByVal YearAfter As Integer) As List(Of cHoliday)
        Dim uSql As New cSQL
        Dim uListHoliday As New List(Of cHoliday)
        Dim uGrid As New cDataGrid
        Try
            uSql.AutoConnect()
            ' Any exception is passed on to the caller, so a failed connection or query
            ' returns no partial list.
            uGrid = uSql.SelectData("cHoliday", Nothing, "WHERE YEAR=" & Year.ToString() & " or YEAR=" & YearBefore.ToString & " or YEAR=" & YearAfter.ToString, False)
            For Each cRow As cDataRow In uGrid.GridOfData
                Dim uHoliday As New cHoliday

                ' Each column comes from GetData(...).Value and is converted implicitly to the
                ' property's type.
                uHoliday.ID = cRow.GetData("ID").Value
                uHoliday.Year = cRow.GetData("Year").Value
                uHoliday.Month = cRow.GetData("Month").Value
                uHoliday.Day = cRow.GetData("Day").Value
                uHoliday.Details = cRow.GetData("Details").Value
                uListHoliday.Add(uHoliday)
            Next
        Catch ex As Exception
            Throw
        End Try
        Return uListHoliday
    End Function
    ''' <summary>
    ''' Returns the first matching row only, and Nothing when no row matches; a failed query
    ''' throws to the caller.
    ''' </summary>
    Public Function GetHoliday(ByVal Year As Integer, ByVal Month As Integer, ByVal Day As Integer) As cHoliday
        Dim uSql As New cSQL
        Dim uGrid As New cDataGrid
        Try
            uSql.AutoConnect()
            uGrid = uSql.SelectData("cHoliday", Nothing, "WHERE YEAR=" & Year.ToString() & " and MONTH=" & Month.ToString & " and Day=" & Day.ToString, True)
            For Each cRow As cDataRow In uGrid.GridOfData
                Dim uHoliday As New cHoliday()
                uHoliday.ID = cRow.GetData("ID").Value
                uHoliday.Year = cRow.GetData("Year").Value
                uHoliday.Month = cRow.GetData("Month").Value
                uHoliday.Day = cRow.GetData("Day").Value
                uHoliday.Details = cRow.GetData("Details").Value
                Return uHoliday
            Next
        Catch ex As Exception
            Throw
        End Try
        Return Nothing
    End Function
    Public Sub GetTimeHolidays(ByVal uEmployee As cEmployee, ByVal DateFrom As DateTime, ByVal DateTo As DateTime, ByVal ListHoliday As List(Of cHoliday), ByRef TimeHolidays As TimeSpan, ByRef HolidayDetails As String)

        ' The day is advanced before it is checked, so DateFrom itself is skipped and DateTo
        ' is counted. Days are compared by calendar date, and nothing is counted when DateTo
        ' is not after DateFrom.
        Dim uDateWork As Date = DateFrom
        Do While uDateWork.Date < DateTo.Date
            uDateWork = uDateWork.AddDays(1)
            For Each uHoliday As cHoliday In ListHoliday
                If uHoliday.Year = uDateWork.Year And uHoliday.Month = uDateWork.Month And uHoliday.Day = uDateWork.Day Then
                    ' Hours are added only when HolidayYN is set. Each matching day adds
                    ' HolidayHours whole hours to the caller's TimeHolidays, so two holidays at 8
                    ' hours raise it by 16h. HolidayDetails keeps the text of the last match.
                    If uEmployee.HolidayYN Then
                        TimeHolidays += New TimeSpan(uEmployee.HolidayHours, 0, 0)
                        HolidayDetails = uHoliday.Details
                    End If
                End If

            Next
        Loop
    End Sub

    Public Sub Save()
        Save(False)
    End Sub
    Public Function DateIsEquals(ByVal uDate As DateTime) As Boolean

        ' Only the calendar date is compared, so the time of day in uDate does not matter.
        If mDay = uDate.Day And mMonth = uDate.Month And mYear = uDate.Year Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub Save(ByVal Delete As Boolean)

        Dim uListFieldValue As New List(Of FieldValue)
        Dim uSQL As New cSQL
        ' The ID is sent even for an insert, where it is zero or negative.
        uListFieldValue.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.INTEGER_TYPE, mID))
        uListFieldValue.Add(New FieldValue("Year", FieldValue.FieldTYPEOF.INTEGER_TYPE, mYear, 20))
        uListFieldValue.Add(New FieldValue("Month", FieldValue.FieldTYPEOF.INTEGER_TYPE, mMonth, 20))
        uListFieldValue.Add(New FieldValue("Day", FieldValue.FieldTYPEOF.INTEGER_TYPE, mDay, 20))
        uListFieldValue.Add(New FieldValue("Details", FieldValue.FieldTYPEOF.STRING_TYPE, mDetails, 20))
        uSQL.AutoConnect()
        ' An ID of zero or less marks a row not yet stored, so it is inserted and the Delete flag
        ' is ignored. Otherwise the row with this ID is deleted or updated.
        If mID <= 0 Then
            uSQL.Insert("cHoliday", uListFieldValue)
        Else
            If Delete Then
                uSQL.Delete("cHoliday", mID)

            Else
                uSQL.Update("cHoliday", uListFieldValue, New FieldValue("ID", FieldValue.FieldTYPEOF.INTEGER_TYPE, mID))

            End If
        End If

    End Sub
    ''' <summary>
    ''' Routes through Save(True), which deletes only when the ID is above zero.
    ''' </summary>
    Public Sub Delete()

        Save(True)
    End Sub
    ''' <summary>
    ''' Does two things when HolidayYN is set. Punches worked on a holiday go to bank or pay time by
    ''' HolidayWkBnk. Then each holiday date in the range adds HolidayHours to bank or pay time by
    ''' HolidayPdBnk. All four totals are ByRef and are added to, so callers must set their starting
    ''' values.
    ''' </summary>
    Public Sub FetchTimeHoliday(ByVal uEmployee As cEmployee, ByVal ListPunch As List(Of cPunch), ByVal ListHolidays As List(Of cHoliday), ByVal DateFrom As DateTime, ByVal DateTo As DateTime, ByRef hTimeWorkedPAY As TimeSpan, ByRef hHolidayPAY As TimeSpan, ByRef hTimeWorkedBANK As TimeSpan, ByRef hHolidayBANK As TimeSpan)
        Dim DateWrk As Date = DateFrom
        If uEmployee.HolidayYN Then
            ' Punches are not limited to DateFrom..DateTo here; any punch whose TimeIN date
            ' matches a holiday counts, and it counts again for each matching entry in
            ' ListHolidays.
            For Each uPunch As cPunch In ListPunch
                For Each Holiday As cHoliday In ListHolidays
                    If Holiday.DateIsEquals(uPunch.TimeIN) Then
                        If uEmployee.HolidayWkBnk Then
                            hTimeWorkedBANK += uPunch.TimeWorked
                        Else
                            hTimeWorkedPAY += uPunch.TimeWorked
                        End If
                    End If
                Next
            Next
            If uEmployee.HolidayHours > 0 Then
                ' Unlike GetTimeHolidays, DateFrom itself is checked, and the Do...Loop While runs
                ' at least once even when DateTo is earlier. With DateFrom 1 Jan 00:00 and DateTo
                ' 7 Jan 00:00, the days 1 through 7 Jan are checked.
                Do
                    For Each Holiday As cHoliday In ListHolidays
                        If Holiday.DateIsEquals(DateWrk) Then
                            If uEmployee.HolidayPdBnk Then
                                hHolidayBANK += New TimeSpan(uEmployee.HolidayHours, 0, 0)
                            Else
                                hHolidayPAY += New TimeSpan(uEmployee.HolidayHours, 0, 0)
                            End If
                        End If
                    Next
                    DateWrk = DateWrk.AddDays(1)
                Loop While DateWrk <= DateTo
            End If
        End If
    End Sub
End Class
Public Class cPeriodTime
    Private mPeriodID As Integer
    Private mTime As TimeSpan
    Public Property PeriodID() As Integer
        Get
            Return mPeriodID
        End Get
        Set(ByVal value As Integer)
            mPeriodID = value
        End Set
    End Property
    Public Property Time() As TimeSpan
        Get
            Return mTime
        End Get
        Set(ByVal value As TimeSpan)
            mTime = value
        End Set
    End Property

    Public Property TimeToString As String
        Get
            ' Uses the standard TimeSpan text, so 1 day 3h 5m gives "1.03:05:00", unlike the
            ' folded hours of TimeShortToString.
            Return mTime.ToString()
        End Get
        Set(ByVal value As String)
            mTime = TimeSpan.Parse(value)
        End Set
    End Property
    Public Property TimeShortToString() As String
        Get
            Dim s As String
            s = (mTime.Days * 24 + mTime.Hours.ToString()) & ":" & mTime.Minutes.ToString().PadLeft(2, "0"c)
            Return (s)
        End Get
        Set(ByVal value As String)
            mTime = TimeSpan.Parse(value)
        End Set
    End Property

    Public ReadOnly Property TimeShortDouble() As String
        Get
            Dim s As String
            ' Minutes are shown as hundredths of an hour after a comma: 45 minutes gives
            ' CInt(75.0) = "75", and 20 minutes gives 33.33, which becomes "33".
            s = (mTime.Days * 24 + mTime.Hours.ToString()) & "," & CInt(mTime.Minutes * 100 / 60).ToString().PadLeft(2, "0"c)
            Return (s)
        End Get

    End Property
    Public Sub New()


    End Sub
    Public Sub New(ByVal PeriodID As Integer)
        Me.mPeriodID = PeriodID
    End Sub
    ''' <summary>
    ''' The first argument is stored as the period ID.
    ''' </summary>
    Public Sub New(ByVal EmployeeID As Integer, ByVal Time As TimeSpan)
        Me.mPeriodID = EmployeeID
        Me.mTime = Time
    End Sub

    ''' <summary>
    ''' Works like cEmpTime.GetTotalTimeToString: days are folded into hours and seconds are
    ''' dropped, so an empty list gives "0:00".
    ''' </summary>
    Public Function GetTotalTimeToString(ByVal List As List(Of cPeriodTime)) As String
        Dim uTime As New TimeSpan
        Dim hours As Integer

        Dim minut As Integer
        Dim s As String
        uTime = GetTotalTime(List)
        hours = CInt(uTime.Days * 24 + uTime.Hours)
        minut = uTime.Minutes
        s = hours.ToString() & ":" & minut.ToString().PadLeft(2, "0"c)
        Return s
    End Function
    Public Function GetTotalTime(ByVal List As List(Of cPeriodTime)) As TimeSpan
        Dim uTime As New TimeSpan
        For Each cEmp As cPeriodTime In List
            uTime = uTime.Add(cEmp.Time)
        Next
        Return uTime
    End Function

End Class
