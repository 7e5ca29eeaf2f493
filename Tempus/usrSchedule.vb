''' <summary>
''' Lets a user edit work schedules for one employee or for all employees, either as a default week
''' or as a calendar month of day elements. ShowSchedule draws one usrScheduleElement per day into
''' pnlSchedule and routes each element's ClickToChange to ChangeSequence. ChangeSequence records
''' the chosen day in mSelectedWeekDay or mSelectedDate, fills dtgInOut with that day's in/out times
''' and updates the weekly total. btnSave_Click reads the same fields to write every grid row back
''' as a cScheduleItem, then reloads the day. The copy, paste and delete menus share mSeq and reuse
''' btnSave_Click, and the month and year handlers attached in New redraw the calendar.
''' </summary>
Public Class usrSchedule
    ''' <summary>
    ''' Filled by LoadEmployees in the same order as cmbEmployee's items, so a combo SelectedIndex
    ''' is used directly as an index into this list.
    ''' </summary>
    Private mListEmp As New List(Of cEmployee)
    ''' <summary>
    ''' Current employee; Nothing when no one is chosen or in all-employees mode, in which case
    ''' loads and saves use the employee ID -1.
    ''' </summary>
    Private mEmployee As cEmployee
    Private mSchedule As New cSchedule
    ''' <summary>
    ''' Date of the selected day in month view; only ChangeSequence sets it. A value of zero ticks
    ''' together with mSelectedWeekDay = 0 means no day was picked, and save then does nothing.
    ''' </summary>
    Private mSelectedDate As Date
    ''' <summary>
    ''' Holds only the element most recently built by ShowSchedule; each element's event is wired
    ''' separately with AddHandler.
    ''' </summary>
    Private WithEvents mScheduleElement As usrScheduleElement
    ''' <summary>
    ''' Element whose sequences are shown in the grid; save, holiday editing and the weekly total
    ''' all act on it.
    ''' </summary>
    Private mInstance As usrScheduleElement
    ''' <summary>
    ''' Element currently highlighted; ShowSchedule resets it to Nothing because its elements are
    ''' discarded on each redraw.
    ''' </summary>
    Private mSelectedInstance As usrScheduleElement
    ''' <summary>
    ''' 1 to 7 when a default-week element is selected, 0 for a dated day; a nonzero value makes
    ''' save reload the default items.
    ''' </summary>
    Private mSelectedWeekDay As Integer = 0
    ''' <summary>
    ''' First day of the month on screen; ShowSchedule sets it and the month links shift it by one
    ''' month.
    ''' </summary>
    Private mCurrentMonthView As Date

    Private mTools As New cTools
    Private mNextMonth As Date = Nothing
    Private mLastMonth As Date = Nothing

    ''' <summary>
    ''' Copy buffer of alternating strings: each even index holds an in time and the next index
    ''' holds its out time.
    ''' </summary>
    Private mSeq As New List(Of String)

    Public Sub New()
        InitializeComponent()
        ' These handlers are attached after InitializeComponent, so values set while the designer
        ' builds the control trigger no redraw. From here on, every year or month change reaches
        ' the handlers at the end of the class.
        AddHandler numYear.ValueChanged, AddressOf numYear_ValueChanged
        AddHandler cmbMonth.SelectedIndexChanged, AddressOf cmbMonth_SelectedIndexChanged
    End Sub

    'Private Method
#Region "Private Method"
    ''' <summary>
    ''' Repainted through picTitle.Refresh in ShowSchedule and SetNewEmployee, so the title follows
    ''' mEmployee, or shows no name when it is Nothing.
    ''' </summary>
    Private Sub picTitle_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim ltools As New cTools
        If mEmployee Is Nothing Then
            ltools.DrawText(e, "Horaire", 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold Or FontStyle.Italic)
        Else
            ltools.DrawText(e, "Horaire (" & mEmployee.FirstName & " " & mEmployee.LastName & ")", 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold Or FontStyle.Italic)
        End If

    End Sub

    Private Sub usrSchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Add all employees to list
        LoadEmployees()

        'Change Numeric updown to current month 
        numYear.Value = (Now.Year)
        ' Month returns 1 to 12 and the combo is indexed from 0, so March becomes index 2. Both
        ' assignments raise the change handlers, which only redraw in month view when an employee
        ' or chkAll is set.
        cmbMonth.SelectedIndex = Month(Now) - 1

    End Sub

    Private Sub LoadEmployees()
        Dim Emp As New cEmployee
        mListEmp = Emp.LoadEmployees(False, True, False, "", "")

        cmbEmployee.Items.Clear()
        For Each elem As cEmployee In mListEmp
            ' Each item reads "First Last {Badge}", added in list order to keep combo and list
            ' indexes aligned.
            cmbEmployee.Items.Add(elem.FirstName & " " & elem.LastName & " {" & elem.Badge & "}")
        Next

    End Sub

    Private Sub btnSelectByBadge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectByBadge.Click

        mEmployee = Nothing
        ' Every employee is checked, so if badges repeat, the last match ends up selected.
        For Each elem As cEmployee In mListEmp
            If elem.Badge = txtBadge.Text Then
                ' Setting SelectedIndex raises cmbEmployee_SelectedIndexChanged, which sets
                ' mEmployee and redraws the schedule before the loop continues.
                cmbEmployee.SelectedIndex = mListEmp.IndexOf(elem)
                mEmployee = New cEmployee
                mEmployee = elem
            End If
        Next

        ' With no match, the employee still shown in the combo stays selected.
        If mEmployee Is Nothing And cmbEmployee.SelectedIndex >= 0 Then
            mEmployee = mListEmp(cmbEmployee.SelectedIndex)
        End If

    End Sub

    Private Sub cmbEmployee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEmployee.SelectedIndexChanged

        ' Index -1 also comes from chkAll_CheckedChanged clearing the combo; since chkAll is
        ' checked then, the panel is left for the all-employees drawing that follows.
        If cmbEmployee.SelectedIndex = -1 Then
            If chkAll.Checked = False Then
                pnlSchedule.Controls.Clear()
            End If

        Else

            mEmployee = New cEmployee
            mEmployee = mListEmp(cmbEmployee.SelectedIndex)

            ShowSchedule()

        End If

    End Sub

    ''' <summary>
    ''' Runs when any day element raises ClickToChange. A default element stores its weekday; a
    ''' dated element stores its date and sets the weekday to 0, which is what save uses to tell the
    ''' two apart.
    ''' </summary>
    Private Sub ChangeSequence(ByVal sender As usrScheduleElement)

        'Init object
        If sender.IsDefault Then
            mSelectedWeekDay = sender.WeekDayInt
        Else
            mSelectedWeekDay = 0
            mSelectedDate = sender.DateSch
        End If

        mInstance = sender

        ' Copy and delete are only offered when the day already has sequences.
        If (mInstance.SequenceList.count = 0) Then
            CopierLesSéquencesToolStripMenuItem.Enabled = False
            SupprimerLesSéquencesToolStripMenuItem.Enabled = False

        Else
            CopierLesSéquencesToolStripMenuItem.Enabled = True
            SupprimerLesSéquencesToolStripMenuItem.Enabled = True
        End If

        ShowSequence(mInstance.SequenceList)

        ' Removes the highlight from the previously chosen element before marking the new one.
        If mSelectedInstance Is Nothing = False Then
            mSelectedInstance.Selected = False

        End If

        'Modified selection
        mInstance.Selected = True
        mSelectedInstance = mInstance

        dtgInOut.Enabled = True
        btnAdd.Enabled = True
        btnDelete.Enabled = False
        btnSave.Enabled = True
        btnHoliday.Enabled = True

        ' Holidays apply to dated days only, so the holiday button stays off in default-week mode.
        If optDefault.Checked Then
            btnHoliday.Enabled = False
        Else
            If mSelectedInstance.IsHoliday Then
                chkHoliday.Checked = mSelectedInstance.IsHoliday
                txtHolidayText.Text = mSelectedInstance.Holiday.Details
            Else
                chkHoliday.Checked = mSelectedInstance.IsHoliday
                txtHolidayText.Text = String.Empty
            End If
            btnHoliday.Enabled = True

        End If

        GetTotalWorkPerson(mInstance.DateSch)

    End Sub

    Private Sub ShowSequence(ByVal Sequences As List(Of cScheduleItem))

        ' Each row shows times as HH:mm, so 8:05 becomes "08:05". The Tag keeps the item ID, so
        ' save can update the existing record instead of adding a new one.
        dtgInOut.Rows.Clear()

        For Each elem As cScheduleItem In Sequences
            dtgInOut.Rows.Add()
            dtgInOut.Rows(dtgInOut.Rows.Count - 1).Cells(0).Value = elem.TimeIN.Hour.ToString.PadLeft(2, "0") & ":" & elem.TimeIN.Minute.ToString.PadLeft(2, "0")
            dtgInOut.Rows(dtgInOut.Rows.Count - 1).Cells(1).Value = elem.TimeOut.Hour.ToString.PadLeft(2, "0") & ":" & elem.TimeOut.Minute.ToString.PadLeft(2, "0")
            dtgInOut.Rows(dtgInOut.Rows.Count - 1).Tag = elem.ID
        Next

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click


        Dim EmpID As Integer
        If mEmployee Is Nothing Then
            EmpID = -1
        Else
            EmpID = mEmployee.ID
        End If


        Try

            ' Neither a day nor a weekday has been picked yet, so there is nothing to attach rows
            ' to.
            If mSelectedDate.Ticks = 0 And mSelectedWeekDay = 0 Then
                Exit Sub
            End If

            For Each row As DataGridViewRow In dtgInOut.Rows

                ' New rows with an empty in time are skipped. An emptied row that has a stored ID
                ' is still saved, with both times set to midnight below.
                If Not (row.Cells(0).Value <> "" Or row.Tag > 0) Then
                    Continue For
                End If
                Dim mSchCls As New cScheduleItem

                mSchCls.ID = row.Tag

                mSchCls.EmployeeID = EmpID
                If mEmployee Is Nothing = False Then
                    mSchCls.DeptID = mEmployee.DeptID
                End If

                If optDefault.Checked Then
                    mSchCls.IsDefault = True
                    ' Stored weekdays run from 0 to 6 while elements use 1 to 7, so the Monday
                    ' element (2) is saved as 1.
                    mSchCls.WeekDay = mSelectedWeekDay - 1
                    ' Default items carry the fixed date 1900-01-01, and their times are built on
                    ' that same date.
                    mSchCls.DateSch = #1/1/1900#
                Else
                    mSchCls.IsDefault = False
                    mSchCls.DateSch = mSelectedDate
                End If


                If row.Cells(0).Value = "" Then
                    mSchCls.TimeIN = #12:00:00 AM#
                    mSchCls.TimeOut = #12:00:00 AM#
                Else
                    If mSchCls.IsDefault Then
                        ' ".", "h" and "-" are turned into ":" before parsing, so "8h30" and
                        ' "8.30" both read as 08:30. A value that still fails to parse throws into
                        ' the Catch, and rows before it are already saved.
                        Dim dateTmp1 As Date = Date.Parse(Replace(Replace(Replace(row.Cells(0).Value, ".", ":"), "h", ":"), "-", ":"))
                        mSchCls.TimeIN = #1/1/1900# + New TimeSpan(dateTmp1.Hour, dateTmp1.Minute, dateTmp1.Second)
                        dateTmp1 = Date.Parse(Replace(Replace(Replace(row.Cells(1).Value, ".", ":"), "h", ":"), "-", ":"))
                        mSchCls.TimeOut = #1/1/1900# + New TimeSpan(dateTmp1.Hour, dateTmp1.Minute, dateTmp1.Second)

                    Else

                        Dim dateTmp1 As Date = Date.Parse(Replace(Replace(Replace(row.Cells(0).Value, ".", ":"), "h", ":"), "-", ":"))

                        ' For a dated day, only the time of day is taken from the cell; year,
                        ' month and day come from mSelectedDate.
                        mSchCls.TimeIN = New Date(mSelectedDate.Year, mSelectedDate.Month, mSelectedDate.Day, dateTmp1.Hour, dateTmp1.Minute, dateTmp1.Second)
                        dateTmp1 = Date.Parse(Replace(Replace(Replace(row.Cells(1).Value, ".", ":"), "h", ":"), "-", ":"))
                        mSchCls.TimeOut = New Date(mSelectedDate.Year, mSelectedDate.Month, mSelectedDate.Day, dateTmp1.Hour, dateTmp1.Minute, dateTmp1.Second)

                    End If
                End If

                mSchCls.SaveScheduleItem()

            Next

            Dim mCls As New cScheduleItem
            ' The day is reloaded from storage so that newly saved rows get their IDs in the row
            ' Tags; the selected weekday decides between default and dated loaders.
            If mSelectedWeekDay > 0 Then
                If EmpID = -1 Then
                    mInstance.SequenceList = mCls.LoadScheduleItemsDefaultForAllEmployees(mSelectedWeekDay - 1)
                Else
                    mInstance.SequenceList = mCls.LoadScheduleItemsDefault(EmpID, mSelectedWeekDay - 1)
                End If
            Else
                If EmpID = -1 Then
                    mInstance.SequenceList = mCls.LoadScheduleItemsForAllEmployees(mSelectedDate, mSelectedDate, False)
                Else

                    mInstance.SequenceList = mCls.LoadScheduleItems(EmpID, mSelectedDate, mSelectedDate)
                End If

            End If
            ShowSequence(mInstance.SequenceList)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Horaire")
        End Try

        ' Outside the Try, so the total refreshes even after an error; the early Exit Sub above
        ' skips it.
        GetTotalWorkPerson(mInstance.DateSch)

    End Sub

    Private Sub GetTotalWorkPerson(ByVal DateSelected As Date)

        ' Only computed for a single employee; this path reads mEmployee.ID, so it needs an
        ' employee to be selected.
        If chkAll.Checked = False Then

            Dim mCls As New cScheduleItem
            Dim Span As New TimeSpan
            Span = New TimeSpan

            Span = mCls.GetPersonHoursThisWeek(mEmployee.ID, DateSelected, optDefault.Checked)

            ' Whole days are folded into hours, so 1 day 3 h 5 min shows as "27h05".
            lblTotal.Text = (Span.Days * 24 + Span.Hours).ToString & "h" & Span.Minutes.ToString.PadLeft(2, "0")
        Else
            lblTotal.Text = ""
        End If

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        dtgInOut.Rows.Add()
        ' The new row has an empty in time and no Tag, so save ignores it until a time is typed.
        dtgInOut.Rows(dtgInOut.RowCount - 1).Cells(0).Value = ""

    End Sub

    Private Sub dtgInOut_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgInOut.CellContentClick

    End Sub

    Private Sub dtgInOut_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgInOut.KeyUp

    End Sub

    Private Sub dtgInOut_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dtgInOut.RowEnter
        btnDelete.Enabled = True
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Cells are blanked rather than rows removed, so a stored row keeps its ID and is written
        ' with midnight times on the next save.
        If dtgInOut.SelectedCells.Count = 0 Then Exit Sub

        For i = 0 To dtgInOut.SelectedCells.Count - 1
            dtgInOut.Rows(dtgInOut.SelectedCells(i).RowIndex).Cells(0).Value = ""
            dtgInOut.Rows(dtgInOut.SelectedCells(i).RowIndex).Cells(1).Value = ""
        Next

    End Sub


#End Region

    ''' <summary>
    ''' Handles Click of both option buttons. Month view enables the month and year pickers; default
    ''' view disables them and redraws through chkAll_CheckedChanged, so the current all-employees
    ''' state is respected.
    ''' </summary>
    Private Sub optDetailed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDetailed.Click, optDefault.Click

        If optDetailed.Checked Then
            cmbMonth.Enabled = True
            numYear.Enabled = True

            SetDTG(False)

            If mEmployee Is Nothing Then
                pnlSchedule.Controls.Clear()
                btnShowGDI.Enabled = False
                btnPrint.Enabled = False
            Else
                ShowSchedule()
            End If

        Else
            cmbMonth.Enabled = False
            numYear.Enabled = False
            chkAll_CheckedChanged(sender, e)
            SetDTG(False)

        End If

    End Sub

    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged

        ' Pending window messages are processed before the checkbox state is acted on.
        Application.DoEvents()

        If chkAll.Checked Then
            mEmployee = Nothing
            ' This raises cmbEmployee_SelectedIndexChanged with index -1, which keeps the panel
            ' because chkAll is already checked, and ShowSchedule then draws all employees.
            cmbEmployee.SelectedIndex = -1
            SetForm(False)
            SetDTG(False)

            ShowSchedule()
        Else
            SetForm(True)

            ' With no employee left to show, the panel and report buttons are cleared instead of
            ' drawing.
            If mEmployee Is Nothing = True Then
                pnlSchedule.Controls.Clear()
                btnShowGDI.Enabled = False
                btnPrint.Enabled = False
                SetDTG(False)
            Else
                ShowSchedule()
                SetDTG(True)
            End If


        End If

    End Sub

    Private Sub SetForm(ByVal Enabled As Boolean)

        lblBadge.Enabled = Enabled
        txtBadge.Enabled = Enabled
        btnSelectByBadge.Enabled = Enabled
        lblEmployee.Enabled = Enabled
        cmbEmployee.Enabled = Enabled

    End Sub

    ''' <summary>
    ''' Clears the grid as well, so unsaved edits in dtgInOut are lost whenever the editing area is
    ''' toggled.
    ''' </summary>
    Private Sub SetDTG(ByVal Enabled As Boolean)
        dtgInOut.Rows.Clear()
        dtgInOut.Enabled = Enabled
        btnAdd.Enabled = Enabled
        btnDelete.Enabled = Enabled
        btnSave.Enabled = Enabled
        btnHoliday.Enabled = Enabled
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' The report covers the month chosen in the pickers, starting on its first day, in default
        ' or detailed mode; mEmployee is Nothing in all-employees mode.
        Dim lSched As New cScheduleReport(mEmployee, New Date(numYear.Value, cmbMonth.SelectedIndex + 1, 1), optDefault.Checked)
        lSched.PrintSchedule()

    End Sub

    Private Sub btnShowGDI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowGDI.Click

        Dim lSched As New cScheduleReport(mEmployee, New Date(numYear.Value, cmbMonth.SelectedIndex + 1, 1), optDefault.Checked)
        lSched.ShowSchedule()

    End Sub

    Private Sub optDefault_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDefault.CheckedChanged

    End Sub

    Private Sub grpFields_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpFields.Enter

    End Sub

    Public Sub SetNewEmployee(ByVal ID As Integer)

        For Each elem As cEmployee In mListEmp
            If elem.ID = ID Then
                ' Selecting by index raises the combo handler, which loads and draws that
                ' employee; an unknown ID leaves the selection unchanged.
                cmbEmployee.SelectedIndex = mListEmp.IndexOf(elem)
            End If
        Next

        picTitle.Refresh()

    End Sub

    Private Sub btnPrintScheduleForAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowScheduleForAll.Click

        'copié collé d'un btn précédent

        Dim Sch As New cSchedule
        ' Covers the current week from Sunday to the next Sunday: on a Wednesday (DayOfWeek 3) the
        ' start is 3 days back and the end 4 days ahead. Both ends keep the current time of day.
        Sch.LoadScheduleForEveryOne(Now.AddDays(0 - Now.DayOfWeek), Now.AddDays(7 - Now.DayOfWeek))

        Dim schReportGlobal As New cScheduleReportGlobal(Sch, Now.AddDays(0 - Now.DayOfWeek))
        schReportGlobal.ShowSchedule(False)

    End Sub

    Private Sub btnHolidayOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHolidayOK.Click
        Dim mHol As cHoliday
        ' An existing holiday record is edited in place; otherwise a fresh one is started.
        If mInstance.IsHoliday = False Then
            mHol = New cHoliday

        Else
            mHol = mInstance.Holiday
        End If

        If chkHoliday.Checked = False Then
            ' Unchecking zeroes the date, which selects the delete branch below when the record
            ' has a positive ID.
            mHol.Day = 0
            mHol.Month = 0
            mHol.Year = 0
            mHol.Details = String.Empty
        Else

            mHol.ID = mInstance.Holiday.ID
            mHol.Day = mInstance.DateSch.Day
            mHol.Month = mInstance.DateSch.Month
            mHol.Year = mInstance.DateSch.Year
            mHol.Details = txtHolidayText.Text


            mInstance.Holiday = mHol
            mInstance.Holiday.ID = mHol.ID
            mInstance.Holiday.Day = mHol.Day
            mInstance.Holiday.Month = mHol.Month
            mInstance.Holiday.Year = mHol.Year
            mInstance.Holiday.Details = mHol.Details
        End If
        mInstance.IsHoliday = chkHoliday.Checked

        ' A holiday with a date is saved as an update; a cleared one with a stored ID is deleted.
        If (mHol.Day > 0 And mHol.ID >= 0) Then
            mHol.Save(False) 'update
        ElseIf (mHol.Day = 0 And mHol.ID > 0) Then
            mHol.Save(True) 'delete
        End If


        grpHoliday.Visible = False

        Dim tHol As New cHoliday

        ' The year's holidays are reloaded so the element shows the saved state.
        mInstance.RefreshHoliday(tHol.GetHolidays(mInstance.DateSch.Year))
    End Sub

    Private Sub btnHoliday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHoliday.Click
        ' Shows the holiday panel; btnHolidayOK_Click hides it again.
        grpHoliday.Visible = True
    End Sub

    Private Sub btnPrintScheduleForall_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintScheduleForall.Click
        'copié collé d'un btn précédent

        Dim Sch As New cSchedule
        Sch.LoadScheduleForEveryOne(Now.AddDays(0 - Now.DayOfWeek), Now.AddDays(7 - Now.DayOfWeek))

        Dim schReportGlobal As New cScheduleReportGlobal(Sch, Now.AddDays(0 - Now.DayOfWeek))
        schReportGlobal.ShowSchedule(True)

    End Sub

    Private Sub lnkLastMonth_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkLastMonth.LinkClicked


        ' AddMonths handles the year change, so going back from January lands on December of the
        ' previous year.
        mCurrentMonthView = mCurrentMonthView.AddMonths(-1)
        NavigateMonths()
    End Sub

    Private Sub lnkNextMonth_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNextMonth.LinkClicked


        mCurrentMonthView = mCurrentMonthView.AddMonths(1)
        NavigateMonths()
    End Sub

    Private Sub NavigateMonths()
        ' These assignments raise the month and year change handlers attached in New.
        ' The month handler's redraw resets mCurrentMonthView with the old year, so the year is
        ' read before the month is set.
        Dim lYear As Integer = mCurrentMonthView.Year
        cmbMonth.SelectedIndex = mCurrentMonthView.Month - 1
        numYear.Value = lYear
    End Sub

    Private Sub CopierLesSéquencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierLesSéquencesToolStripMenuItem.Click

        mSeq = New List(Of String)


        Dim hasSelectedCell As Boolean = False
        For x = 0 To dtgInOut.Rows.Count - 1

            ' Only rows with both the in and out cells selected are copied.
            If (dtgInOut.Rows(x).Cells(0).Selected And dtgInOut.Rows(x).Cells(1).Selected) Then
                mSeq.Add(dtgInOut.Rows(x).Cells(0).Value)
                mSeq.Add(dtgInOut.Rows(x).Cells(1).Value)
                hasSelectedCell = True

            End If
        Next

        ' With no fully selected row, every row is copied, blank ones included.
        If hasSelectedCell = False Then
            For x = 0 To dtgInOut.Rows.Count - 1
                mSeq.Add(dtgInOut.Rows(x).Cells(0).Value)
                mSeq.Add(dtgInOut.Rows(x).Cells(1).Value)

            Next
        End If

        CollerLesSéquencesToolStripMenuItem.Enabled = True

    End Sub

    Private Sub CollerLesSéquencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollerLesSéquencesToolStripMenuItem.Click

        Dim hasInitialEntry As Boolean = False

        ' An empty grid means the pasted sequences are the day's only entries, so they are saved
        ' right away.
        If dtgInOut.Rows.Count = 0 Then hasInitialEntry = True

        For x = 0 To mSeq.Count - 1 Step 2
            dtgInOut.Rows.Add()
            ' Pasted rows have no Tag, so saving adds them as new items instead of overwriting the
            ' source day's records.
            dtgInOut.Rows(dtgInOut.RowCount - 1).Cells(0).Value = mSeq(x)
            dtgInOut.Rows(dtgInOut.RowCount - 1).Cells(1).Value = mSeq(x + 1)
        Next

        If (hasInitialEntry) Then
            btnSave_Click(sender, e)
        End If

    End Sub

    Private Sub SupprimerLesSéquencesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupprimerLesSéquencesToolStripMenuItem.Click

        ' Blanking every row makes the save below store each existing row with midnight times,
        ' while blank new rows are skipped.
        For x = 0 To dtgInOut.Rows.Count - 1
            dtgInOut.Rows(x).Cells(0).Value = ""
            dtgInOut.Rows(x).Cells(1).Value = ""

        Next

        btnSave_Click(sender, e)
        ' Runs after btnSave_Click has reloaded the grid, so the reloaded rows are cleared from
        ' view.
        dtgInOut.Rows.Clear()
    End Sub


    ''' <summary>
    ''' Draws one element per day in pnlSchedule: the seven days of the default week, or every day
    ''' of the month chosen in cmbMonth/numYear, placed in its weekday column. Each element raises
    ''' ClickToChange to ChangeSequence.
    ''' </summary>
    Private Sub ShowSchedule()
        Dim lCls As New cScheduleItem
        Dim lHoliday As New cHoliday
        Dim lHolidays As List(Of cHoliday)
        Dim lListItems As List(Of cScheduleItem)
        Dim lDayItems As List(Of cScheduleItem)
        Dim lDate As Date
        Dim lFirstCol As Integer
        Dim EmpID As Integer

        If mEmployee Is Nothing Then
            EmpID = -1
        Else
            EmpID = mEmployee.ID
        End If

        ' Old elements are discarded, so the stored highlight is dropped with them.
        pnlSchedule.Controls.Clear()
        mSelectedInstance = Nothing

        If optDefault.Checked Then
            ' Default items are stored with WeekDay 0 (Sunday) to 6; the element takes WeekDay + 1.
            For x As Integer = 0 To 6
                If EmpID = -1 Then
                    lListItems = lCls.LoadScheduleItemsDefaultForAllEmployees(x)
                Else
                    lListItems = lCls.LoadScheduleItemsDefault(EmpID, x)
                End If
                mScheduleElement = New usrScheduleElement(x + 1, True, lListItems)
                mScheduleElement.ElementBackColor = mScheduleElement.BackColor
                ' Seven columns, 9 pixels from the left with a 2 pixel gap between elements.
                mScheduleElement.Left = 9 + x * (mScheduleElement.Width + 2)
                mScheduleElement.Top = 10
                AddHandler mScheduleElement.ClickToChange, AddressOf ChangeSequence
                pnlSchedule.Controls.Add(mScheduleElement)
            Next
        Else
            ' The month comes from the pickers, not from mCurrentMonthView, so the links only take
            ' effect after they change the pickers.
            mCurrentMonthView = New Date(numYear.Value, cmbMonth.SelectedIndex + 1, 1)
            mLastMonth = mCurrentMonthView.AddMonths(-1)
            mNextMonth = mCurrentMonthView.AddMonths(1)

            If EmpID = -1 Then
                ' One load covers the whole month, from the 1st up to the day before the next
                ' month, e.g. 1 March to 31 March.
                lListItems = lCls.LoadScheduleItemsForAllEmployees(mCurrentMonthView, mNextMonth.AddDays(-1), False)
            Else
                lListItems = lCls.LoadScheduleItems(EmpID, mCurrentMonthView, mNextMonth.AddDays(-1))
            End If
            lHolidays = lHoliday.GetHolidays(mCurrentMonthView.Year)

            lnkLastMonth.Text = "<< " & MonthName(mLastMonth.Month)
            lnkNextMonth.Text = MonthName(mNextMonth.Month) & " >>"
            ' The links are added back after Controls.Clear removed them from the panel.
            pnlSchedule.Controls.Add(lnkLastMonth)
            pnlSchedule.Controls.Add(lnkNextMonth)

            ' Column of the 1st of the month, Sunday being column 0.
            lFirstCol = Weekday(mCurrentMonthView, FirstDayOfWeek.Sunday) - 1
            lDate = mCurrentMonthView
            Do While lDate < mNextMonth
                lDayItems = New List(Of cScheduleItem)
                For Each lItem As cScheduleItem In lListItems
                    ' Items are matched on the date part only, so items at any time of that day go
                    ' to that day's element.
                    If lItem.DateSch.Date = lDate Then lDayItems.Add(lItem)
                Next
                mScheduleElement = New usrScheduleElement(lDate, lDayItems, lHolidays)
                mScheduleElement.ElementBackColor = mScheduleElement.BackColor
                mScheduleElement.Left = 9 + (Weekday(lDate, FirstDayOfWeek.Sunday) - 1) * (mScheduleElement.Width + 2)
                ' Row index is (Day - 1 + lFirstCol) \ 7; in a month starting on Wednesday (column
                ' 3), the 5th gives (4 + 3) \ 7 = 1, the second row.
                mScheduleElement.Top = lnkLastMonth.Top + lnkLastMonth.Height + 4 + ((lDate.Day - 1 + lFirstCol) \ 7) * (mScheduleElement.Height + 2)
                AddHandler mScheduleElement.ClickToChange, AddressOf ChangeSequence
                pnlSchedule.Controls.Add(mScheduleElement)
                lDate = lDate.AddDays(1)
            Loop
            ' Right-aligns the next-month link with the edge of the seventh column, using the size
            ' of the last element built.
            lnkNextMonth.Left = 9 + 7 * (mScheduleElement.Width + 2) - lnkNextMonth.Width
            lnkNextMonth.Top = lnkLastMonth.Top
        End If

        btnShowGDI.Enabled = True
        btnPrint.Enabled = True
        picTitle.Refresh()

    End Sub

    Private Sub numYear_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Only month view is redrawn, and only when there is an employee or all employees to show.
        If optDetailed.Checked And (mEmployee Is Nothing = False Or chkAll.Checked) Then ShowSchedule()
    End Sub

    Private Sub cmbMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If optDetailed.Checked And (mEmployee Is Nothing = False Or chkAll.Checked) Then ShowSchedule()
    End Sub

End Class 'usrSchedule
