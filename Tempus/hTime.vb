' Reads time punches from the cPunch table through the cSQL, cDataGrid and cDataRow helpers and
' turns each row into a cPunch. GetEmployeeCurrentState picks an employee's open or most recent
' punch and derives an in, out or paused state from it, and GetLastPunchInfo wraps it to return
' just the punch. The GetPunchHistory overloads all end in the widest one, which joins employee,
' date, paid, billed, project, master project and customer filters into one WHERE clause, sorts by
' TimeIN and can then clamp times to a schedule through AdjustScheduleToTime. Each querying method
' builds its own cSQL and calls AutoConnect before selecting.
Option Strict On
Option Explicit On

Imports Elrovo.DLL

Public Class hTime

    Public Enum TimeStatus
        All = 0
        UnPaid = 1
        Paid = 2
    End Enum

    ''' <summary>
    ''' Results come back through the ByRef arguments, and PunchInfo must already be an instance
    ''' because its fields are written directly. With no row, only StateINorOUT is set, to _Out.
    ''' With a closed punch that is not paused, StateINorOUT is not assigned, so the caller's value
    ''' stands.
    ''' </summary>
    Public Sub GetEmployeeCurrentState(ByVal EmployeeID As Integer, ByRef StateINorOUT As cPunch.PunchState, ByRef PunchInfo As cPunch)

        Dim db As New cSQL

        Dim ColumnsList As New List(Of String)

        Dim GridOfData As New cDataGrid
        Dim DataRow As New cDataRow

        db.AutoConnect()

        ColumnsList.Add("ID")
        ColumnsList.Add("EmployeeID")
        ColumnsList.Add("TimeIN")
        ColumnsList.Add("TimeOUT")
        ColumnsList.Add("ProjectID")
        ColumnsList.Add("ProjectMasterID")
        ColumnsList.Add("CustomerID")
        ColumnsList.Add("Details")
        ColumnsList.Add("Paused")
        ColumnsList.Add("TerminalID")


        Try
            ' Last element first
            GridOfData = db.SelectData("cPunch", , "WHERE EmployeeID=" & EmployeeID & " ORDER BY (CASE WHEN TimeOUT  IS NULL THEN 1 ELSE 0 END) DESC, TimeOUT DESC", True)
            ' Row 0 is therefore an open punch if the employee has one, otherwise the most
            ' recently closed punch.
            DataRow = GridOfData.GetRow(0)
        Catch ex As Exception
            ' Any failure, in the query or in fetching row 0, is treated as "no punch", which
            ' reports the employee as out.
            DataRow = Nothing
        End Try

        If DataRow Is Nothing Then
            StateINorOUT = cPunch.PunchState._Out
        Else
            PunchInfo.ID = CInt(DataRow.GetData("ID").Value)
            PunchInfo.EmployeeID = CInt(DataRow.GetData("EmployeeID").Value)
            PunchInfo.ProjectID = CInt(DataRow.GetData("ProjectID").Value)
            PunchInfo.ProjectMasterID = CInt(DataRow.GetData("ProjectMasterID").Value)
            PunchInfo.CustomerID = CInt(DataRow.GetData("CustomerID").Value)
            PunchInfo.Details = CStr(DataRow.GetData("Details").Value)
            PunchInfo.TerminalID = CInt(DataRow.GetData("TerminalID").Value)
            PunchInfo.TimeOUT = CDate(DataRow.GetData("TimeOUT").Value)
            PunchInfo.TimeIN = CDate(DataRow.GetData("TimeIN").Value)
            PunchInfo.Paused = CBool(DataRow.GetData("Paused").Value)

            ' An empty TimeOUT converts to the default Date, whose Ticks is 0, so this test marks
            ' an open punch and reports the employee as in.
            If PunchInfo.TimeOUT.Ticks <= 1 Then
                StateINorOUT = cPunch.PunchState._IN
                PunchInfo.ProjectID = CInt(DataRow.GetData("ProjectID").Value)
            End If

            ' Checked after the open test so that a paused punch reports _InPause even when it is
            ' also open.
            If PunchInfo.Paused Then
                PunchInfo.Paused = True
                StateINorOUT = cPunch.PunchState._InPause
            End If

        End If

    End Sub

    ''' <summary>
    ''' True when the employee's highest-ID punch has a TimeIN. When FullDate is given, only punches
    ''' whose TimeIN falls on that calendar day are considered.
    ''' </summary>
    Public Function IsEmployeePresent(ByVal employeeID As Integer, Optional ByVal FullDate As Date = Nothing) As Boolean

        Dim db As New cSQL
        Dim ColumnsList As New List(Of String)
        Dim GridOfData As New cDataGrid
        Dim DataRow As New cDataRow

        db.AutoConnect()
        ColumnsList.Add("ID")
        ColumnsList.Add("EmployeeID")
        ColumnsList.Add("TimeIN")
        ColumnsList.Add("TimeOUT")

        ' An omitted FullDate is the default Date, so passing midnight of the minimum date behaves
        ' the same as passing none.
        If FullDate = CDate(Nothing) Then
            GridOfData = db.SelectData("cPunch", , "WHERE EmployeeID=" & employeeID & " ORDER BY ID DESC", False)
        Else
            ' Matches on the year, month and day of TimeIN, so any time of day in FullDate is
            ' ignored.
            GridOfData = db.SelectData("cPunch", , "WHERE EmployeeID=" & employeeID & " and year(TimeIN)=" & Year(FullDate) & " and month(TimeIn)=" & Month(FullDate) & " and day(TimeIn)=" & FullDate.Day & " ORDER BY ID DESC", False)
        End If

        ' Unlike GetEmployeeCurrentState, this call is not wrapped in a Try, so errors from the
        ' query or GetRow reach the caller.
        DataRow = GridOfData.GetRow(0)

        If DataRow Is Nothing Then Return False
        If DataRow.GetData("TimeIN").Value Is Nothing Then
            Return False
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' Returns a fresh cPunch with its default field values when no punch is found. The derived
    ''' state is discarded. The default EmployeeID of -1 is sent straight into the query as
    ''' EmployeeID=-1.
    ''' </summary>
    Public Overloads Function GetLastPunchInfo(Optional ByVal EmployeeID As Integer = -1) As cPunch

        Dim PunchReturn As New cPunch
        Dim StateINorOUT As cPunch.PunchState

        GetEmployeeCurrentState(EmployeeID, StateINorOUT, PunchReturn)

        Return PunchReturn
    End Function

    Public Function GetProjectHistory(ByVal DateFrom As Date, ByVal DateTo As Date, ByVal ProjectID As Integer, ByVal ProjectMasterID As Integer, ByVal ListEmployees As List(Of Integer)) As List(Of cPunch)
        ' Passes -1 for both employee and project so that neither single-value filter applies,
        ' leaving the master project, the date range and the employee list as the filters.
        Return GetPunchHistory(-1, DateFrom, DateTo, -1, ProjectMasterID, ListEmployees)
    End Function

    Public Function GetProjectHistoryTrig(ByVal DateFrom As Date, ByVal DateTo As Date, ByVal ProjectID As Integer, ByVal ListEmployees As List(Of Integer), ByVal ListProjects As List(Of Integer)) As List(Of cPunch)
        ' With Nothing in the fifth and seventh positions, this binds to the widest overload,
        ' giving no master project or customer filter. When ListProjects has entries, it replaces
        ' the single ProjectID filter there.
        Return GetPunchHistory(-1, DateFrom, DateTo, ProjectID, Nothing, ListEmployees, Nothing, ListProjects)
    End Function


    Public Function GetProjectHistory(ByVal DateFrom As Date, ByVal DateTo As Date, ByVal ProjectID As Integer, ByVal ListEmployees As List(Of Integer)) As List(Of cPunch)
        ' Binds to the next overload with paid status All and master project -1, which adds no
        ' master filter.
        Return GetPunchHistory(-1, DateFrom, DateTo, ProjectID, ListEmployees)
    End Function


    Public Function GetPunchHistory(ByVal EmployeeID As Integer, ByVal DateFrom As Date, ByVal DateTo As Date, ByVal ProjectID As Integer, ByVal ListEmployees As List(Of Integer), Optional ByVal FilterPaidYN As cPunch.ShowPaidStatus = cPunch.ShowPaidStatus.All) As List(Of cPunch)
        Return GetPunchHistory(EmployeeID, DateFrom, DateTo, ProjectID, -1, ListEmployees, FilterPaidYN)
    End Function

    Public Function GetPunchHistory(ByVal EmployeeID As Integer, ByVal DateFrom As Date, ByVal DateTo As Date, ByVal ProjectID As Integer, ByVal ProjectMasterID As Integer, ByVal ListEmployees As List(Of Integer), Optional ByVal FilterPaidYN As cPunch.ShowPaidStatus = cPunch.ShowPaidStatus.All) As List(Of cPunch)
        Dim f As New List(Of Integer)
        ' Only a positive master ID becomes a filter, so -1 or 0 produce an empty list, and the
        ' widest overload skips an empty list.
        If ProjectMasterID > 0 Then f.Add(ProjectMasterID)

        ' An empty customer list, no project list and billed status All mean none of those three
        ' filters apply.
        Return GetPunchHistory(EmployeeID, DateFrom, DateTo, ProjectID, f, ListEmployees, New List(Of Integer) _
         , Nothing, FilterPaidYN, cPunch.ShowBilledStatus.All)
    End Function

    Public Function GetPunchHistory(ByVal EmployeeID As Integer, ByVal DateFrom As Date, ByVal DateTo As Date, ByVal ProjectID As Integer, ByVal ProjectMasterID As Integer, ByVal ListEmployees As List(Of Integer), ByVal ListProjects As List(Of Integer), Optional ByVal FilterPaidYN As cPunch.ShowPaidStatus = cPunch.ShowPaidStatus.All) As List(Of cPunch)
        Dim f As New List(Of Integer)
        If ProjectMasterID > 0 Then f.Add(ProjectMasterID)

        Return GetPunchHistory(EmployeeID, DateFrom, DateTo, ProjectID, f, ListEmployees, New List(Of Integer), ListProjects, FilterPaidYN, cPunch.ShowBilledStatus.All)
    End Function


    ''' <summary>
    ''' Each filter is built as a separate fragment and then joined with " and " into
    ''' WhereEmployeePart. The employee-list fragment, WherePart, carries its own leading " and "
    ''' and is appended last. Rows come back sorted by TimeIN and, when a Schedule is passed, are
    ''' clamped to it before returning.
    ''' </summary>
    Public Function GetPunchHistory(ByVal EmployeeID As Integer, ByVal DateFrom As Date, ByVal DateTo As Date, ByVal ProjectID As Integer, ByVal ListProjectMasterID As List(Of Integer), ByVal ListEmployees As List(Of Integer), ByVal ListCustomers As List(Of Integer), ByVal ListProjects As List(Of Integer), Optional ByVal FilterPaidYN As cPunch.ShowPaidStatus = cPunch.ShowPaidStatus.All, Optional ByVal FilterBilledYN As cPunch.ShowBilledStatus = cPunch.ShowBilledStatus.All, Optional ByVal Schedule As cSchedule = Nothing) As List(Of cPunch)
        Dim db As New cSQL
        Dim ColumnsList As New List(Of String)
        Dim ListOfPunch As New List(Of cPunch)
        Dim Punch As cPunch
        Dim GridOfData As New cDataGrid

        Dim WherePart As String = String.Empty
        Dim WherePaidPart As String = String.Empty
        Dim WhereBilledPart As String = String.Empty

        Dim WhereEmployeePart As String = String.Empty
        Dim WhereProjectPart As String = String.Empty
        Dim WhereProjectMasterPart As String = String.Empty
        Dim WhereCustomerPart As String = String.Empty

        Dim oSchedule As New cSchedule

        Dim DateToCustom As Date

        If FilterPaidYN = cPunch.ShowPaidStatus.All Then
            WherePaidPart = String.Empty
        End If

        If FilterPaidYN = cPunch.ShowPaidStatus.Paid Then
            WherePaidPart = "PaidYN=1"
        End If

        If FilterPaidYN = cPunch.ShowPaidStatus.UnPaid Then
            ' Rows with a NULL PaidYN count as unpaid, and the same rule applies to BilledYN
            ' below.
            WherePaidPart = "(PaidYN is NULL or PaidYN=0)"
        End If

        If FilterBilledYN = cPunch.ShowBilledStatus.All Then
            WhereBilledPart = String.Empty
        End If

        If FilterBilledYN = cPunch.ShowBilledStatus.Billed Then
            WhereBilledPart = "BilledYN=1"
        End If

        If FilterBilledYN = cPunch.ShowBilledStatus.UnBilled Then
            WhereBilledPart = "(BilledYN is NULL or BilledYN=0)"
        End If

        DateToCustom = DateTo
        ' The upper bound is built from the date part only, so one day is added to keep every
        ' punch that starts on DateTo. For example, DateTo on day D gives the bound D+1 at 00:00,
        ' so a TimeIN of D at 17:30 passes. A punch starting exactly at midnight of D+1 also
        ' passes, because the test is <=.
        DateToCustom = DateToCustom.AddDays(1)

        ColumnsList.Add("ID")
        ColumnsList.Add("EmployeeID")
        ColumnsList.Add("TimeIN")
        ColumnsList.Add("TimeOUT")
        ColumnsList.Add("Details")
        ColumnsList.Add("PaidYN")
        ColumnsList.Add("ProjectID")
        ColumnsList.Add("ProjectMasterID")
        ColumnsList.Add("CustomerID")
        ColumnsList.Add("BilledYN")
        ColumnsList.Add("Paused")

        db.AutoConnect()

        ' Only -1 turns this filter off, so an EmployeeID of 0 still filters on EmployeeID=0.
        If EmployeeID > -1 Then
            WhereEmployeePart = "EmployeeID=" & EmployeeID
        End If

        If Not ListEmployees Is Nothing Then
            If ListEmployees.Count > 0 Then
                Dim Emp As Integer
                For Each Emp In ListEmployees
                    WherePart &= Emp.ToString
                    ' IDs must be distinct in this list and the ones below. The separator test
                    ' compares IndexOf, which returns the first match, with the last index, so a
                    ' repeated final value such as {5,7,5} produces "5,7,5," with a trailing
                    ' comma.
                    If Not ListEmployees.IndexOf(Emp) = ListEmployees.Count - 1 Then
                        WherePart &= ","
                    End If
                Next
                ' The leading " and " is why WherePart goes after every other condition, and why
                ' WHERE 1=1 is used when it is the only condition.
                If Not WherePart = "" Then WherePart = " and EmployeeID IN(" & WherePart & ")"
            End If
        End If

        ' Here both 0 and -1 disable the filter, unlike the employee test, which accepts 0.
        If ProjectID > 0 Then
            WhereProjectPart = "ProjectID=" & ProjectID
        End If

        If Not ListProjectMasterID Is Nothing Then
            If ListProjectMasterID.Count > 0 Then
                WhereProjectMasterPart = "ProjectMasterID IN ("
                Dim PrjM As Integer
                For Each PrjM In ListProjectMasterID
                    WhereProjectMasterPart &= PrjM.ToString
                    If Not ListProjectMasterID.IndexOf(PrjM) = ListProjectMasterID.Count - 1 Then
                        WhereProjectMasterPart &= ","
                    End If
                Next
                WhereProjectMasterPart &= ")"
            End If
        End If
        If Not ListProjects Is Nothing Then
            If ListProjects.Count > 0 Then
                ' A non-empty project list takes the place of the single ProjectID condition
                ' rather than adding to it.
                WhereProjectPart = String.Empty
                WhereProjectPart = "ProjectID IN ("
                Dim PrjM As Integer
                For Each PrjM In ListProjects
                    WhereProjectPart &= PrjM.ToString
                    If Not ListProjects.IndexOf(PrjM) = ListProjects.Count - 1 Then
                        WhereProjectPart &= ","
                    End If
                Next
                WhereProjectPart &= ")"
            End If
        End If

        If Not ListCustomers Is Nothing Then
            If ListCustomers.Count > 0 Then

                WhereCustomerPart = "CustomerID IN ("
                Dim vCustomer As Integer
                For Each vCustomer In ListCustomers
                    WhereCustomerPart &= vCustomer.ToString
                    If Not ListCustomers.IndexOf(vCustomer) = ListCustomers.Count - 1 Then
                        WhereCustomerPart &= ","
                    End If
                Next
                WhereCustomerPart &= ")"

            End If
        End If

        ' An omitted DateFrom is the default Date. The bound is written as yyyy-mm-dd and parsed
        ' with style 120, so any time of day in DateFrom is dropped.
        If Not DateFrom = Nothing Then
            ' Although named for the employee, WhereEmployeePart collects every condition from
            ' here on.
            If Not WhereEmployeePart = String.Empty Then WhereEmployeePart &= " and"
            WhereEmployeePart &= " TimeIN>=CONVERT(DATETIME, '" & DateFrom.Year & "-" & DateFrom.Month.ToString.PadLeft(2, CChar("0")) & "-" & DateFrom.Day.ToString.PadLeft(2, CChar("0")) & "' , 120)"
        End If

        If Not DateTo = Nothing Then
            If Not WhereEmployeePart = String.Empty Then WhereEmployeePart &= " and"
            WhereEmployeePart &= " TimeIN<=CONVERT(DATETIME, '" & DateToCustom.Year & "-" & DateToCustom.Month.ToString.PadLeft(2, CChar("0")) & "-" & DateToCustom.Day.ToString.PadLeft(2, CChar("0")) & "' , 120)"
        End If

        If Not WherePaidPart = String.Empty Then
            If Not WhereEmployeePart = String.Empty Then
                WhereEmployeePart &= " and " & WherePaidPart
            Else
                WhereEmployeePart = WherePaidPart
            End If
        End If

        If Not WhereBilledPart = String.Empty Then
            If Not WhereEmployeePart = String.Empty Then
                WhereEmployeePart &= " and " & WhereBilledPart
            Else
                WhereEmployeePart = WhereBilledPart
            End If
        End If

        ' In the Else branches the accumulator is empty, so appending works the same as assigning.
        If Not WhereProjectPart = String.Empty Then
            If Not WhereEmployeePart = String.Empty Then
                WhereEmployeePart &= " and " & WhereProjectPart
            Else
                WhereEmployeePart &= WhereProjectPart
            End If
        End If

        If Not WhereProjectMasterPart = String.Empty Then
            If Not WhereEmployeePart = String.Empty Then
                WhereEmployeePart &= " and " & WhereProjectMasterPart
            Else
                WhereEmployeePart &= WhereProjectMasterPart
            End If
        End If

        If Not WhereCustomerPart = String.Empty Then
            If Not WhereEmployeePart = String.Empty Then
                WhereEmployeePart &= " and " & WhereCustomerPart
            Else
                WhereEmployeePart &= WhereCustomerPart
            End If
        End If

        If Not WhereEmployeePart = String.Empty Then
            ' Example: with no employee, no dates, Paid status and the list {4,5}, this gives
            ' "WHERE PaidYN=1 and EmployeeID IN(4,5)". If no filter applies at all, the clause
            ' stays empty and every punch is selected.
            WhereEmployeePart = "WHERE " & WhereEmployeePart & WherePart
        ElseIf Not WherePart = String.Empty Then
            WhereEmployeePart = "WHERE 1=1" & WherePart
        End If

        GridOfData = db.SelectData("cPunch", , WhereEmployeePart & "" & " ORDER BY TIMEIN", False) 'Select the TimePunches

        For Each RowOfData As cDataRow In GridOfData.GridOfData

            Punch = New cPunch
            Punch.ID = CInt(RowOfData.GetData("ID").Value)
            Punch.TimeIN = CDate(RowOfData.GetData("TimeIN").Value)
            Punch.EmployeeID = CInt(RowOfData.GetData("EmployeeID").Value)
            Punch.TimeOUT = CDate(RowOfData.GetData("TimeOUT").Value)
            Punch.Details = CStr(RowOfData.GetData("Details").Value)
            Punch.PaidYN = CBool(RowOfData.GetData("PaidYN").Value)
            Punch.ProjectID = CInt(RowOfData.GetData("ProjectID").Value)
            Punch.ProjectMasterID = CInt(RowOfData.GetData("ProjectMasterID").Value)
            Punch.CustomerID = CInt(RowOfData.GetData("CustomerID").Value)
            Punch.BilledYN = CBool(RowOfData.GetData("BilledYN").Value)
            Punch.Paused = CBool(RowOfData.GetData("Paused").Value)

            ' A TimeOUT still at the default Date marks the punch as open.
            If Punch.TimeOUT.Ticks = 0 Then
                Punch.IsAlive = True
            Else
                Punch.IsAlive = False
            End If

            ListOfPunch.Add(Punch)
        Next

        ' Has no effect when no Schedule was passed, which is the default.
        AdjustScheduleToTime(ListOfPunch, Schedule)

        Return ListOfPunch
    End Function

    ''' <summary>
    ''' Each punch is checked against every schedule item in turn. Default items match on the
    ''' weekday of TimeIN and supply a time of day. Dated items match on TimeIN's calendar date and
    ''' supply full date-times. A match moves a start that came too early later, and an end that ran
    ''' too late earlier. For example, a punch of 07:40–18:10 against a schedule of 08:00–17:00
    ''' becomes 08:00–17:00, while a punch of 09:00–12:00 is left unchanged. Several matching items
    ''' can apply one after another.
    ''' </summary>
    Private Sub AdjustScheduleToTime(ByRef ListPunch As List(Of cPunch), ByVal Schedule As cSchedule)
        If Schedule Is Nothing Then Return

        For Each Punch As cPunch In ListPunch
            For Each ScheduleItem As cScheduleItem In Schedule.Schedule
                If ScheduleItem.IsDefault Then
                    ' Weekday uses Sunday as 1 by default, so ScheduleItem.WeekDay must follow the
                    ' same numbering.
                    If ScheduleItem.WeekDay = Weekday(Punch.TimeIN) Then

                        Dim TimeIN As Date = New Date(Punch.TimeIN.Year, Punch.TimeIN.Month, Punch.TimeIN.Day, ScheduleItem.TimeIN.Hour, ScheduleItem.TimeIN.Minute, ScheduleItem.TimeIN.Second)
                        ' The end uses the date of the punch's own TimeOUT. For an open punch that
                        ' is the minimum date, so the built end falls later on that same day, the
                        ' test below fails, and the open end is kept.
                        Dim TimeOUT As Date = New Date(Punch.TimeOUT.Year, Punch.TimeOUT.Month, Punch.TimeOUT.Day, ScheduleItem.TimeOut.Hour, ScheduleItem.TimeOut.Minute, ScheduleItem.TimeOut.Second)

                        ' The start moves only when the scheduled start falls inside the punch,
                        ' or the punch is still open.
                        If Punch.TimeIN < TimeIN And (TimeIN < Punch.TimeOUT Or Punch.IsAlive) Then
                            Punch.TimeIN = TimeIN
                        End If

                        ' Compares against TimeIN after it may already have been moved up to the
                        ' scheduled start.
                        If Punch.TimeOUT > TimeOUT And Punch.TimeIN < TimeOUT Then
                            Punch.TimeOUT = TimeOUT
                        End If

                    End If
                Else
                    If ScheduleItem.DateSch.Date = Punch.TimeIN.Date Then
                        ' There is no open-punch exception here: an open punch's TimeOUT is the
                        ' minimum date, so neither its start nor its end is changed by a dated
                        ' item.
                        If Punch.TimeIN < ScheduleItem.TimeIN And ScheduleItem.TimeIN < Punch.TimeOUT Then
                            Punch.TimeIN = ScheduleItem.TimeIN
                        End If

                        If Punch.TimeOUT > ScheduleItem.TimeOut And Punch.TimeIN < ScheduleItem.TimeOut Then
                            Punch.TimeOUT = ScheduleItem.TimeOut
                        End If

                    End If

                End If

            Next


        Next

    End Sub

    ''' <summary>
    ''' Stops at the first unpaid punch and returns False for an empty list.
    ''' </summary>
    Public Function ContainsUnPaid(ByVal ListPunch As List(Of cPunch)) As Boolean
        For Each Punch As cPunch In ListPunch
            If Not Punch.PaidYN Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns True for an empty list, because no paid punch is found.
    ''' </summary>
    Public Function AllUnPaid(ByVal ListPunch As List(Of cPunch)) As Boolean
        For Each Punch As cPunch In ListPunch
            If Punch.PaidYN Then Return False
        Next
        Return True
    End Function


    ''' <summary>
    ''' Stops at the first unbilled punch and returns False for an empty list.
    ''' </summary>
    Public Function ContainsUnBilled(ByVal ListPunch As List(Of cPunch)) As Boolean
        For Each Punch As cPunch In ListPunch
            If Not Punch.BilledYN Then Return True
        Next
        Return False
    End Function


    ''' <summary>
    ''' Returns every open punch for all employees in no set order. PaidYN, BilledYN and IsAlive are
    ''' not read or set here.
    ''' </summary>
    Public Function GetPunchActive() As List(Of cPunch)

        Dim db As New cSQL
        Dim ListOfPunches As New List(Of cPunch)
        Dim Punch As cPunch

        Dim ColumnsList As New List(Of String)
        Dim GridOfData As New cDataGrid
        Dim DataRow As New cDataRow

        db.AutoConnect()

        ColumnsList.Add("ID")
        ColumnsList.Add("EmployeeID")
        ColumnsList.Add("TimeIN")
        ColumnsList.Add("TimeOUT")
        ColumnsList.Add("ProjectID")
        ColumnsList.Add("ProjectMasterID")
        ColumnsList.Add("Paused")
        ColumnsList.Add("TerminalID")
        ColumnsList.Add("CustomerID")
        ColumnsList.Add("Details")

        GridOfData = db.SelectData("cPunch", , "WHERE TimeOUT IS NULL", False)

        For Each DataRow In GridOfData.GridOfData
            Punch = New cPunch

            Punch.ID = CInt(DataRow.GetData("ID").Value)
            Punch.EmployeeID = CInt(DataRow.GetData("EmployeeID").Value)
            Punch.TimeIN = CDate(DataRow.GetData("TimeIN").Value)
            ' Open punches get the current local time as their end, so any durations computed from
            ' them run up to the moment of the call.
            Punch.TimeOUT = Now
            Punch.ProjectID = CInt(DataRow.GetData("ProjectID").Value)
            Punch.ProjectMasterID = CInt(DataRow.GetData("ProjectMasterID").Value)
            Punch.Paused = CBool(DataRow.GetData("Paused").Value)
            Punch.TerminalID = CInt(DataRow.GetData("TerminalID").Value)
            Punch.CustomerID = CInt(DataRow.GetData("CustomerID").Value)
            Punch.Details = CStr(DataRow.GetData("Details").Value)
            ListOfPunches.Add(Punch)
        Next

        Return ListOfPunches

    End Function


End Class
