' Records employee clock-in and clock-out punches as rows of the cPunch table and reads them back,
' using cSQL with lists of FieldValue column/value pairs for inserts and updates. A punch call
' first asks GetNextPunchState which action the employee's newest row calls for. ExecPunch then
' either inserts a new row with a TimeIN or updates that newest row's TimeOUT. Before storing,
' times may be moved toward the employee's schedule by GetTimeIn, GetTimeOUT or DetectForgotEntry,
' depending on employee flags or, under AutoSysDefault, on cSettings. Instance fields such as
' Details, CustomerID and PeriodID are written with the punch, so they must be set on the instance
' before Punch is called.
Imports Elrovo.DLL
''' <summary>
''' Instances serve both as one loaded row and as the object punching runs on; the punching methods
''' read this instance's own Details, CustomerID, PeriodID and ProjectID fields.
''' </summary>
Public Class cPunch
    Inherits hTime

    ''' <summary>
    ''' Requested change to a row's PaidYN flag for ApplyPaid: Notset and DoNothing both leave the
    ''' row untouched, Pay writes True and NotPaid writes False.
    ''' </summary>
    Enum ApplyPaidYN
        Notset
        Pay
        DoNothing
        NotPaid
    End Enum

    ''' <summary>
    ''' Requested change to a row's BilledYN flag for ApplyBilled, with the same Notset/DoNothing
    ''' handling as ApplyPaidYN.
    ''' </summary>
    Enum ApplyBilledYN
        Notset
        AsBilled
        DoNothing
        AsUnBilled
    End Enum
    Enum ShowPaidStatus
        All
        UnPaid
        Paid
    End Enum

    Enum ShowBilledStatus
        All
        UnBilled
        Billed
    End Enum


    ''' <summary>
    ''' From GetNextPunchState and Punch this names the action to take or taken (_IN means clock
    ''' in); from GetLastPunchState it describes the newest row instead (_IN means still open). _Out
    ''' is the enum default, value 0.
    ''' </summary>
    Enum PunchState
        _Out
        _IN
        _NoPunch
        _InPause
    End Enum
    Private mID As Integer
    Private mEmployeeID As Integer
    Private mTimeIN As DateTime
    Private mTimeOUT As DateTime
    Private mTimeWorked As TimeSpan
    Private mProjectID As Integer
    Private mProjectMasterID As Integer
    Private mDetails As String
    Private mPaidYN As Boolean
    Private mBilledYN As Boolean
    Private mCustomerID As Integer
    Private mPeriodID As Integer
    Private mPaused As Boolean
    Private mTerminalID As Integer
    Private mIsAlive As Boolean

    Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property

    Property EmployeeID() As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
        End Set
    End Property
    Property TimeIN() As DateTime
        Get
            Return mTimeIN
        End Get
        Set(ByVal value As DateTime)
            mTimeIN = value
        End Set
    End Property
    Property TimeOUT() As DateTime
        Get
            Return mTimeOUT
        End Get
        Set(ByVal value As DateTime)
            mTimeOUT = value
        End Set
    End Property

    ''' <summary>
    ''' Computed on every read as TimeOUT minus TimeIN, so it is only meaningful once both are set;
    ''' for example 08:00 to 16:30 gives 8.5 hours.
    ''' </summary>
    ReadOnly Property TimeWorked() As TimeSpan
        Get
            Dim output As New TimeSpan
            output = mTimeOUT.Subtract(TimeIN)
            Return output
        End Get
    End Property
    Property ProjectID() As Integer
        Get
            Return mProjectID
        End Get
        Set(ByVal value As Integer)
            mProjectID = value
        End Set
    End Property
    Property Details() As String
        Get
            Return mDetails
        End Get
        Set(ByVal value As String)
            mDetails = value
        End Set
    End Property

    Property PaidYN() As Boolean
        Get
            Return mPaidYN
        End Get
        Set(ByVal value As Boolean)
            mPaidYN = value
        End Set
    End Property

    Property ProjectMasterID() As Integer
        Get
            Return mProjectMasterID
        End Get
        Set(ByVal value As Integer)
            mProjectMasterID = value
        End Set
    End Property

    Property BilledYN() As Boolean
        Get
            Return mBilledYN
        End Get
        Set(ByVal value As Boolean)
            mBilledYN = value
        End Set
    End Property

    Property CustomerID() As Integer
        Get
            Return mCustomerID
        End Get
        Set(ByVal value As Integer)
            mCustomerID = value
        End Set
    End Property

    Property PeriodID() As Integer
        Get
            Return mPeriodID
        End Get
        Set(ByVal value As Integer)
            mPeriodID = value
        End Set
    End Property


    Property Paused() As Boolean
        Get
            Return mPaused
        End Get
        Set(ByVal value As Boolean)
            mPaused = value
        End Set
    End Property
    Property TerminalID() As Integer
        Get
            Return mTerminalID
        End Get
        Set(ByVal value As Integer)
            mTerminalID = value
        End Set
    End Property

    Property IsAlive() As Boolean
        Get
            Return mIsAlive
        End Get
        Set(ByVal value As Boolean)
            mIsAlive = value
        End Set
    End Property
    ''' <summary>
    ''' Saves the fields of Punch, or of this instance when none is given, to the cPunch table. An
    ''' ID of -1 inserts; any other ID updates that row. A new cPunch starts with ID 0, so callers
    ''' must set ID to -1 to get an insert.
    ''' </summary>
    Sub AlterPunch(Optional ByVal Punch As cPunch = Nothing)

        If Punch Is Nothing Then
            Punch = Me
        End If

        Dim Sql As New cSQL
        Sql.AutoConnect()

        Dim Saving As New List(Of FieldValue)

        Dim Employee As New FieldValue("EmployeeID", FieldValue.FieldTYPEOF.[Integer], Punch.EmployeeID, 0, False)
        Dim TimeIN As New FieldValue("TimeIN", FieldValue.FieldTYPEOF.[Date], Punch.TimeIN, 0, False)
        Dim TimeOUT As New FieldValue("TimeOUT", FieldValue.FieldTYPEOF.[Date], Punch.TimeOUT, 0, False)
        Dim Project As New FieldValue("ProjectID", FieldValue.FieldTYPEOF.[Integer], Punch.ProjectID, 0, False)
        Dim Detail As New FieldValue("Details", FieldValue.FieldTYPEOF.[String], Punch.Details, 0, False)
        Dim ProjMasterID As New FieldValue("ProjectMasterID", FieldValue.FieldTYPEOF.[Integer], Punch.ProjectMasterID, 0, False)
        Dim CustomerID As New FieldValue("CustomerID", FieldValue.FieldTYPEOF.[Integer], Punch.CustomerID, 0, False)
        Dim IsPaid As New FieldValue("PaidYN", FieldValue.FieldTYPEOF.[Boolean], Punch.PaidYN, 0, False)
        Dim IsBilled As New FieldValue("BilledYN", FieldValue.FieldTYPEOF.[Boolean], Punch.BilledYN, 0, False)
        Dim PeriodID As New FieldValue("PeriodID", FieldValue.FieldTYPEOF.[Integer], Punch.PeriodID, 0, False)
        Dim Paused As New FieldValue("Paused", FieldValue.FieldTYPEOF.[Boolean], Punch.Paused, 0, False)
        Dim TerminalID As New FieldValue("TerminalID", FieldValue.FieldTYPEOF.[Integer], Punch.TerminalID, 0, False)

        Saving.Add(Employee)
        Saving.Add(TimeIN)
        Saving.Add(TimeOUT)
        Saving.Add(Project)
        Saving.Add(CustomerID)
        Saving.Add(IsPaid)
        Saving.Add(IsBilled)
        Saving.Add(TerminalID)
        ' Details is only written when not Nothing, so an update without details keeps the stored
        ' text.
        If Not Detail.Value Is Nothing Then Saving.Add(Detail)
        If Not ProjMasterID.Value Is Nothing Then Saving.Add(ProjMasterID)
        Dim ID As New FieldValue("ID", FieldValue.FieldTYPEOF.[Integer], Punch.ID, 0, False)

        ' -1 is the same marker GetNextPunchState returns as LastID when an employee has no rows.
        If Punch.ID = -1 Then
            Sql.Insert("cPunch", Saving)
        Else

            Sql.Update("cPunch", Saving, ID)
        End If
    End Sub

    ''' <summary>
    ''' Loads the row with this ID into a new cPunch and returns it; the instance it is called on is
    ''' not changed. If no row matches, the returned punch keeps its defaults (ID 0, unset times).
    ''' </summary>
    Function GetPunch(ByVal ID As Integer) As cPunch

        Dim Sql As New cSQL
        Dim Fields As New List(Of String)
        Dim Punches As New cDataGrid
        Dim Punch As New cPunch
        Sql.AutoConnect()
        Fields.Add("ID")
        Fields.Add("TimeIn")
        Fields.Add("TimeOut")
        Fields.Add("ProjectID")
        Fields.Add("CustomerID")
        Fields.Add("PaidYN")
        Fields.Add("BilledYN")
        Fields.Add("Details")
        Fields.Add("ProjectMasterID")
        Fields.Add("PeriodID")
        Fields.Add("Paused")
        Fields.Add("TerminalID")


        Punches = Sql.SelectData("cPunch", Nothing, "Where ID=" & ID.ToString, False)

        For Each Row As cDataRow In Punches.GridOfData
            Punch.ID = Row.GetData("ID").Value
            Punch.TimeIN = Row.GetData("TimeIN").Value
            Punch.EmployeeID = Row.GetData("EmployeeID").Value
            Punch.TimeOUT = Row.GetData("TimeOUT").Value
            Punch.Details = Row.GetData("Details").Value
            Punch.PaidYN = Row.GetData("PaidYN").Value
            Punch.ProjectID = Row.GetData("ProjectID").Value
            Punch.ProjectMasterID = Row.GetData("ProjectMasterID").Value
            Punch.CustomerID = Row.GetData("CustomerID").Value
            Punch.BilledYN = Row.GetData("BilledYN").Value
            Punch.PeriodID = Row.GetData("PeriodID").Value
            Punch.Paused = Row.GetData("Paused").Value
            Punch.TerminalID = Row.GetData("TerminalID").Value
        Next



        Return Punch
    End Function

    ''' <summary>
    ''' Writes only the PaidYN column of row ID; for example ApplyPaid(42, ApplyPaidYN.Pay) sets
    ''' PaidYN True on row 42, while DoNothing or Notset returns before any connection is opened.
    ''' </summary>
    Sub ApplyPaid(ByVal ID As Integer, ByVal ApplyPaidYN As ApplyPaidYN)
        Dim Sql As New cSQL
        Dim Paying As Boolean

        If ApplyPaidYN = ApplyPaidYN.DoNothing Or ApplyPaidYN = ApplyPaidYN.Notset Then Exit Sub
        If ApplyPaidYN = ApplyPaidYN.NotPaid Then Paying = False
        If ApplyPaidYN = ApplyPaidYN.Pay Then Paying = True
        Sql.AutoConnect()
        Dim Saving As New List(Of FieldValue)
        Dim PayMe As New FieldValue("PaidYN", FieldValue.FieldTYPEOF.[Boolean], Paying, 0, False)
        Saving.Add(PayMe)
        Dim WhereID As New FieldValue("ID", FieldValue.FieldTYPEOF.[Integer], ID, 0, False)
        Sql.Update("cPunch", Saving, WhereID)
    End Sub
    ''' <summary>
    ''' Sets Paused on the single row with this ID; unlike ResetPause it touches no other rows of
    ''' the employee.
    ''' </summary>
    Sub SetInPause(ByVal ID As Integer, ByVal Value As Boolean)
        Dim Sql As New cSQL
        Sql.AutoConnect()
        Dim Saving As New List(Of FieldValue)
        Dim PauseMe As New FieldValue("Paused", FieldValue.FieldTYPEOF.[Boolean], Value, 0, False)
        Saving.Add(PauseMe)
        Dim WhereID As New FieldValue("ID", FieldValue.FieldTYPEOF.[Integer], ID, 0, False)
        Sql.Update("cPunch", Saving, WhereID)
    End Sub
    ''' <summary>
    ''' Billing counterpart of ApplyPaid: AsBilled writes True and AsUnBilled writes False to
    ''' BilledYN of row ID, and DoNothing or Notset exits before connecting.
    ''' </summary>
    Sub ApplyBilled(ByVal ID As Integer, ByVal ApplyBilledYN As ApplyBilledYN)

        Dim Sql As New cSQL
        Dim Billing As Boolean

        If ApplyBilledYN = ApplyBilledYN.DoNothing Or ApplyBilledYN = ApplyBilledYN.Notset Then Exit Sub
        If ApplyBilledYN = ApplyBilledYN.AsUnBilled Then Billing = False
        If ApplyBilledYN = ApplyBilledYN.AsBilled Then Billing = True
        Sql.AutoConnect()
        Dim Saving As New List(Of FieldValue)
        Dim BillMe As New FieldValue("BilledYN", FieldValue.FieldTYPEOF.[Boolean], Billing, 0, False)
        Saving.Add(BillMe)
        Dim WhereID As New FieldValue("ID", FieldValue.FieldTYPEOF.[Integer], ID, 0, False)
        Sql.Update("cPunch", Saving, WhereID)
    End Sub

    ''' <summary>
    ''' Adjusts a clock-in time to the employee's schedule for that calendar day. The time is kept
    ''' when the employee has AutoOFF or when this instance's own CustomerID or ProjectID field is
    ''' above zero; the ProjectID argument given to Punch is not consulted here.
    ''' </summary>
    Function GetTimeIn(ByVal Time As DateTime, ByVal EmployeeID As Integer) As DateTime

        Dim Emp As New cEmployee
        Dim Sch As New cSchedule
        Dim [Set] As New cSettings
        Dim SchItem As cScheduleItem

        'GET EMPLOYEE

        Emp.LoadEmployee(EmployeeID, True)

        If Emp.AutoOFF Or (mCustomerID > 0 Or mProjectID > 0) Then Return Time

        ' With AutoSysDefault, the employee's INfromSch and RemLate are replaced by the system
        ' settings for the rest of this call.
        If Emp.AutoSysDefault Then
            [Set].LoadSettings(Nothing)
            Emp.INfromSch = [Set].INfromSch
            Emp.RemLate = [Set].RemLate
        End If

        ' The loop below never tests INfromSch, so an employee with INfromSch False but RemLate
        ' above zero still goes through the schedule matching.
        If Emp.INfromSch = False And Emp.RemLate = 0 Then Return Time
        Sch.LoadSchedule(EmployeeID, New DateTime(Time.Year, Time.Month, Time.Day), New DateTime(Time.Year, Time.Month, Time.Day))

        ' If the employee has no schedule items that day, the schedule loaded for everyone is
        ' used; with neither, the time is kept.
        If Sch.Schedule.Count = 0 Then Sch.LoadScheduleForEveryOne(New DateTime(Time.Year, Time.Month, Time.Day), New DateTime(Time.Year, Time.Month, Time.Day))
        If Sch.Schedule.Count = 0 Then Return Time
        Dim tsDelta As New TimeSpan

        For Each SchItem In Sch.Schedule

            ' Early punch within 30 minutes of a shift start: the delta is then between 0 and 30
            ' minutes, so the time snaps to the start. Example: shift 09:00-17:00, punch 08:40
            ' gives a delta of 20 minutes and returns 09:00; a punch at 08:20 fails the 30-minute
            ' test and is kept.
            If Time < SchItem.TimeIN And Time < SchItem.TimeOut And Time.AddMinutes(30) > SchItem.TimeIN Then
                tsDelta = SchItem.TimeIN.Subtract(Time)
                If tsDelta.TotalMinutes > 00 And tsDelta.TotalMinutes < 50 Then
                    Return SchItem.TimeIN
                End If

                If tsDelta.TotalMinutes < 15 And Emp.RemLate > 0 Then
                    Time = Time.AddMinutes(Emp.RemLate)
                End If
            End If

            ' Punch after the shift start but before its end: the delta is negative, so it is
            ' under 15 and, when RemLate is above zero, RemLate minutes are added. Example: start
            ' 09:00, punch 09:05, RemLate 5 gives 09:10. Time changes in place, so later schedule
            ' items see the shifted value.
            If Time > SchItem.TimeIN And Time < SchItem.TimeOut And Time.AddMinutes(30) > SchItem.TimeIN Then
                tsDelta = SchItem.TimeIN.Subtract(Time)
                If tsDelta.TotalMinutes < 15 And Emp.RemLate > 0 Then
                    Time = Time.AddMinutes(Emp.RemLate)
                End If

            End If
        Next

        Return Time

    End Function


    ''' <summary>
    ''' Snaps a clock-out time back to a scheduled end when the punch falls less than 30 minutes
    ''' after it. It uses the same AutoOFF and instance CustomerID/ProjectID bypass as GetTimeIn;
    ''' under AutoSysDefault, OUTfromSch comes from the system settings.
    ''' </summary>
    Function GetTimeOUT(ByVal Time As DateTime, ByVal EmployeeID As Integer) As DateTime

        Dim Emp As New cEmployee
        Dim Sch As New cSchedule
        Dim [Set] As New cSettings
        Dim SchItem As cScheduleItem

        'GET EMPLOYEE

        Emp.LoadEmployee(EmployeeID, True)

        If Emp.AutoOFF Or (mCustomerID > 0 Or mProjectID > 0) Then Return Time

        If Emp.AutoSysDefault Then
            [Set].LoadSettings(Nothing)
            Emp.OUTfromSch = [Set].OUTfromSch
        End If
        If Emp.OUTfromSch = False Then Return Time
        Sch.LoadSchedule(EmployeeID, New DateTime(Time.Year, Time.Month, Time.Day), New DateTime(Time.Year, Time.Month, Time.Day))

        If Sch.Schedule.Count = 0 Then Sch.LoadScheduleForEveryOne(New DateTime(Time.Year, Time.Month, Time.Day), New DateTime(Time.Year, Time.Month, Time.Day))
        If Sch.Schedule.Count = 0 Then Return Time
        Dim tsDelta As New TimeSpan

        For Each SchItem In Sch.Schedule

            ' Example: shift ends 17:00 and the punch is 17:20; 16:50 is before 17:00 and the
            ' delta is -20 minutes, so 17:00 is returned. A punch at 17:40 fails the 30-minute
            ' test and is kept, as is any punch before the end.
            If Time > SchItem.TimeIN And Time > SchItem.TimeOut And Time.AddMinutes(-30) < SchItem.TimeOut Then
                tsDelta = SchItem.TimeOut.Subtract(Time)
                If tsDelta.TotalMinutes < 00 And tsDelta.TotalMinutes > -50 Then
                    Return SchItem.TimeOut
                End If

            End If
        Next

        Return Time

    End Function

    ''' <summary>
    ''' Overload that records no terminal (TerminalID 0).
    ''' </summary>
    Function Punch(ByVal EmployeeID As Integer, ByVal Time As DateTime, ByVal ProjectID As Integer, _
                   ByVal MasterProjectID As Integer, ByVal IsPause As Boolean) As PunchState
        Return Punch(EmployeeID, Time, ProjectID, MasterProjectID, IsPause, 0)

    End Function


    'Heart of punching
    Function Punch(ByVal EmployeeID As Integer, ByVal Time As DateTime, ByVal ProjectID As Integer, _
                   ByVal MasterProjectID As Integer, ByVal IsPause As Boolean, _
                                       ByVal TerminalID As Integer) As PunchState

        ' The state from GetNextPunchState picks the action and is also what the caller gets back;
        ' LastID receives the ID of the employee's newest row, or -1 when there is none.
        Dim LastID As Integer
        Dim NextPunchState As PunchState

        NextPunchState = GetNextPunchState(EmployeeID, LastID)
        ' Clocking in first clears Paused on the employee's rows and then inserts a new row.
        ' Clocking out updates row LastID; the terminal is only stored on clock-in, since the
        ' clock-out path does not write it.
        If NextPunchState = PunchState._IN Or NextPunchState = PunchState._NoPunch Then
            ResetPause(EmployeeID)
            ExecPunch(LastID, EmployeeID, Time, PunchState._IN, ProjectID, MasterProjectID, IsPause, TerminalID)
        Else
            ExecPunch(LastID, EmployeeID, Time, PunchState._Out, ProjectID, MasterProjectID, IsPause, -1)
        End If
        Return NextPunchState

    End Function

    ''' <summary>
    ''' Sets Paused False on every row whose EmployeeID matches, using EmployeeID as the match field
    ''' where other updates use ID.
    ''' </summary>
    Sub ResetPause(ByVal EmployeeID As Integer)

        Dim Sql As New cSQL
        Dim Saving As New List(Of FieldValue)
        Saving.Add(New FieldValue("Paused", FieldValue.FieldTYPEOF.[Boolean], False, 0, False))
        Sql.AutoConnect()
        Sql.Update("cPunch", Saving, New FieldValue("EmployeeID", FieldValue.FieldTYPEOF.[Integer], EmployeeID, 0, False))

    End Sub

    ''' <summary>
    ''' Overload that records terminal 0.
    ''' </summary>
    Private Sub ExecPunch(ByVal LastIDinSQL As Integer, ByVal EmployeeID As Integer, ByVal Time As Date, _
                          ByVal PunchHow As PunchState, ByVal ProjectID As Integer, ByVal ProjectMasterID As Integer, _
                          ByVal IsPause As Boolean)

        Call ExecPunch(LastIDinSQL, EmployeeID, Time, PunchHow, ProjectID, ProjectMasterID, IsPause, 0)
    End Sub
    ''' <summary>
    ''' Performs the write chosen by Punch. Clock-out updates Paused, Details and TimeOUT of row
    ''' LastIDinSQL. Clock-in inserts a row with TimeIN, employee, projects, terminal and this
    ''' instance's Details, CustomerID and PeriodID. Times are adjusted before either write.
    ''' </summary>
    Private Sub ExecPunch(ByVal LastIDinSQL As Integer, ByVal EmployeeID As Integer, ByVal Time As Date, _
                          ByVal PunchHow As PunchState, ByVal ProjectID As Integer, ByVal ProjectMasterID As Integer, _
                          ByVal IsPause As Boolean, ByVal TerminalID As Integer)


        Dim Sql As New cSQL
        Dim pTypeTime As String

        Dim Saving As New List(Of FieldValue)

        Sql.AutoConnect()

        If PunchHow = PunchState._IN Then
            pTypeTime = "TimeIN"
        Else
            pTypeTime = "TimeOUT"
        End If
        Dim Pause As New FieldValue("Paused", FieldValue.FieldTYPEOF.[Boolean], IsPause, 0, False)
        ' Details comes from this instance rather than a parameter, so it must be set before Punch
        ' is called.
        Dim Desc As New FieldValue("Details", FieldValue.FieldTYPEOF.[String], mDetails, 0, False)
        Dim WhereID As New FieldValue("ID", FieldValue.FieldTYPEOF.[Integer], LastIDinSQL, 0, False)

        Saving.Add(Pause)
        Saving.Add(Desc)

        If PunchHow = PunchState._Out Then

            Dim LastPunch As New cPunch
            LastPunch = LastPunch.GetPunch(LastIDinSQL)
            ' A punch open for more than 8 hours is handed to DetectForgotEntry. Example: in at
            ' 08:00 and out at 17:30; 16:00 is before 17:30, so DetectForgotEntry picks the time,
            ' while an out at 15:00 goes through GetTimeOUT.
            If LastPunch.TimeIN.AddHours(8) < Time Then

                Time = DetectForgotEntry(LastPunch, Time)
            Else

                Time = GetTimeOUT(Time, EmployeeID)
                ' Keeps TimeOUT from landing before TimeIN after schedule snapping, which would
                ' make TimeWorked negative.
                If LastPunch.TimeIN > Time Then Time = LastPunch.TimeIN

            End If

            Dim Stamp As New FieldValue(pTypeTime, FieldValue.FieldTYPEOF.[Date], Time, 0, False)
            Saving.Add(Stamp)
            Sql.Update("cPunch", Saving, WhereID)
        ElseIf PunchHow = PunchState._IN Then

            ' The adjusted clock-in time is what gets stored; the raw Time is not kept.
            Time = GetTimeIn(Time, EmployeeID)

            Dim Employee As New FieldValue("EmployeeID", FieldValue.FieldTYPEOF.[Integer], EmployeeID, 0, False)
            Dim Project As New FieldValue("ProjectID", FieldValue.FieldTYPEOF.[Integer], ProjectID, 0, False)
            Dim MasterProject As New FieldValue("ProjectMasterID", FieldValue.FieldTYPEOF.[Integer], ProjectMasterID, 0, False)
            Dim Customer As New FieldValue("CustomerID", FieldValue.FieldTYPEOF.[Integer], mCustomerID, 0, False)
            Dim PeriodID As New FieldValue("PeriodID", FieldValue.FieldTYPEOF.[Integer], mPeriodID, 0, False)
            Dim Paused As New FieldValue("Paused", FieldValue.FieldTYPEOF.[Boolean], IsPause, 0, False)
            Dim NewTime As New FieldValue(pTypeTime, FieldValue.FieldTYPEOF.[Date], Time, 0, False)
            Dim TerminalID1 As New FieldValue("TerminalID", FieldValue.FieldTYPEOF.[Integer], TerminalID, 0, False)

            Dim SavingIN As New List(Of FieldValue)
            SavingIN.Add(Employee)
            SavingIN.Add(NewTime)
            SavingIN.Add(Project)
            SavingIN.Add(Desc)
            SavingIN.Add(MasterProject)
            SavingIN.Add(Customer)
            SavingIN.Add(PeriodID)
            SavingIN.Add(Paused)
            SavingIN.Add(TerminalID1)


            Sql.Insert("cPunch", SavingIN)

        End If


    End Sub

    ''' <summary>
    ''' Chooses the clock-out time for a punch open over 8 hours. With OverflowAutoOut (from the
    ''' employee or, under AutoSysDefault, the settings), the last scheduled end for the TimeIN day
    ''' is used unless it falls before TimeIN, in which case the actual time stays. Example: in
    ''' 08:00, last scheduled out 16:00, punch 23:00 returns 16:00.
    ''' </summary>
    Function DetectForgotEntry(ByRef rPunch As cPunch, ByVal usingTime As DateTime) As DateTime

        Dim Sch As New cSchedule
        Dim Emp As New cEmployee
        Dim [Set] As New cSettings


        Emp.LoadEmployee(rPunch.EmployeeID, True)
        If Emp.AutoOFF Then Return usingTime

        If Emp.AutoSysDefault Then
            [Set].LoadSettings(Nothing)
            Emp.OverflowAutoOut = [Set].OverflowAutoOut

        End If

        If Emp.OverflowAutoOut Then
            ' rPunch is changed as well, but only in memory; ExecPunch stores the returned time,
            ' not rPunch.
            rPunch.TimeOUT = Sch.GetLastTimeOUT(New DateTime(rPunch.TimeIN.Year, rPunch.TimeIN.Month, rPunch.TimeIN.Day), rPunch.EmployeeID, rPunch.TimeIN)
            If rPunch.TimeOUT < rPunch.TimeIN Then
                rPunch.TimeOUT = usingTime
            Else
                usingTime = rPunch.TimeOUT
            End If
        End If

        Return usingTime

    End Function

    ''' <summary>
    ''' Simplest entry point: no project, no master project, not a pause, terminal 0.
    ''' </summary>
    Public Function Punch(ByVal EmployeeID As Integer, ByVal Time As DateTime) As PunchState

        Return Punch(EmployeeID, Time, 0, 0, False)

    End Function


    ''' <summary>
    ''' Decides the next action from the employee's newest row (highest ID). No row gives _NoPunch
    ''' with LastID -1. A TimeOUT year below 1900 means the row is still open and gives _Out. Both
    ''' years above 1900 means closed and gives _IN, as does every other combination.
    ''' </summary>
    Public Function GetNextPunchState(ByVal EmployeeID As Integer, Optional ByRef LastID As Integer = 0) As PunchState

        Dim Sql As New cSQL
        Dim Fields As New List(Of String)
        Dim Punches As New cDataGrid
        Dim LastPunch As New cDataRow
        Sql.AutoConnect()
        Dim aInTime As DateTime
        Dim aOutTime As DateTime

        Fields.Add("ID")
        Fields.Add("EmployeeID")
        Fields.Add("TimeIN")
        Fields.Add("TimeOUT")
        Punches = Sql.SelectData("cPunch", Nothing, "WHERE EmployeeID=" & EmployeeID & " ORDER BY ID DESC", True)
        LastPunch = Punches.GetRow(0)

        If LastPunch Is Nothing Then
            LastID = -1
        Else
            LastID = LastPunch.GetData("ID").Value
        End If

        If Not LastPunch Is Nothing Then
            aInTime = LastPunch.GetData("TimeIN").Value
            aInTime = New DateTime(aInTime.Ticks)
            aOutTime = LastPunch.GetData("TimeOUT").Value
            aOutTime = New DateTime(aOutTime.Ticks)
        Else
            Return PunchState._NoPunch
        End If

        ' An empty row counts as nothing open, so the employee clocks in.
        If LastPunch.DataRow.Count = 0 Then
            Return PunchState._IN
        End If

        If aInTime.Year > 1900 And aOutTime.Year > 1900 Then
            Return PunchState._IN
        End If


        If aOutTime.Year < 1900 Then
            Return PunchState._Out
        Else
            Return PunchState._IN
        End If

    End Function


    ''' <summary>
    ''' Deletes the row whose ID equals Punch.ID; the other fields of Punch are ignored.
    ''' </summary>
    Sub Delete(ByVal Punch As cPunch)
        Dim Sql As New cSQL
        Sql.AutoConnect()
        Sql.Delete("cPunch", Punch.ID)
    End Sub
    ''' <summary>
    ''' Reports this instance's own state without touching the database. Paused wins over the times;
    ''' TimeIN with Ticks 0 gives _Out and TimeOUT with Ticks 0 gives _IN. With both times set no
    ''' branch runs and the function returns the enum default, _Out.
    ''' </summary>
    Function GetLastPunchState() As PunchState
        If mPaused = True Then
            GetLastPunchState = PunchState._InPause
        ElseIf mTimeIN.Ticks = 0 Then
            GetLastPunchState = PunchState._Out
        ElseIf mTimeOUT.Ticks = 0 Then
            GetLastPunchState = PunchState._IN
        End If
    End Function

    ''' <summary>
    ''' Database counterpart of the parameterless overload: it reports the state of the employee's
    ''' newest row rather than the next action, so an open row gives _IN here but _Out from
    ''' GetNextPunchState.
    ''' </summary>
    Public Function GetLastPunchState(ByVal EmployeeID As Integer) As PunchState

        Dim Sql As New cSQL
        Dim Fields As New List(Of String)
        Dim Punches As New cDataGrid
        Dim LastPunch As New cDataRow
        Sql.AutoConnect()
        Dim aInTime As DateTime
        Dim aOutTime As DateTime

        Fields.Add("ID")
        Fields.Add("EmployeeID")
        Fields.Add("TimeIN")
        Fields.Add("TimeOUT")
        Fields.Add("Paused")
        Punches = Sql.SelectData("cPunch", Nothing, "WHERE EmployeeID=" & EmployeeID & " ORDER BY ID DESC", False)
        LastPunch = Punches.GetRow(0)
        If LastPunch Is Nothing Then
            Return PunchState._NoPunch
        Else
            aInTime = LastPunch.GetData("TimeIN").Value
            aInTime = New DateTime(aInTime.Ticks)
            aOutTime = LastPunch.GetData("TimeOUT").Value
            aOutTime = New DateTime(aOutTime.Ticks)
        End If

        If LastPunch.DataRow.Count = 0 Then
            Return PunchState._NoPunch
        End If

        ' Paused is checked before the times, so a paused open row reports _InPause rather than
        ' _IN.
        If LastPunch.GetData("Paused").Value = True Then
            Return PunchState._InPause
        End If


        ' When neither test matches, for example TimeOUT in 1900 or later but TimeIN earlier, the
        ' function ends without Return and yields _Out, the enum default.
        If aInTime.Year > 1900 And aOutTime.Year > 1900 Then
            Return PunchState._Out
        End If


        If aOutTime.Year < 1900 Then
            Return PunchState._IN
        End If


    End Function
End Class
