' Builds a weekly schedule report as HTML from a cSchedule, then shows or prints it in a
' WebBrowser. GetSchedule_HTML joins a title banner, a week-range line and the document that
' GetTable_HTML fills. GetTable_HTML walks the schedule items, groups consecutive items by
' employee and turns each group into one row. When the department changes, it starts a new table
' under a department caption. The build state lives in mDocument, mTable and mDeptID, so a second
' GetSchedule_HTML call on the same instance starts a new document but keeps mTable and mDeptID
' from the first.
Imports Elrovo.DLL

Public Class cScheduleReportGlobal

    Private mSchedule As cSchedule
    Private mDateStart As Date
    Private mEmployees As List(Of cEmployee)
    ''' <summary>
    ''' -1 means no department has been emitted yet, so the first employee row gets a caption and
    ''' week header unless that employee's DeptID is also -1.
    ''' </summary>
    Private mDeptID As Integer = -1
    Private mDepts As New List(Of cDept)
    Private mDocument As cHtmlDocument
    ''' <summary>
    ''' Table that receives rows. InsertDeptDetails appends it to the document and replaces it
    ''' through its ByRef parameter, so later rows go into the newest table.
    ''' </summary>
    Private mTable As New cHtmlTable
    ''' <summary>
    ''' Filled by GetCertificate in both constructors; its ClientNameTitle picks the banner title.
    ''' </summary>
    Private mCertificate As New cCertificate

    Sub New(ByVal UsingSchedule As cSchedule, ByVal DateStart As Date)
        Dim tmp As New cEmployee

        mSchedule = UsingSchedule
        mDateStart = DateStart
        ' Loads the employee list so that EmployeeIDs in the schedule can be matched to a name,
        ' badge and department.
        mEmployees = tmp.LoadEmployees(True, True, True, "", "")

        GetDept()
        GetCertificate()
    End Sub

    Sub New(ByVal UsingSchedule As cSchedule, ByVal DateStart As Date, ByVal Employees As List(Of cEmployee))

        mSchedule = UsingSchedule
        mDateStart = DateStart
        ' The caller's list is used as given; an item whose EmployeeID is not in it is rendered
        ' with whichever employee was matched last.
        mEmployees = Employees

        GetDept()
        GetCertificate()
    End Sub

    Private Sub GetCertificate()
        mCertificate.GetCertificate()
    End Sub

    Function GetSchedule_HTML() As String
        Dim _Settings As New cSettings

        _Settings.LoadSettings(Nothing)

        ' A new document on each call; GetTable_HTML fills it, and its text goes after the banner
        ' and the week line.
        mDocument = New cHtmlDocument("")

        'Create Table
        GetTable_HTML()

        Return GetHtmlHeader(_Settings) & vbCrLf & _
               GetScheduleInfo() & mDocument.DocumentText
    End Function

    Sub GetDept()
        Dim deptObj As New cDept

        mDepts = deptObj.GetList
    End Sub

    Function GetHtmlHeader(ByVal uSettings As cSettings) As String
        Dim mMasterTable As New cHtmlTable
        Dim mMasterTableRow As New cHtmlTableRow
        Dim mMasterTableCell As cHtmlTableCell
        Dim mMasterTableInfoCell As cHtmlTableCell
        Dim mCertificateTable As cHtmlTable
        Dim mTitleCell As cHtmlText


        mMasterTable.TableWidth = 100
        mMasterTable.BorderColor = Color.White

        'Create Principal Table 
        mMasterTableCell = New cHtmlTableCell(Color.White, Color.White, 1, cHtmlElement.BorderStyle.Solid)
        mMasterTableCell.CellWidth = 25

        'Add Client Name
        If mCertificate.ClientNameTitle = "Elrovo" Then
            mTitleCell = New cHtmlText(".:Elrovo", New Font("Century Gothic", 22, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alCenter)
            mMasterTableCell.AddElement(mTitleCell)
            mMasterTableCell.AddElement(New cHtmlText(""))

        Else
            mTitleCell = New cHtmlText(mCertificate.ClientNameTitle, New Font("Arial", 18, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alCenter)
            mMasterTableCell.AddElement(mTitleCell)
            mMasterTableCell.AddElement(New cHtmlText(""))
        End If

        mTitleCell = New cHtmlText("Services aux", New Font("Arial", 16, FontStyle.Italic, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alLeft)
        mMasterTableCell.AddElement(mTitleCell)

        mTitleCell = New cHtmlText("Employés", New Font("Arial", 16, FontStyle.Italic, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alRight)
        mMasterTableCell.AddElement(mTitleCell)

        ' The left column, width 25, holds the client title and the two caption texts; the gray
        ' report-title cell becomes the second column below.
        mMasterTableRow.AddColumn(mMasterTableCell)

        mMasterTableCell = New cHtmlTableCell
        mMasterTableCell.CellWidth = 75

        'Create Principal Table 
        mCertificateTable = New cHtmlTable
        mCertificateTable.TableWidth = 100

        mMasterTableInfoCell = New cHtmlTableCell(Color.LightGray, Color.LightGray, 1, cHtmlElement.BorderStyle.Solid)

        mTitleCell = New cHtmlText("Horaire", New Font("Arial", 28, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alLeft)
        mMasterTableInfoCell.AddElement(mTitleCell)

        mMasterTableRow.AddColumn(mMasterTableInfoCell)
        mMasterTable.AddRow(mMasterTableRow)

        Return mMasterTable.GetHtmlTag
    End Function

    Function GetScheduleInfo() As String
        Dim mDemandTable As New cHtmlTable
        Dim mDemandTableRow As New cHtmlTableRow
        ' Seven days inclusive: for a Sunday start, AddDays(6) ends the range on the following
        ' Saturday.
        Dim mDateText As New cHtmlText("Semaine du : " & mDateStart.ToShortDateString & " Au: " & mDateStart.AddDays(6).ToShortDateString, New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alRight)
        Dim mDemandTableCell As cHtmlTableCell

        mDemandTable.TableWidth = 100
        mDemandTable.BorderColor = Color.White

        mDemandTableCell = New cHtmlTableCell(Color.White, Color.White, 1, cHtmlElement.BorderStyle.Solid)
        mDemandTableCell.AddElement(mDateText)
        mDemandTableRow.AddColumn(mDemandTableCell)

        mDemandTable.AddRow(mDemandTableRow)

        Return mDemandTable.GetHtmlTag
    End Function

    ''' <summary>
    ''' Relies on the schedule items being contiguous per employee and in date order within each
    ''' employee, because GetRow_HTML fills day columns left to right. Employees must also be
    ''' grouped by department, or the same caption appears more than once.
    ''' </summary>
    Sub GetTable_HTML()
        Dim mEmployeeID As Integer = -1
        Dim Employee As New cEmployee
        Dim ScheduleWeek As New List(Of cScheduleItem)

        For Each _item As cScheduleItem In mSchedule.Schedule
            ' Seeds the current group with the first item's employee.
            If mEmployeeID = -1 Then mEmployeeID = _item.EmployeeID

            ' Resolves the employee of the group being gathered, not the incoming item, so on an
            ' ID change this is the employee whose row is about to be flushed.
            For Each E As cEmployee In mEmployees
                If E.ID = mEmployeeID Then
                    Employee = New cEmployee
                    Employee = E
                    Exit For
                End If
            Next

            ' An ID change closes the previous group: its items become one row, then the list
            ' restarts for the new employee.
            If mEmployeeID <> _item.EmployeeID Then

                If mDeptID <> Employee.DeptID Then
                    ' mDeptID must be set before InsertDeptDetails, which looks up the caption by
                    ' it.
                    mDeptID = Employee.DeptID
                    InsertDeptDetails(mTable, mDocument)
                    mTable.AddRow(GetWeekHeader_HTML)
                End If

                mTable.AddRow(GetRow_HTML(ScheduleWeek, Employee))

                ScheduleWeek = New List(Of cScheduleItem)
                mEmployeeID = _item.EmployeeID
            End If

            ' After the flush above this always holds, so every item joins the current group.
            If mEmployeeID = _item.EmployeeID Then
                ScheduleWeek.Add(_item)
            End If
        Next

        ' The loop never flushes the last group, so it is resolved and emitted here. With an empty
        ' schedule mEmployeeID stays -1, and one row with an empty week is still added for
        ' whatever Employee holds, initially a new cEmployee.
        For Each E As cEmployee In mEmployees
            If E.ID = mEmployeeID Then
                Employee = New cEmployee
                Employee = E
                Exit For
            End If
        Next

        If mDeptID <> Employee.DeptID Then
            mDeptID = Employee.DeptID
            InsertDeptDetails(mTable, mDocument)
            mTable.AddRow(GetWeekHeader_HTML)
        End If

        mTable.AddRow(GetRow_HTML(ScheduleWeek, Employee))

        ' Only the last table is added here; earlier tables were added by InsertDeptDetails.
        mDocument.AddElement(mTable)
    End Sub

    ''' <summary>
    ''' Table is ByRef and receives mTable, so the closing assignment replaces the field itself.
    ''' </summary>
    Sub InsertDeptDetails(ByRef Table As cHtmlTable, ByRef Document As cHtmlDocument)
        ' Appends the rows built so far ahead of the new caption. The first call does this before
        ' any row exists, since the department check precedes the first AddRow.
        Document.AddElement(mTable)

        'Dept
        For Each Dt As cDept In mDepts
            ' If no department matches, no caption is written, but the table is still split.
            If Dt.ID = mDeptID Then
                Document.AddElement(New cHtmlText("", New Font("Arial", 12, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alLeft))
                Document.AddElement(New cHtmlText(Dt.Name, New Font("Arial", 12, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alLeft))
                Exit For
            End If
        Next

        'New Table
        Table = New cHtmlTable
    End Sub

    Function GetWeekHeader_HTML() As cHtmlTableRow
        Dim mHeaderTableRow As New cHtmlTableRow
        Dim mHeaderTableCell As cHtmlTableCell
        Dim mDateAux As Date

        'Employee Cell
        mHeaderTableCell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlElement.BorderStyle.Solid)
        mHeaderTableCell.CellWidth = 10

        ' Emits seven day columns starting at mDateStart; the loop stops once the date reaches
        ' mDateStart plus 7.
        mDateAux = New Date(mDateStart.Ticks)
        mHeaderTableCell.AddElement(New cHtmlText("Employé", New Font("Arial", 11, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alCenter))

        mHeaderTableRow.AddColumn(mHeaderTableCell)

        Do
            mHeaderTableCell = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlElement.BorderStyle.Solid)
            mHeaderTableCell.CellWidth = 10

            ' Weekday and WeekdayName both count from Sunday, so the header shows the real day
            ' name: a Monday gives 2 and then Monday's name.
            mHeaderTableCell.AddElement(New cHtmlText(WeekdayName(Weekday(mDateAux, FirstDayOfWeek.Sunday), False, FirstDayOfWeek.Sunday), New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alCenter))

            mHeaderTableRow.AddColumn(mHeaderTableCell)
            mDateAux = mDateAux.AddDays(1)

            If mDateAux = mDateStart.AddDays(7) Then Exit Do
        Loop

        Return mHeaderTableRow
    End Function

    ''' <summary>
    ''' Builds one row: a name and badge cell, then one cell per day. Example with a Sunday start
    ''' and shifts Mon 8:00-12:00, Mon 13:00-17:00 and Wed 9:00-11:00. Sunday becomes an empty
    ''' column, Monday shows both shifts and " *8h00", and Tuesday is empty. Wednesday shows its
    ''' shift and " *2h00", then Thursday to Saturday are padded, giving eight columns like the
    ''' header.
    ''' </summary>
    Function GetRow_HTML(ByVal UsingWeek As List(Of cScheduleItem), ByVal Employee As cEmployee) As cHtmlTableRow
        Dim TR As New cHtmlTableRow
        Dim TC As cHtmlTableCell
        Dim mDateIterator As Date = New Date(mDateStart.Ticks)
        Dim mTimeTotal As TimeSpan
        Dim mTimeAux As TimeSpan = Nothing

        TC = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlElement.BorderStyle.Solid)

        TC.AddElement(New cHtmlText(Employee.FirstName & " " & Employee.LastName, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alLeft))
        TC.AddElement(New cHtmlText(Employee.Badge, New Font("Arial", 8, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alLeft))

        TR.AddColumn(TC)

        'Create Column for each day
        TC = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlElement.BorderStyle.Solid)

        For Each M As cScheduleItem In UsingWeek
            ' Only items before the start are rejected; later dates are not checked.
            If M.DateSch < mDateStart Then
                Throw New Exception("Date cannot be set as before the start")
            Else
                'While for next days
                Do While mDateIterator.DayOfWeek < M.DateSch.DayOfWeek
                    ' Closing a day appends its total as " *" & hours & "h" & two-digit minutes,
                    ' e.g. 8h30 becomes " *8h30". Days are stepped by comparing DayOfWeek, Sunday
                    ' 0 to Saturday 6, so columns match the header only when mDateStart is a
                    ' Sunday.
                    If mTimeAux.Ticks > 0 Then TC.AddElement(New cHtmlText(" *" & mTimeAux.Hours.ToString & "h" & mTimeAux.Minutes.ToString.PadLeft(2, "0"c), New Font("Tahoma", 8, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alLeft))

                    mDateIterator = mDateIterator.AddDays(1)
                    mTimeAux = New TimeSpan(0)

                    ' A day without shifts becomes an empty column.
                    If TC.IsEmpty Then
                        TR.AddEmptyColumn()
                    Else
                        TR.AddColumn(TC)
                    End If

                    TC = New cHtmlTableCell(Color.Black, Color.White, 1, cHtmlElement.BorderStyle.Solid)
                Loop

                TC.AddElement(New cHtmlText("  " & M.TimeIN.ToShortTimeString & " - " & M.TimeOut.ToShortTimeString & "  ", New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alCenter))
                ' A shift's length is the tick difference; a TimeOut earlier than TimeIN gives a
                ' negative span that lowers the day total, and a total of zero or less is not
                ' shown.
                mTimeTotal = New TimeSpan(M.TimeOut.Ticks - M.TimeIN.Ticks)
                mTimeAux = mTimeAux.Add(mTimeTotal)
            End If
        Next

        'Validate if have more
        If mTimeAux.Ticks > 0 Then TC.AddElement(New cHtmlText(" *" & mTimeAux.Hours.ToString & "h" & mTimeAux.Minutes.ToString.PadLeft(2, "0"c), New Font("Tahoma", 8, FontStyle.Regular, GraphicsUnit.Point), cHtmlElement.ObjAlignement.alLeft))
        ' The last open day is added with AddColumn even when the week had no items.
        TR.AddColumn(TC)

        'Validate rest
        Do Until mDateIterator = mDateStart.AddDays(6)
            ' Pads the days after the last open one until the iterator reaches mDateStart plus 6.
            TR.AddEmptyColumn()
            mDateIterator = mDateIterator.AddDays(1)
        Loop

        Return TR
    End Function

    Sub ShowSchedule(ByVal Print As Boolean)
        Dim WF As New Form
        Dim BW As New WebBrowser
        Dim _Settings As New cSettings

        _Settings.LoadSettings(Nothing)

        WF.Controls.Add(BW)
        WF.Width = 825
        WF.Height = 800
        WF.StartPosition = FormStartPosition.CenterScreen

        BW.Left = 0
        BW.Top = 0
        ' The browser fills the form minus a margin and is anchored on all sides, so it resizes
        ' with the form.
        BW.Width = WF.Width - 15
        BW.Height = WF.Height - 100
        BW.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right Or AnchorStyles.Bottom
        BW.Visible = True
        BW.DocumentText = GetSchedule_HTML()
        ' Setting DocumentText loads the page asynchronously, and DoEvents lets the browser
        ' process it. The print dialog waits for the whole page. In print mode the form itself is
        ' never shown.
        Application.DoEvents()
        If Print Then
            ' Blocks until the browser reports the page is loaded.
            Call New cTools().WaitForDocument(BW)
            BW.ShowPrintDialog()
        Else
            ' Shown modally; the form is disposed once the user closes it.
            WF.ShowDialog()
            WF.Dispose()
        End If
    End Sub

End Class
