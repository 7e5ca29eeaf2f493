''' <summary>
''' Holds a list of schedule items loaded through a cScheduleItem helper and finds the end of the
''' scheduled shift that covers a given clock-in time. Each Load method replaces the whole list with
''' the result of one cScheduleItem query, for a date range or for a weekday's default pattern, and
''' for one employee or for everyone. GetLastTimeOUT works on its own cSchedule instance and tries
''' four sources in turn, stopping at the first that yields a covering shift, so the list this
''' object has loaded stays as it was.
''' </summary>
Public Class cSchedule
    Private mSchedule As List(Of cScheduleItem)
    ''' <summary>
    ''' Only serves as the object the Load methods query through; none of its own values are read in
    ''' this class.
    ''' </summary>
    Private mScheduleItem As New cScheduleItem

    ''' <summary>
    ''' Nothing until one of the Load methods has run; each Load replaces the list rather than
    ''' adding to it.
    ''' </summary>
    Property Schedule() As List(Of cScheduleItem)
        Get
            Return mSchedule
        End Get
        Set(ByVal value As List(Of cScheduleItem))
            mSchedule = value
        End Set
    End Property

    Public Sub SaveSchedule()

    End Sub

    Public Sub LoadSchedule(ByVal EmployeeID As Integer, ByVal DateStart As Date, ByVal DateEnd As Date)
        mSchedule = mScheduleItem.LoadScheduleItems(EmployeeID, DateStart, DateEnd)
    End Sub

    Public Sub LoadScheduleForEveryOne(ByVal DateStart As Date, ByVal DateEnd As Date)
        mSchedule = mScheduleItem.LoadScheduleItemsForAllEmployees(DateStart, DateEnd, False)
    End Sub

    Public Sub LoadUniversalSchedule(ByVal EmployeeID As Integer, ByVal DayOfWeek As Integer)
        mSchedule = mScheduleItem.LoadScheduleItemsDefault(EmployeeID, DayOfWeek)
    End Sub

    Public Sub LoadUniversalScheduleForEveryone(ByVal DayOfWeek As Integer)
        mSchedule = mScheduleItem.LoadScheduleItemsDefaultForAllEmployees(DayOfWeek)
    End Sub

    ''' <summary>
    ''' Returns the latest TimeOut among items whose TimeIN is strictly before and TimeOut strictly
    ''' after CompareTimeIn; e.g. items 08:00-12:00 and 09:00-17:00 with a 10:30 clock-in give
    ''' 17:00, while a clock-in of exactly 08:00 matches neither.
    ''' </summary>
    Public Function GetLastTimeOUT(ByVal uDate As Date, ByVal EmployeeID As Integer, ByVal CompareTimeIn As Date) As Date
        ' This local instance shadows the field, so reloading it for each fallback never touches
        ' this object's Schedule.
        Dim mSchedule As New cSchedule
        ' Starts at midnight of uDate, which is also the result when no source matches, and a
        ' TimeOut must fall after it to be picked.
        Dim mReturn As New Date(uDate.Year, uDate.Month, uDate.Day)
        Dim mFound As Boolean = False

        mSchedule.LoadSchedule(EmployeeID, uDate, uDate)

        'CHERCHER DANS LA TABLE DE SPÉCIFIC SCHEDULE
        For Each mScheduleItem As cScheduleItem In mSchedule.Schedule
            If mScheduleItem.TimeIN < CompareTimeIn And mScheduleItem.TimeOut > CompareTimeIn Then
                If mScheduleItem.TimeOut > mReturn Then
                    mReturn = mScheduleItem.TimeOut
                    mFound = True
                End If
            End If
        Next

        'CHERCHER DANS LA TABLE DE SPÉCIFIC SCHEDULE POUR TOUS LES EMPLOYÉS
        If mFound = False Then
            ' Reached only when the employee's own dated schedule had no covering shift.
            mSchedule.LoadScheduleForEveryOne(uDate, uDate)
            For Each mScheduleItem As cScheduleItem In mSchedule.Schedule
                If mScheduleItem.TimeIN < CompareTimeIn And mScheduleItem.TimeOut > CompareTimeIn Then
                    If mScheduleItem.TimeOut > mReturn Then
                        mReturn = mScheduleItem.TimeOut
                        mFound = True
                    End If
                End If
            Next
        End If

        'CHERCHER DANS LA TABLE DE DEFAULT SCHEDULE
        If mFound = False Then
            mSchedule.LoadUniversalSchedule(EmployeeID, CInt(uDate.DayOfWeek))
            For Each mScheduleItem As cScheduleItem In mSchedule.Schedule
                If mScheduleItem.WeekDay = CInt(uDate.DayOfWeek) Then
                    ' Default items are kept by weekday, so their clock times are moved onto uDate
                    ' before comparing; this edits the items in the local list only.
                    mScheduleItem.TimeOut = New Date(uDate.Year, uDate.Month, uDate.Day, mScheduleItem.TimeOut.Hour, mScheduleItem.TimeOut.Minute, mScheduleItem.TimeOut.Second)
                    mScheduleItem.TimeIN = New Date(uDate.Year, uDate.Month, uDate.Day, mScheduleItem.TimeIN.Hour, mScheduleItem.TimeIN.Minute, mScheduleItem.TimeIN.Second)
                    If mScheduleItem.TimeIN < CompareTimeIn And mScheduleItem.TimeOut > CompareTimeIn Then
                        If mScheduleItem.TimeOut > mReturn Then
                            mReturn = mScheduleItem.TimeOut
                            mFound = True
                        End If
                    End If
                End If
            Next
        End If

        'CHERCHER DANS LA TABLE DE DEFAULT SCHEDULE POUR TOUS LES EMPLOYÉS
        If mFound = False Then
            ' Final fallback, everyone's default for the weekday; if it also misses, the midnight
            ' value is returned.
            mSchedule.LoadUniversalScheduleForEveryone(CInt(uDate.DayOfWeek))
            For Each mScheduleItem As cScheduleItem In mSchedule.Schedule
                If mScheduleItem.WeekDay = CInt(uDate.DayOfWeek) Then
                    mScheduleItem.TimeOut = New Date(uDate.Year, uDate.Month, uDate.Day, mScheduleItem.TimeOut.Hour, mScheduleItem.TimeOut.Minute, mScheduleItem.TimeOut.Second)
                    mScheduleItem.TimeIN = New Date(uDate.Year, uDate.Month, uDate.Day, mScheduleItem.TimeIN.Hour, mScheduleItem.TimeIN.Minute, mScheduleItem.TimeIN.Second)
                    If mScheduleItem.TimeIN < CompareTimeIn And mScheduleItem.TimeOut > CompareTimeIn Then
                        If mScheduleItem.TimeOut > mReturn Then
                            mReturn = mScheduleItem.TimeOut
                        End If
                    End If
                End If
            Next
        End If

        Return mReturn
    End Function

End Class
