' Builds an HTML schedule for one employee, or for all employees, and either shows it in a browser
' window or prints it. The constructor fixes the employee, the month and the mode, and loads the
' certificate whose client name picks the header title. GetHtmlHeader and GetScheduleBody each
' return a separate HTML string. ShowSchedule and GetScheduleHTML join them, header first, after
' loading settings. The body takes one of two paths: a single row of seven weekday cells filled
' from default items when mIsDefault is set, or a dated calendar grid of week rows otherwise.
Imports System
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports Elrovo.DLL

Public Class cScheduleReport

    ''' <summary>
    ''' When this is Nothing, the report covers all employees: the header prints "Tous les
    ''' employés", the loaders get -1 as the ID, and the window title leaves out a name.
    ''' </summary>
    Private mEmployee As cEmployee
    ''' <summary>
    ''' Only read on the calendar path, where its year and month pick the grid and the title; its
    ''' day is ignored because the grid is built from the first of the month.
    ''' </summary>
    Private mDateMonth As Date
    ''' <summary>
    ''' True selects the weekly default pattern in GetScheduleBody; False selects the dated month
    ''' calendar.
    ''' </summary>
    Private mIsDefault As Boolean
    ''' <summary>
    ''' Created empty here and filled by GetCertificate in the constructor; GetHtmlHeader reads
    ''' ClientNameTitle from it.
    ''' </summary>
    Private mCertificate As cCertificate = New cCertificate

    Sub New(ByVal uEmployee As cEmployee, ByVal uDateMonth As Date, ByVal uIsDefault As Boolean)
        mEmployee = uEmployee
        mDateMonth = uDateMonth
        mIsDefault = uIsDefault
        mCertificate.GetCertificate()
    End Sub

    ''' <summary>
    ''' Returns an outer table with two cells: a 25-wide title block on the left and a 75-wide cell
    ''' on the right. The right cell nests a table holding the "Horaire" banner row and the company
    ''' and employee details. uSettings must already be loaded, since its fields are read directly.
    ''' </summary>
    Function GetHtmlHeader(ByVal uSettings As cSettings) As String
        Dim mTable As Elrovo.DLL.cHtmlTable = New Elrovo.DLL.cHtmlTable
        Dim mRowHeader As Elrovo.DLL.cHtmlTableRow = New Elrovo.DLL.cHtmlTableRow
        mTable.TableWidth = 100
        mTable.BorderColor = Drawing.Color.White

        Dim mCellHeader As New Elrovo.DLL.cHtmlTableCell(Drawing.Color.White, Drawing.Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Solid)
        mCellHeader.CellWidth = 25

        Dim mHtmlText As Elrovo.DLL.cHtmlText

        ' An exact match on "Elrovo" prints ".:Elrovo" in Century Gothic 22; any other name prints
        ' as is in Arial 18. Both branches then add an empty text element as a spacer.
        If mCertificate.ClientNameTitle = "Elrovo" Then
            mHtmlText = New Elrovo.DLL.cHtmlText(".:Elrovo", New Drawing.Font("Century Gothic", 22, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
            mCellHeader.AddElement(mHtmlText)
            mCellHeader.AddElement(New Elrovo.DLL.cHtmlText(""))
        Else
            mHtmlText = New Elrovo.DLL.cHtmlText(mCertificate.ClientNameTitle, New Drawing.Font("Arial", 18, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center)
            mCellHeader.AddElement(mHtmlText)
            mCellHeader.AddElement(New Elrovo.DLL.cHtmlText(""))
        End If

        ' "Services aux" and "Employés" are two elements, aligned left and right, so they appear
        ' as two staggered lines rather than one phrase.
        mHtmlText = New Elrovo.DLL.cHtmlText("Services aux", New Drawing.Font("Arial", 16, Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)
        mCellHeader.AddElement(mHtmlText)
        mHtmlText = New Elrovo.DLL.cHtmlText("Employés", New Drawing.Font("Arial", 16, Drawing.FontStyle.Italic, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Right)
        mCellHeader.AddElement(mHtmlText)

        mRowHeader.AddColumn(mCellHeader)

        Dim mCellMain As New Elrovo.DLL.cHtmlTableCell
        mCellMain.CellWidth = 75

        Dim mMainTable As New Elrovo.DLL.cHtmlTable
        mMainTable.TableWidth = 100

        Dim mRow As Elrovo.DLL.cHtmlTableRow
        Dim mCell As Elrovo.DLL.cHtmlTableCell = New Elrovo.DLL.cHtmlTableCell(Drawing.Color.LightGray, Drawing.Color.LightGray, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Solid)

        mHtmlText = New Elrovo.DLL.cHtmlText("Horaire", New Drawing.Font("Arial", 28, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left)
        mCell.AddElement(mHtmlText)
        mRow = New Elrovo.DLL.cHtmlTableRow
        mRow.Height = 60
        mRow.AddColumn(mCell)
        mMainTable.AddRow(mRow)

        mRow = New Elrovo.DLL.cHtmlTableRow
        mCell = New Elrovo.DLL.cHtmlTableCell(Drawing.Color.White, Drawing.Color.White, 1, Elrovo.DLL.cHtmlElement.BorderStyle.Solid)
        mCell.AddElement(New Elrovo.DLL.cHtmlText(uSettings.CompanyName, New Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))
        ' Fields are joined with ", " in the order address, town, country, state, zip, so an empty
        ' field still leaves its separators behind.
        mCell.AddElement(New Elrovo.DLL.cHtmlText(uSettings.Address & ", " & uSettings.Town & ", " & uSettings.Country & ", " & uSettings.State & ", " & uSettings.Zip, New Drawing.Font("Arial", 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))
        mCell.AddElement(New Elrovo.DLL.cHtmlText("Téléphone: " & uSettings.Phone & "   Télécopieur: " & uSettings.Fax, New Drawing.Font("Arial", 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))
        mCell.AddElement(New Elrovo.DLL.cHtmlText("Internet: " & uSettings.Website, New Drawing.Font("Arial", 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))
        ' A 400-wide line separates the company block from the employee lines below it.
        mCell.AddElement(New Elrovo.DLL.cHtmlLine(Elrovo.DLL.cHtmlElement.ObjAlignement.Left, 400))
        If Not mEmployee Is Nothing Then
            mCell.AddElement(New Elrovo.DLL.cHtmlText("Employé: " & mEmployee.FirstName & " " & mEmployee.LastName, New Drawing.Font("Arial", 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))
            mCell.AddElement(New Elrovo.DLL.cHtmlText("Matricule: " & mEmployee.Badge, New Drawing.Font("Arial", 12, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))
        Else
            mCell.AddElement(New Elrovo.DLL.cHtmlText("Tous les employés", New Drawing.Font("Arial", 12, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))
        End If
        mCell.CellWidth = 100
        mRow.AddColumn(mCell)
        mMainTable.AddRow(mRow)

        mCellMain.AddElement(mMainTable)
        mRowHeader.AddColumn(mCellMain)

        mTable.AddRow(mRowHeader)

        ' GetHtmlTag returns only the table markup, with no document wrapper; callers append the
        ' body string after it.
        Return mTable.GetHtmlTag
    End Function

    ''' <summary>
    ''' Builds a cHtmlDocument with a title text followed by one table and returns its DocumentText.
    ''' mHeader is an empty item used only to call the loaders.
    ''' </summary>
    Function GetScheduleBody() As String
        Dim mCell As Elrovo.DLL.cHtmlTableCell
        Dim mSchItem As cScheduleItem
        Dim mDateFirst As Date = Nothing
        Dim mStartDate As Date = Nothing
        ' Each of the seven day columns gets width 14, so a full row totals 98 against the table
        ' width of 100 set at the end.
        Dim mdayHeader As Integer = 14
        Dim mWidth As Integer = 100
        Dim mWeekCount As Integer = -1
        Dim mHeader As cScheduleItem = New cScheduleItem
        Dim mDocument As Elrovo.DLL.cHtmlDocument = New Elrovo.DLL.cHtmlDocument("")
        Dim mTable As Elrovo.DLL.cHtmlTable = New Elrovo.DLL.cHtmlTable

        Dim totalTicks As TimeSpan = New TimeSpan()

        If mIsDefault Then
            mDocument.AddElement(New Elrovo.DLL.cHtmlText("Horaire régulier", New Drawing.Font("Arial", 22, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))
            Dim mRowDays As New Elrovo.DLL.cHtmlTableRow

            ' x is the weekday index given to the loader and compared with item.WeekDay; index 0
            ' pairs with the Sunday header through x + 1 = 1.
            For x As Integer = 0 To 6
                mCell = New Elrovo.DLL.cHtmlTableCell
                mCell.BackGroundColor = Drawing.Color.WhiteSmoke
                mCell.BorderColor = Drawing.Color.Black
                mCell.BorderSize = 1
                mCell.Style = Elrovo.DLL.cHtmlElement.BorderStyle.Solid
                mCell.CellWidth = mdayHeader
                ' WeekdayName is given Sunday as first day, so header names match the Sunday
                ' used for dates.
                mCell.AddElement(New Elrovo.DLL.cHtmlText(WeekdayName(x + 1, False, FirstDayOfWeek.Sunday).ToUpper, New Drawing.Font("Arial", 14, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center))

                Dim mSchList As List(Of cScheduleItem)
                If mEmployee Is Nothing Then
                    mSchList = mHeader.LoadScheduleItemsDefault(-1, x)
                Else
                    mSchList = mHeader.LoadScheduleItemsDefault(mEmployee.ID, x)
                End If

                For Each item As cScheduleItem In mSchList
                    ' The list is filtered by WeekDay again, so only items for this column are
                    ' printed, whatever the loader returns.
                    If item.WeekDay = x Then
                        ' The hour is unpadded and the minutes are padded to two digits, so 8:05
                        ' to 16:30 prints as "8:05 - 16:30".
                        mCell.AddElement(New Elrovo.DLL.cHtmlText(item.TimeIN.Hour.ToString & ":" & item.TimeIN.Minute.ToString.PadLeft(2, "0") & " - " & item.TimeOut.Hour.ToString & ":" & item.TimeOut.Minute.ToString.PadLeft(2, "0"), New Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center))
                    End If
                Next

                mRowDays.AddColumn(mCell)
            Next

            mTable.AddRow(mRowDays)
        Else

            mDocument.AddElement(New Elrovo.DLL.cHtmlText(MonthName(mDateMonth.Month).ToUpper, New Drawing.Font("Arial", 22, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))

            mDateFirst = New Date(mDateMonth.Year, mDateMonth.Month, 1)
            ' Weekday counts Sunday as 1 and Saturday as 7. If the first falls on a Wednesday (4),
            ' AddDays(-3) lands on the Sunday before; if the first is a Sunday (1), AddDays(0)
            ' keeps it.
            mStartDate = mDateFirst.AddDays(-Weekday(mDateFirst, FirstDayOfWeek.Sunday) + 1)
            Dim mRowDays As New Elrovo.DLL.cHtmlTableRow

            ' Header names run 1 to 7 with Sunday first, matching the Sunday-based Weekday test
            ' that ends each week row.
            For x As Integer = 1 To 7
                mCell = New Elrovo.DLL.cHtmlTableCell
                mCell.BackGroundColor = Drawing.Color.WhiteSmoke
                mCell.BorderColor = Drawing.Color.Black
                mCell.BorderSize = 1
                mCell.Style = Elrovo.DLL.cHtmlElement.BorderStyle.Solid
                mCell.CellWidth = mdayHeader
                mCell.AddElement(New Elrovo.DLL.cHtmlText(WeekdayName(x, False, FirstDayOfWeek.Sunday).ToUpper, New Drawing.Font("Arial", 14, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center))
                mRowDays.AddColumn(mCell)
            Next
            mTable.AddRow(mRowDays)

            Dim mSchList As List(Of cScheduleItem)
            If mEmployee Is Nothing Then
                ' The load window runs from 6 days before the grid's first Sunday to 43 days
                ' after it, which covers all 42 cells of a six-row grid.
                mSchList = mHeader.LoadScheduleItems(-1, mStartDate.AddDays(-6), mStartDate.AddDays(43))
            Else
                mSchList = mHeader.LoadScheduleItems(mEmployee.ID, mStartDate.AddDays(-6), mStartDate.AddDays(43))
            End If

            ' mWeekCount runs 0 to at least 4, so the calendar has five week rows, or six when
            ' the month reaches past them, from that Sunday.
            Do
                mWeekCount = mWeekCount + 1
                mRowDays = New Elrovo.DLL.cHtmlTableRow
                mRowDays.Height = 100
                ' Steps back one day because the inner loop advances before building each cell, so
                ' the first cell of the row is the Sunday itself.
                mStartDate = mStartDate.AddDays(-1)
                Do
                    mStartDate = mStartDate.AddDays(1)
                    mCell = New Elrovo.DLL.cHtmlTableCell
                    mCell.CellWidth = mdayHeader
                    mCell.BackGroundColor = Drawing.Color.White
                    mCell.BorderColor = Drawing.Color.Black
                    mCell.BorderSize = 1
                    mCell.Style = Elrovo.DLL.cHtmlElement.BorderStyle.Solid
                    mCell.vAlign = Elrovo.DLL.cHtmlElement.ObjVerticalAlignement.Top

                    ' Only the month is compared. Within 42 days no month repeats, so leading
                    ' and trailing days from other months get the smaller regular font.
                    If mStartDate.Month = mDateMonth.Month Then
                        mCell.AddElement(New Elrovo.DLL.cHtmlText(mStartDate.Day.ToString, New Drawing.Font("Arial", 14, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center))
                    Else
                        mCell.AddElement(New Elrovo.DLL.cHtmlText(mStartDate.Day.ToString, New Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center))
                    End If

                    Dim totalDayTicks = New TimeSpan()

                    For Each item As cScheduleItem In mSchList
                        ' Matches on year, month and day only, so the time part of DateSch does
                        ' not matter.
                        If item.DateSch.Year = mStartDate.Year And item.DateSch.Month = mStartDate.Month And item.DateSch.Day = mStartDate.Day Then
                            mCell.AddElement(New Elrovo.DLL.cHtmlText(item.TimeIN.Hour.ToString & ":" & item.TimeIN.Minute.ToString.PadLeft(2, "0") & " - " & item.TimeOut.Hour.ToString & ":" & item.TimeOut.Minute.ToString.PadLeft(2, "0"), New Drawing.Font("Arial", 10, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Center))
                            ' The span comes from the full tick values. For example, 8:00 to 16:30
                            ' on the same date adds 8h30; a TimeOut earlier than TimeIN gives a
                            ' negative span that lowers the day total.
                            Dim timeSpan = New TimeSpan(item.TimeOut.Ticks - item.TimeIN.Ticks)
                            totalDayTicks = totalDayTicks.Add(timeSpan)
                        End If
                    Next

                    ' Whole hours and Minutes are printed, so totals of 24 hours or more keep
                    ' all their hours. Example: 8h30 prints as " *8h30".
                    If totalDayTicks.Ticks > 0 Then
                        mCell.AddElement(New Elrovo.DLL.cHtmlText(" *" & CInt(Math.Floor(totalDayTicks.TotalHours)).ToString & "h" & totalDayTicks.Minutes.ToString.PadLeft(2, "0"), New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point), Elrovo.DLL.cHtmlElement.ObjAlignement.Left))
                    End If

                    ' The inner loop ends after the Saturday cell (Weekday 7), so every row
                    ' started on a Sunday gets exactly seven cells.
                    mRowDays.AddColumn(mCell)
                Loop While Weekday(mStartDate, FirstDayOfWeek.Sunday) <> 7
                mTable.AddRow(mRowDays)
                ' Moves from Saturday to the next Sunday, and the outer test checks that Sunday's
                ' month. For a 31-day month starting on a Friday, the Sunday after row 4 is the
                ' 31st, so a sixth row is built; the Sunday after that is in the next month, so
                ' the loop stops. A 28-day February starting on a Sunday is covered by four rows,
                ' but mWeekCount < 4 still forces a fifth row of next-month days.
                mStartDate = mStartDate.AddDays(1)
                mRowDays = New Elrovo.DLL.cHtmlTableRow
            Loop While mWeekCount < 4 OrElse mStartDate.Month = mDateMonth.Month

        End If

        ' Set after both branches have added their rows, so it applies to either layout.
        mTable.TableWidth = 100

        mDocument.AddElement(mTable)

        Return mDocument.DocumentText

    End Function

    ''' <summary>
    ''' Public entry point that shows the report in a modal window.
    ''' </summary>
    Sub ShowSchedule()
        ShowSchedule(False)
    End Sub

    ''' <summary>
    ''' Puts a WebBrowser in a new form, loads settings, and fills the browser with the header and
    ''' body HTML. Depending on uPrint, it then opens the print dialog or shows the form modally.
    ''' </summary>
    Private Sub ShowSchedule(ByVal uPrint As Boolean)

        Dim mSettings As New cSettings
        Dim mF As New Form
        Dim mWeb As New WebBrowser
        ' Settings must be loaded before GetHtmlHeader reads the company name, address and contact
        ' fields.
        mSettings.LoadSettings(Nothing)
        mF.Controls.Add(mWeb)
        mF.Width = 825
        mF.Height = 800
        mF.StartPosition = FormStartPosition.CenterScreen
        If mEmployee Is Nothing Then
            mF.Text = "Horaire"
        Else
            mF.Text = "Horaire (" & mEmployee.FirstName & " " & mEmployee.LastName & ")"
        End If


        mWeb.Left = 0
        mWeb.Top = 0
        ' The browser starts 15 narrower and 100 shorter than the form; anchoring it to all four
        ' sides keeps those margins when the form is resized.
        mWeb.Width = mF.Width - 15
        mWeb.Height = mF.Height - 100
        mWeb.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        mWeb.Visible = True
        mWeb.Navigate(New Uri("about:NOT"))

        'Load the HTML to the window
        mWeb.DocumentText = GetHtmlHeader(mSettings) & GetScheduleBody()
        ' DocumentText loads asynchronously. Pumping messages lets the page render; the print
        ' dialog waits for the whole page.
        Application.DoEvents()
        ' On the print path the form is never shown or disposed; only the browser's print dialog
        ' appears.
        If uPrint Then
            Call New cTools().WaitForDocument(mWeb)
            mWeb.ShowPrintDialog()
        Else
            ' ShowDialog blocks until the user closes the window. The form is disposed right
            ' after, together with the browser it contains.
            mF.ShowDialog()
            mF.Dispose()
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Public entry point that prints the same HTML that ShowSchedule displays, without opening the
    ''' window.
    ''' </summary>
    Sub PrintSchedule()
        ShowSchedule(True)
    End Sub

    ''' <summary>
    ''' Returns the markup without displaying it. Settings are loaded even when IncludeHeader is
    ''' False, although only the header reads them.
    ''' </summary>
    Function GetScheduleHTML(ByVal IncludeHeader As Boolean) As String
        Dim mSetting As New cSettings
        mSetting.LoadSettings(Nothing)

        If IncludeHeader Then
            Return GetHtmlHeader(mSetting) & GetScheduleBody()
        Else
            Return GetScheduleBody()
        End If

    End Function

End Class
