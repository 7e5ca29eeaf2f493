''' <summary>
''' Holds per-day time and cost figures for employees and builds them from punch records.
''' cWeekTime.GetList groups punches into one entry per date, each with running totals of hours and
''' cost at the employee's rate. OrganizeElements then inserts missing days and pads the list to at
''' least seven entries. cSummaryElement pairs an employee with such a list, and GetCumul adds
''' several of those lists together position by position into eight totals. cSummaryDept gathers
''' summary elements under an ID and a name.
''' </summary>
Public Class cSummaryDept
	Private mListSummaryElement As New List(Of cSummaryElement)
	Private mSummaryElement As New cSummaryElement
	Private mID As Integer
	Private mName As String

    Public Property ListSummaryElement() As List(Of cSummaryElement)
        Get
            Return Me.mListSummaryElement
        End Get
        Set(ByVal value As List(Of cSummaryElement))
            Me.mListSummaryElement = value
        End Set
    End Property


    Public Property ID() As Integer
        Get
            Return Me.mID
        End Get
        Set(ByVal value As Integer)
            Me.mID = value
        End Set
    End Property


    Public Property Name() As String
        Get
            Return Me.mName
        End Get
        Set(ByVal value As String)
            Me.mName = value
        End Set
    End Property


    Public Property SummaryElement() As cSummaryElement
        Get
            Return Me.mSummaryElement
        End Get
        Set(ByVal value As cSummaryElement)
            Me.mSummaryElement = value
        End Set
    End Property


End Class
Public Class cSummaryElement

    Private mEmployee As cEmployee

    Public Property Employee() As cEmployee
        Get
            Return Me.mEmployee
        End Get
        Set(ByVal value As cEmployee)
            Me.mEmployee = value
        End Set
    End Property

	Private mListWeekTime As New List(Of cWeekTime)
    Public Property ListWeekTime() As List(Of cWeekTime)
        Get
            Return Me.mListWeekTime
        End Get
        Set(ByVal value As List(Of cWeekTime))
            Me.mListWeekTime = value
        End Set
    End Property

	Public Sub New()

	End Sub

    Public Sub New(ByVal Employee As cEmployee, ByVal ListWeekTime As List(Of cWeekTime))
        Me.mEmployee = Employee
        Me.mListWeekTime = ListWeekTime
    End Sub

    ''' <summary>
    ''' Sums the given elements' day lists position by position into eight new entries. Slot i gets
    ''' the times and costs of the i-th entry of every list added in, while its date and employee
    ''' end up as those of the last list visited. The instance's own fields are not read.
    ''' </summary>
    Public Function GetCumul(ByVal ListSummary As List(Of cSummaryElement)) As List(Of cWeekTime)
		Dim mTimeCumul As New TimeSpan(0, 0, 0)
		Dim mListCumul As New List(Of cWeekTime)
        Dim mIndex As Integer

        ' Eight slots are prefilled so every index from 0 to 7 exists before any adding starts.
        While mListCumul.Count < 8
            mListCumul.Add(New cWeekTime)
        End While

        For Each Element As cSummaryElement In ListSummary
            For Each wt As cWeekTime In Element.ListWeekTime
                ' IndexOf returns the first matching position, which is the entry's own position
                ' unless the same object appears earlier in the list.
                mIndex = Element.ListWeekTime.IndexOf(wt)
                mListCumul(mIndex).uTime = mListCumul(mIndex).uTime.Add(wt.uTime)
                mListCumul(mIndex).TimeCumul = mListCumul(mIndex).TimeCumul.Add(wt.TimeCumul)
                mListCumul(mIndex).Cost += wt.Cost
                mListCumul(mIndex).CostCumul += wt.CostCumul
                mListCumul(mIndex).uDate = wt.uDate
                mListCumul(mIndex).Employee = wt.Employee
                ' Leaving at position 7 keeps a list longer than eight entries from indexing past
                ' the last slot.
                If mIndex = mListCumul.Count - 1 Then Exit For
            Next
        Next

        Return mListCumul

    End Function

End Class
Public Class cWeekTime
    Private mEmployee As cEmployee

    ''' <summary>
    ''' Typed as Object while the backing field is cEmployee, so readers cast it back, as
    ''' OrganizeElements does with DirectCast.
    ''' </summary>
    Public Overloads Property Employee() As Object
        Get
            Return Me.mEmployee
        End Get
        Set(ByVal value As Object)
            Me.mEmployee = value
        End Set
    End Property

	Private mDate As Date
    Public Property uDate() As Date
        Get
            Return Me.mDate
        End Get
        Set(ByVal value As Date)
            Me.mDate = value
        End Set
    End Property


	Private mTime As TimeSpan
    Public Property uTime() As TimeSpan
        Get
            Return Me.mTime
        End Get
        Set(ByVal value As TimeSpan)
            Me.mTime = value
        End Set
    End Property

	Private mTimeCumul As TimeSpan
    Public Property TimeCumul() As TimeSpan
        Get
            Return Me.mTimeCumul
        End Get
        Set(ByVal value As TimeSpan)
            Me.mTimeCumul = value
        End Set
    End Property

    Public ReadOnly Property TimeCumulToDouble() As Double
        Get
            ' Converts to decimal hours: whole days count as 24 hours, minutes*100/6000 equals
            ' minutes/60, and seconds are ignored. For 1 day 2 h 30 min the result is 24 + 2 + 0.5
            ' = 26.5.
            Return Math.Round(Me.mTimeCumul.Days * 24 + Me.mTimeCumul.Hours + (Me.mTimeCumul.Minutes * 100 / 6000), 2)
        End Get
    End Property

    Public ReadOnly Property TimeCumulToString() As String
        Get
            ' Shows total hours, days included, and two-digit minutes, so 1 day 2 h 5 min gives
            ' "26:05".
            Return String.Concat((Me.mTimeCumul.Days * 24 + Me.mTimeCumul.Hours).ToString(), ":", Me.mTimeCumul.Minutes.ToString().PadLeft(2, "0"c))
        End Get

    End Property


	Private mCost As Double

    Public Property Cost() As Double
        Get
            Return Me.mCost
        End Get
        Set(ByVal value As Double)
            Me.mCost = value
        End Set
    End Property

	Private mCostCumul As Double
    Public Property CostCumul() As Double
        Get
            Return Me.mCostCumul
        End Get
        Set(ByVal value As Double)
            Me.mCostCumul = value
        End Set
    End Property

    Public ReadOnly Property uTimeToString() As String
        Get
            Return String.Concat((Me.mTime.Days * 24 + Me.mTime.Hours).ToString(), ":", Me.mTime.Minutes.ToString().PadLeft(2, "0"c))
        End Get

    End Property

    Public ReadOnly Property uTimeToDouble() As Double
        Get
            Return Math.Round(Me.mTime.Days * 24 + Me.mTime.Hours + (Me.mTime.Minutes * 100 / 6000), 2)
        End Get
    End Property

    Public Sub New()

    End Sub
	Public Sub New(ByVal Employee As cEmployee, ByVal uDate As Date, ByVal TimeWorked As TimeSpan, ByVal TimeWorkedCumul As TimeSpan, ByVal Cost As Double, ByVal CostCumul As Double)
		mEmployee = Employee
		mDate = uDate
        mTime = TimeWorked
        mTimeCumul = TimeWorkedCumul
        mCost = Cost
        mCostCumul = CostCumul
    End Sub
    ''' <summary>
    ''' Example at rate 20, starting Monday: punches Mon 8 h, Mon 2 h and Wed 4 h give Mon (10 h,
    ''' 200, cumul 10 h, 200) and Wed (4 h, 80, cumul 14 h, 280). OrganizeElements then inserts Tue
    ''' with zero time.
    ''' </summary>
    Public Function GetList(ByVal ListPunch As List(Of cPunch), ByVal Employee As cEmployee, ByVal TimeFrom As Date, ByVal TimeTo As Date) As List(Of cWeekTime)
        Dim mTimeCumul As New TimeSpan(0, 0, 0)
        Dim mListWeekTime As New List(Of cWeekTime)
        ' The first entry is dated TimeFrom with the time of day dropped and starts at zero. It is
        ' stored even when no punch falls on that date.
        Dim mWT As cWeekTime = New cWeekTime(Employee, New Date(TimeFrom.Year, TimeFrom.Month, TimeFrom.Day), New TimeSpan(0, 0, 0), New TimeSpan(0, 0, 0), 0.00, 0.00)

        For Each wp As cPunch In ListPunch
            ' Dates are compared as short date strings, so punches must arrive grouped by date; a
            ' date that returns after another date starts a second entry.
            If mWT.uDate.ToShortDateString = wp.TimeIN.ToShortDateString Then
                mWT.uTime = mWT.uTime.Add(wp.TimeWorked)
                ' Cost is recomputed from the rounded decimal hours each time, not summed punch by
                ' punch.
                mWT.Cost = Math.Round(mWT.uTimeToDouble * Employee.Rate, 2)

                mWT.TimeCumul = mWT.TimeCumul.Add(wp.TimeWorked)
                mWT.CostCumul = Math.Round(mWT.TimeCumulToDouble * Employee.Rate, 2)
                mTimeCumul = mTimeCumul.Add(wp.TimeWorked)
            Else
                ' A new date closes the current entry. mTimeCumul carries the running total across
                ' entries, so the new entry's TimeCumul includes all earlier days.
                mListWeekTime.Add(mWT)
                mWT = New cWeekTime
                mWT.Employee = Employee

                mWT.uDate = New Date(wp.TimeIN.Year, wp.TimeIN.Month, wp.TimeIN.Day)
                mWT.uTime = wp.TimeWorked
                mTimeCumul = mTimeCumul.Add(wp.TimeWorked)
                mWT.TimeCumul = mTimeCumul

                mWT.Cost = Math.Round(mWT.uTimeToDouble * Employee.Rate, 2)

                mWT.CostCumul = Math.Round(mWT.TimeCumulToDouble * Employee.Rate, 2)
            End If
            ' The open entry is stored only when the punch sits at the last position, which
            ' flushes the final date.
            If ListPunch.IndexOf(wp) = ListPunch.Count - 1 Then mListWeekTime.Add(mWT)
        Next
        ' With no punches the loop never runs, so the zero TimeFrom entry is stored here.
        If ListPunch.Count = 0 Then mListWeekTime.Add(mWT)

        OrganizeElements(mListWeekTime)

        Return mListWeekTime
    End Function

	''' <summary>
	''' Rebuilds the list so consecutive days have entries, then pads it to seven. Gap entries carry
	''' forward the last running totals.
	''' </summary>
	Public Sub OrganizeElements(ByRef ListWeekTime As List(Of cWeekTime))
		Dim mListWeekTime As New List(Of cWeekTime)
		Dim mDate As New Date(1, 1, 1)
        Dim mTimeCumul As New TimeSpan(0, 0, 0)
        Dim mCostCumul As Double = 0.00
        For Each wp As cWeekTime In ListWeekTime
            ' Year 1 marks that no entry has been seen yet.
            If mDate.Year = 1 Then
                mDate = New Date(wp.uDate.Year, wp.uDate.Month, wp.uDate.Day)
            ElseIf mDate.Day + 1 >= wp.uDate.Day Then
                mTimeCumul = New TimeSpan(wp.TimeCumul.Days, wp.TimeCumul.Hours, wp.TimeCumul.Minutes, wp.TimeCumul.Seconds)
                mCostCumul = wp.CostCumul
            Else
                ' Each missing day gets a zero-time entry repeating the previous running time and
                ' cost totals. For example, entries on day 3 and day 6 get days 4 and 5 inserted
                ' between them.
                While mDate.Day + 1 < wp.uDate.Day
                    mDate = mDate.AddDays(1)
                    mListWeekTime.Add(New cWeekTime(DirectCast(wp.Employee, cEmployee), mDate, New TimeSpan(0, 0, 0), mTimeCumul, 0.00, mCostCumul))
                End While
            End If
            mListWeekTime.Add(wp)
            ' Rebuilt from days, hours, minutes and seconds, so fractions of a second are dropped.
            mTimeCumul = New TimeSpan(wp.TimeCumul.Days, wp.TimeCumul.Hours, wp.TimeCumul.Minutes, wp.TimeCumul.Seconds)
            mCostCumul = wp.CostCumul
            mDate = New Date(wp.uDate.Year, wp.uDate.Month, wp.uDate.Day)
        Next
        ' Adds following days until there are seven entries; longer lists are kept whole. These
        ' entries take this instance's own employee field. On an empty list, padding starts on 2
        ' January of year 1.
        While mListWeekTime.Count < 7
            mDate = mDate.AddDays(1)
            mListWeekTime.Add(New cWeekTime(Me.mEmployee, mDate, New TimeSpan(0, 0, 0), mTimeCumul, 0.00, mCostCumul))
        End While
        ' The caller's list object is emptied and refilled, so other references to it see the new
        ' contents.
        ListWeekTime.Clear()
        ListWeekTime.AddRange(mListWeekTime)
        mListWeekTime = Nothing
    End Sub
End Class
