' Prints a one-week condensed time summary with one row per employee, then a cumulative row,
' across seven day columns. AddPunchList turns one employee's punches into a summary element that
' holds that week's daily times, and AddElement can also add elements directly. Print lays out the
' header, the day columns and the rows on pages of an Elrovo document, then sends the document to
' the printer. The week's start date comes from the first element, so every element is expected to
' cover the same week starting on that day.
Imports System.Drawing.Printing

Public Class cPrintCondenseTimeReport
    Dim mListSummaryDept As New List(Of cSummaryDept)
    ''' <summary>
    ''' Rows to print, in the order they were added. Print appends its cumulative element here for
    ''' the length of the row loop.
    ''' </summary>
    Dim mListElements As New List(Of cSummaryElement)

    Public Property ListElements() As List(Of cSummaryElement)
        Get
            Return mListElements
        End Get
        Set(ByVal value As List(Of cSummaryElement))
            mListElements = value
        End Set
    End Property

    Public Sub AddElement(ByVal Element As cSummaryElement)
        mListElements.Add(Element)
    End Sub

    ''' <summary>
    ''' Builds every page in memory and prints once at the end. Rows are 62 units high and start at
    ''' 182 on the first page and at 62 on continuation pages.
    ''' </summary>
    Public Sub Print(ByVal PrinterSettings As PrinterSettings)
        Dim oDateStart As Date

        Dim oDocToPrint As New Elrovo.DLL.cDocumentToPrint(PrinterSettings)
        Dim oSettings As New cSettings
        Dim oPage As Elrovo.DLL.cPage
        Dim oMarge As Integer = 100
        Dim oResumeElement As New cSummaryElement
        Dim oTotalTime As TimeSpan

        ' LoadSettings supplies the company name, address and town printed in the header box.
        oSettings.LoadSettings(Nothing)

        'get date min of summary
        If mListElements.Count = 0 Then
            ' With no elements, the report header and day columns start from the current date.
            oDateStart = Now
        Else
            ' Takes the first day of the first element, so ListWeekTime(0) must exist; every other
            ' row is drawn under the same dates.
            oDateStart = mListElements(0).ListWeekTime(0).uDate
        End If

        ' GetCumul runs before the cumulative element joins the list, so only the real rows are
        ' summed. That element keeps Employee as Nothing, which later selects the "Cumulatif:"
        ' label.
        oResumeElement.ListWeekTime = oResumeElement.GetCumul(mListElements)

        'Build header
        oPage = New Elrovo.DLL.cPage
        oPage.AddElementRectangle(0, 30, 30, 393, 90, False, Color.Black, Brushes.White)
        oPage.AddElementString(oSettings.CompanyName, 40, 40, New Font("Arial", 13, FontStyle.Bold), Brushes.Black)
        oPage.AddElementString(oSettings.Address, 40, 60, New Font("Arial", 13, FontStyle.Regular), Brushes.Black)
        oPage.AddElementString(oSettings.Town, 40, 80, New Font("Arial", 13, FontStyle.Regular), Brushes.Black)

        ' The title block is a filled black box with white right-aligned text, with an outlined
        ' box below it for the date range.
        oPage.AddElementRectangle(0, 432, 30, 302, 50, True, Color.Black, Brushes.Black)
        oPage.AddElementStringRight("Sommaire condensé", 730, 40, New Font("Arial", 20, FontStyle.Bold), Brushes.White)
        oPage.AddElementRectangle(0, 432, 82, 302, 38, False, Color.Black, Brushes.White)
        ' The end date is start + 6 days, the last printed day; a week starting on the 1st prints "au" the 7th.
        oPage.AddElementString("Rapport du: " & oDateStart.ToShortDateString & " au: " & oDateStart.AddDays(6).ToShortDateString, 440, 90, New Font("Arial", 11, FontStyle.Bold), Brushes.Black)


        'Section week of each day on dan section chaque jour de la semaine
        oPage.AddElementRectangle(0, 30, 150, 68, 30, True, Color.White, Brushes.Black)
        oPage.AddElementStringCenter("# Mat", 30, 150, 68, 30, New Font("Arial", 11, FontStyle.Bold), Brushes.White)
        oPage.AddElementRectangle(0, 98, 150, 152, 30, True, Color.White, Brushes.Black)
        oPage.AddElementStringCenter("Employé", 98, 150, 152, 30, New Font("Arial", 11, FontStyle.Bold), Brushes.White)
        ' There are seven columns, 68 units wide from x 250, so day 3 sits at 250 + 3*68 = 454.
        ' Weekday and WeekdayName both use Sunday as the first day, so the printed name matches
        ' the real date.
        For oDayInWeek As Integer = 0 To 6
            oPage.AddElementRectangle(0, 250 + (oDayInWeek * 68), 150, 67, 30, True, Color.White, Brushes.Black)
            oPage.AddElementStringCenter(WeekdayName(Weekday(oDateStart.AddDays(oDayInWeek).Date, FirstDayOfWeek.Sunday), False, FirstDayOfWeek.Sunday), 250 + (oDayInWeek * 68), 150, 68, 16, New Font("Arial", 9, FontStyle.Bold), Brushes.White)
            oPage.AddElementStringCenter(oDateStart.AddDays(oDayInWeek).Date.Day.ToString, 250 + (oDayInWeek * 68), 166, 68, 16, New Font("Arial", 9, FontStyle.Bold), Brushes.White)
        Next

        ' Each row adds 62 before drawing, so the first row sits at 182, below the day headers
        ' that span 150 to 180.
        Dim oRow As Integer = 120
        ' Appending the cumulative element makes it print as the last row. It is removed from
        ' ListElements once the rows are built.
        mListElements.Add(oResumeElement)
        For Each oListElement As cSummaryElement In mListElements
            oRow += 62

            'Print employee information
            If oListElement.Employee Is Nothing Then
                ' The cumulative element has no Employee, so it gets a label in place of the badge
                ' and name boxes.
                oPage.AddElementStringRight("Cumulatif:", 245, oRow + 5, New Font("Arial", 10, FontStyle.Italic), Brushes.Black)
            Else
                oPage.AddElementStringCenter(oListElement.Employee.Badge, 30, oRow, 68, 30, New Font("Arial", 10, FontStyle.Regular), Brushes.Black)
                oPage.AddElementStringRight(oListElement.Employee.FirstName & " " & oListElement.Employee.LastName, 245, oRow + 5, New Font("Arial", 10, FontStyle.Regular), Brushes.Black)
                ' The lower half of the badge and name cells is shaded to match the shaded total
                ' band under the day columns.
                oPage.AddElementRectangle(0, 30, oRow + 30, 68, 30, True, Color.White, Brushes.LightGray)
                oPage.AddElementRectangle(0, 98, oRow + 30, 152, 30, True, Color.White, Brushes.LightGray)

                oPage.AddElementRectangle(0, 30, oRow, 68, 60, False, Color.Black, Brushes.White)
                oPage.AddElementRectangle(0, 98, oRow, 152, 60, False, Color.Black, Brushes.White)
            End If


            ' The total restarts for each row. Under each day it shows the running sum from the
            ' first day through that day, so the seventh cell holds the week total.
            oTotalTime = New TimeSpan(0, 0, 0)
            'print each day off week
            'imprimer chaque jour de la semaine 
            For oDayInWeek As Integer = 0 To 6
                oPage.AddElementRectangle(0, 250 + (oDayInWeek * 68), oRow + 30, 68, 30, True, Color.Black, Brushes.LightGray)
                oPage.AddElementRectangle(0, 250 + (oDayInWeek * 68), oRow, 68, 60, False, Color.Black, Brushes.White)
                ' The upper half of the cell shows that day's time, right-aligned 3 units inside
                ' the 68-unit column.
                oPage.AddElementStringRight(oListElement.ListWeekTime(oDayInWeek).uTimeToString, 250 + (oDayInWeek * 68) + 65, oRow, New Font("Arial", 10, FontStyle.Regular), Brushes.Black)
                oTotalTime = oTotalTime.Add(oListElement.ListWeekTime(oDayInWeek).uTime)

                'print total time
                If mListElements.IndexOf(oListElement) = mListElements.Count - 1 Then
                    ' The cumulative row was appended last, so the last index marks it and its
                    ' totals print in bold italic. Hours print as Days*24 + Hours so they don't
                    ' wrap past a day: 1 day 3 h 5 min prints as 27:05, with minutes padded to two
                    ' digits.
                    oPage.AddElementStringRight((Int((oTotalTime.Days * 24) + (oTotalTime.Hours))).ToString & ":" & oTotalTime.Minutes.ToString.PadLeft(2, "0"c), 250 + (oDayInWeek * 68) + 65, oRow + 30, New Font("Arial", 10, FontStyle.Bold Or FontStyle.Italic), Brushes.Black)
                Else
                    oPage.AddElementStringRight((Int((oTotalTime.Days * 24) + (oTotalTime.Hours))).ToString & ":" & oTotalTime.Minutes.ToString.PadLeft(2, "0"c), 250 + (oDayInWeek * 68) + 65, oRow + 30, New Font("Arial", 10, FontStyle.Regular), Brushes.Black)
                End If
            Next

            'Add new page
            If oRow > 910 Then
                ' A page break follows any row past 910, so the first page holds 13 rows (182 to
                ' 926) and each later page holds 15 (62 to 930). Resetting to 0 puts the next row
                ' at 62, under the continuation title at 20; the day headers are not repeated.
                oRow = 0
                oDocToPrint.AddPage(oPage)
                oPage = New Elrovo.DLL.cPage
                oPage.AddElementString("Suite du Sommaire condensé", 440, 20, New Font("Arial", 11, FontStyle.Bold), Brushes.Black)
            End If
        Next
        ' Restoring the list leaves ListElements as the caller built it, so a later Print does not
        ' pass the previous cumulative row to GetCumul.
        mListElements.Remove(oResumeElement)

        'print document
        oDocToPrint.AddPage(oPage)
        ' Adds the page still open after the loop, then prints the whole document as one job.
        oDocToPrint.Print()
    End Sub

    ''' <summary>
    ''' Only the first punch's EmployeeID is read, so ListPunch must be non-empty and hold one
    ''' employee's punches. The week runs from DateStart to the date part of DateStart plus 7 days,
    ''' and the resulting element is appended as a new row.
    ''' </summary>
    Public Sub AddPunchList(ByVal ListPunch As List(Of cPunch), ByVal DateStart As Date)
        'get list of weektime
        Dim oWeekTime As New cWeekTime
        Dim oListWeekTime As New List(Of cWeekTime)
        Dim oEmployee As New cEmployee
        Dim oNewElement As cSummaryElement
        Dim oByDish As Boolean = False
        oEmployee.LoadEmployee(ListPunch(0).EmployeeID, True)
        oListWeekTime = oWeekTime.GetList(ListPunch, oEmployee, DateStart, DateStart.Date.AddDays(7))

        oNewElement = New cSummaryElement
        oNewElement.Employee = oEmployee
        oNewElement.ListWeekTime.AddRange(oListWeekTime)
        mListElements.Add(oNewElement)
    End Sub

End Class
