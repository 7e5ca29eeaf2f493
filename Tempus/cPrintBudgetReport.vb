' Builds and prints a one-week, landscape budget report of hours and cost per employee, grouped by
' department. Callers feed per-employee punch lists through AddPunchList (or whole departments
' through AddDept), and may set the Projects and Customers filters shown in the header. Print
' first calls BuildReport to name the departments and compute the department and global cumulative
' totals, then lays out the page. The page and the vertical position are passed by reference
' through the table and grid helpers, so each helper continues where the previous one stopped and
' may swap in a new page.
Imports System.Drawing.Printing
Imports Elrovo.DLL

Public Class cPrintBudgetReport

    ''' <summary>
    ''' Departments in report order; each holds one summary element per employee added plus its own
    ''' subtotal element.
    ''' </summary>
    Private mListSummaryDept As New List(Of cSummaryDept)
    ''' <summary>
    ''' Department subtotal elements gathered by BuildReport so they can be cumulated once more into
    ''' the global total.
    ''' </summary>
    Private mGlobal As New List(Of cSummaryElement)
    Private mPunchList As New List(Of cPunch)
    Private mDept As New cSummaryDept
    ''' <summary>
    ''' Week times of the grand total row, replaced on each BuildReport.
    ''' </summary>
    Private mGlobalList As New List(Of cWeekTime)
    Private mProjectList As New List(Of cProject)
    Private mCustomerList As New List(Of hCustomers)

    Property ListDept() As List(Of cSummaryDept)
        Get
            Return mListSummaryDept
        End Get
        Set(ByVal value As List(Of cSummaryDept))
            mListSummaryDept = value
        End Set
    End Property

    Property Projects() As List(Of cProject)
        Get
            Return mProjectList
        End Get
        Set(ByVal value As List(Of cProject))
            mProjectList = value
        End Set
    End Property

    Property Customers() As List(Of hCustomers)
        Get
            Return mCustomerList
        End Get
        Set(ByVal value As List(Of hCustomers))
            mCustomerList = value
        End Set
    End Property

    Sub AddDept(ByVal Dept As cSummaryDept)
        mListSummaryDept.Add(Dept)
    End Sub

    ''' <summary>
    ''' Item(0) is read for the employee, so an empty list throws; all punches are taken to belong
    ''' to that one employee. The end date passed is DateStart plus 7 days.
    ''' </summary>
    Sub AddPunchList(ByVal ListPunch As List(Of cPunch), ByVal DateStart As Date)
        Dim wtime As New cWeekTime
        Dim listmethode As New List(Of cWeekTime)
        Dim employee As New cEmployee
        Dim exist As Boolean = False

        employee.LoadEmployee(ListPunch.Item(0).EmployeeID, True)
        listmethode = wtime.GetList(ListPunch, employee, DateStart, DateStart.Date.AddDays(7))

        ' Looks up the employee's department and creates an empty one when absent, so the next
        ' loop always finds at least one match.
        For Each dpmt As cSummaryDept In mListSummaryDept
            If dpmt.ID = employee.DeptID Then exist = True
        Next

        If exist = False Then
            Dim DptTemp As New cSummaryDept
            DptTemp.ID = employee.DeptID
            mListSummaryDept.Add(DptTemp)
        End If

        ' Every department entry whose ID matches gets the employee's week times as a new summary
        ' element.
        For Each dpmt As cSummaryDept In mListSummaryDept
            If dpmt.ID = employee.DeptID Then
                Dim smr As New cSummaryElement
                smr.ListWeekTime.AddRange(listmethode)
                dpmt.ListSummaryElement.Add(smr)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Must run after all departments and punches are added, because the totals are rebuilt from
    ''' the current lists.
    ''' </summary>
    Sub BuildReport()
        Dim smr As New cSummaryElement
        Dim dpmttemp As New cDept
        Dim dpmtlist As New List(Of cDept)
        ' Department names are copied by ID from the full department list; an ID with no match
        ' keeps its previous name.
        dpmtlist = dpmttemp.GetList
        For Each dptsmr As cSummaryDept In mListSummaryDept
            For Each dpmt As cDept In dpmtlist
                If dpmt.ID = dptsmr.ID Then dptsmr.Name = dpmt.Name
            Next
        Next

        ' Cleared so that calling Print more than once does not add the department subtotals twice
        ' to the global total.
        mGlobal.Clear()
        For Each dptsmr As cSummaryDept In mListSummaryDept
            ' Each department subtotal is the cumulation of its employees' week times, and the
            ' global list is then the cumulation of those subtotals.
            dptsmr.SummaryElement.ListWeekTime = smr.GetCumul(dptsmr.ListSummaryElement)
            mGlobal.Add(dptsmr.SummaryElement)
        Next

        mGlobalList = smr.GetCumul(mGlobal)

    End Sub

    Sub Print(ByVal PrinterSettings As PrinterSettings)
        BuildReport()

        Dim DocumentToPrint As New cDocumentToPrint(PrinterSettings)
        DocumentToPrint.Landscape = True

        Dim Settings As New cSettings
        Settings.LoadSettings() 'Charge les paramètres de l'entreprise

        '** Préparation de la page **
        Dim Page As cPage
        Dim Y As Integer = -1 'Point Y pour tracer la grille
        Dim DateStart As Date

        ' With no department the header falls back to today; otherwise the week starts at the
        ' first day of the first employee of the first department.
        If mListSummaryDept.Count = 0 Then
            DateStart = Now
        Else
            DateStart = mListSummaryDept(0).ListSummaryElement(0).ListWeekTime(0).uDate
        End If

        Page = New cPage
        ' Header coordinates are in page units: company block at the left, title box from 740 to
        ' 1042 so the right-aligned title at 1040 stays inside it.
        Page.AddElementRectangle(1, 12, 30, 393, 90, False, Drawing.Color.Black, Brushes.White) 'Rectangle Raison sociale
        Page.AddElementString(Settings.CompanyName, 20, 40, New Font("Arial", 13, FontStyle.Bold), Brushes.Black)
        Page.AddElementString(Settings.Address, 20, 60, New Font("Arial", 13, FontStyle.Regular), Brushes.Black)
        Page.AddElementString(Settings.Town, 20, 80, New Font("Arial", 13, FontStyle.Regular), Brushes.Black)

        Page.AddElementRectangle(1, 740, 30, 302, 50, True, Drawing.Color.Black, Brushes.Black) 'Rectangle Titre et date
        Page.AddElementStringRight("Rapport budgétaire", 1040, 40, New Font("Arial", 20, FontStyle.Bold), Brushes.White)
        Page.AddElementRectangle(1, 740, 82, 302, 38, False, Drawing.Color.Black, Brushes.White) 'Rectangle Titre et date
        ' The range shown covers seven days, from DateStart to DateStart plus 6.
        Page.AddElementString("Rapport du: " & DateStart.ToShortDateString & " au: " & DateStart.AddDays(6).ToShortDateString, 750, 90, New Font("Arial", 11, FontStyle.Bold), Brushes.Black)

        Y = 130
        ' Both helpers take Y by reference and move it down 22 per printed line, so the column
        ' header starts below whatever they wrote.
        AddProjectTable(Page, Y)
        AddCustomerTable(Page, Y)

        Page.AddElementRectangle(0, 12, Y, 52, 30, True, Drawing.Color.White, Brushes.Black)
        Page.AddElementStringCenter("# Mat", 12, Y, 52, 30, New Font("Arial", 11, FontStyle.Bold), Brushes.White)
        Page.AddElementRectangle(0, 64, Y, 140, 30, True, Drawing.Color.White, Brushes.Black) 'Employé 
        Page.AddElementStringCenter("Employé", 64, Y, 140, 30, New Font("Arial", 11, FontStyle.Bold), Brushes.White)
        ' Seven day columns, each 120 wide from x 205; for I = 6 the column spans 925 to 1044.
        ' Weekday and WeekdayName both use Sunday as first day, so the name matches the date.
        For I As Integer = 0 To 6
            Page.AddElementRectangle(0, 205 + (I * 120), Y, 119, 30, True, Drawing.Color.White, Brushes.Black)
            Page.AddElementStringCenter(WeekdayName(Weekday(DateStart.AddDays(I).Date, FirstDayOfWeek.Sunday), False, FirstDayOfWeek.Sunday), 204 + (I * 120), Y, 120, 16, New Font("Arial", 9, FontStyle.Bold), Brushes.White) 'Les jours de la semaine
            Page.AddElementStringCenter(DateStart.AddDays(I).Date.Day.ToString, 204 + (I * 120), Y + 16, 120, 16, New Font("Arial", 9, FontStyle.Bold), Brushes.White)
        Next

        ' Header height of 30 plus a 10 gap.
        Y += 40

        For Each dpmt In mListSummaryDept
            Page.AddElementString(dpmt.Name, 20, Y, New Font("Arial", 10, FontStyle.Bold), Brushes.Black)
            Y += 15
            For Each wtime In dpmt.ListSummaryElement
                ' One grid per employee, labelled with the employee of its first week time,
                ' followed by the department subtotal grid labelled with the department.
                AddGridToDocument(DocumentToPrint, Page, Y, wtime.ListWeekTime, wtime.ListWeekTime(0).Employee, Nothing)
            Next
            AddGridToDocument(DocumentToPrint, Page, Y, dpmt.SummaryElement.ListWeekTime, Nothing, dpmt)
        Next

        Y += 7

        Page.AddElementString("** Résultats Globalisés **", 20, Y, New Font("Arial", 10, FontStyle.Bold), Brushes.Black)
        Y += 15

        ' Passing neither employee nor department makes the grid print the Total label.
        AddGridToDocument(DocumentToPrint, Page, Y, mGlobalList, Nothing, Nothing)
        Y += 62

        ' Page here may be a later page than the one created above, since AddGridToDocument
        ' replaces it when it fills up.
        DocumentToPrint.AddPage(Page)


        '*** Impression ***
        Try
            DocumentToPrint.Print()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' With one project the job number and title fit on a single line; with several only job
    ''' numbers are listed and wrapped to a width of 950, each wrapped line taking 22 units.
    ''' </summary>
    Private Sub AddProjectTable(ByRef Page As Elrovo.DLL.cPage, ByRef CurrentYPos As Integer)

        Dim Common As New Elrovo.DLL.Common
        Dim strStringProjects As New System.Text.StringBuilder

        If mProjectList.Count > 0 Then   'Si des projets sont sélectioné
            If mProjectList.Count = 1 Then  'Si un seul projet
                strStringProjects.Append("Projet :  ►" & mProjectList(0).JobNumber & " " & mProjectList(0).Title)

                Page.AddElementString(strStringProjects.ToString, 20, CurrentYPos, New System.Drawing.Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)

                CurrentYPos += 22
            Else
                strStringProjects.Append("Projets : ")
                For Each Project As cProject In mProjectList
                    strStringProjects.Append(" ►" & Project.JobNumber & "   ")
                Next

                Dim projList = New List(Of String)
                projList = Common.StringWrap(My.Resources.ResShared.AddIcon16, strStringProjects.ToString, New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point), 950)

                For Each projet As String In projList
                    Page.AddElementString(projet, 20, CurrentYPos, New System.Drawing.Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)

                    CurrentYPos += 22
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same layout as the project table: one customer shows name, town and phone, several show name
    ''' and phone wrapped to 950, with 22 units per line.
    ''' </summary>
    Private Sub AddCustomerTable(ByRef Page As Elrovo.DLL.cPage, ByRef CurrentYPos As Integer)

        Dim Common As New Elrovo.DLL.Common
        Dim strStringCustomers As New System.Text.StringBuilder

        If mCustomerList.Count > 0 Then 'Le tableau ne s'affiche que s'il y a au moins un client
            If mCustomerList.Count = 1 Then  'Si un seul client
                strStringCustomers.Append("Client :  ♀" & mCustomerList(0).Info_Name & " " & mCustomerList(0).Info_Town & "... Tél.: " & mCustomerList(0).Info_Phone)

                Page.AddElementString(strStringCustomers.ToString, 20, CurrentYPos, New Font("Arial", 9), Brushes.Black)

                CurrentYPos += 22
            Else
                strStringCustomers.Append("Clients : ")
                For Each Customer As hCustomers In mCustomerList
                    strStringCustomers.Append(" ♀" & Customer.Info_Name & " " & Customer.Info_Phone & "   ")
                Next

                Dim custList = New List(Of String)
                custList = Common.StringWrap(My.Resources.ResShared.AddIcon16, strStringCustomers.ToString, New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point), 950)

                For Each cust As String In custList
                    Page.AddElementString(cust, 20, CurrentYPos, New Font("Arial", 9), Brushes.Black)

                    CurrentYPos += 22
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws one 48-high row: the upper half holds each day's hours and cost, the lower gray half
    ''' the running cumulative hours and cost. Page and CurrentYpos are by reference because a full
    ''' page is handed to Document and replaced.
    ''' </summary>
    Private Sub AddGridToDocument(ByRef Document As cDocumentToPrint, ByRef Page As cPage, ByRef CurrentYpos As Integer, ByVal ListWeekTime As List(Of cWeekTime), ByVal Employee As cEmployee, ByVal Dept As cSummaryDept)
        Dim i As Integer = 0
        Dim Color As System.Drawing.Brush

        For Each wtime In ListWeekTime
            ' The row label is redrawn on every day iteration at the same place; an employee row
            ' gets badge, full name and a Cumulatif caption beside the gray lower half.
            If Not Employee Is Nothing Then
                Page.AddElementRectangle(1, 12, CurrentYpos, 52, 48, False, Drawing.Color.Black, Brushes.White)
                Page.AddElementStringCenter(Employee.Badge, 12, CurrentYpos, 52, 24, New Font("Arial", 10, FontStyle.Regular), Brushes.Black)
                Page.AddElementRectangle(1, 64, CurrentYpos + 24, 140, 24, True, Drawing.Color.White, Brushes.LightGray)
                Page.AddElementRectangle(1, 64, CurrentYpos, 140, 48, False, Drawing.Color.Black, Brushes.White)
                Page.AddElementStringRight(Employee.FirstName & " " & Employee.LastName, 204, CurrentYpos + 2, New Font("Arial", 9, FontStyle.Regular), Brushes.Black)
                Page.AddElementStringRight("→ Cumulatif", 204, CurrentYpos + 26, New Font("Arial", 9, FontStyle.Regular), Brushes.Black)
            End If
            If Not Dept Is Nothing Then
                Page.AddElementStringRight(Dept.Name, 204, CurrentYpos + 2, New Font("Arial", 9, FontStyle.Regular), Brushes.Black)
            End If
            If Employee Is Nothing And Dept Is Nothing Then
                Page.AddElementStringRight("Total", 204, CurrentYpos + 2, New Font("Arial", 10, FontStyle.Regular), Brushes.Black)
            End If

            ' Day cell x is 204 + i × 120; for i = 3 the cell starts at 564, hours end at 612, the
            ' dashed divider sits at 610 and cost ends at 682.
            Page.AddElementRectangle(1, 204 + (i * 120), CurrentYpos + 24, 120, 24, True, Drawing.Color.LightGray, Brushes.LightGray)

            Page.AddElementRectangle(1, 204 + (i * 120), CurrentYpos, 120, 48, False, Drawing.Color.Black, Brushes.White)
            Page.AddElementLine(Drawing.Color.Black, 0, 250 + (i * 120), CurrentYpos, 250 + (i * 120), CurrentYpos + 48, System.Drawing.Drawing2D.DashStyle.Dash)
            ' Days with zero hours print their hours and cost in gray so worked days stand out.
            If wtime.uTimeToDouble = 0 Then
                Color = Brushes.Gray
            Else
                Color = Brushes.Black
            End If
            Page.AddElementStringRight(wtime.uTimeToString, 204 + (i * 120) + 48, CurrentYpos, New Font("Arial", 8, FontStyle.Regular), Color) 'Heure normal
            Page.AddElementStringRight(FormatCurrency(wtime.Cost, 2), 204 + (i * 120) + 118, CurrentYpos, New Font("Arial", 8, FontStyle.Regular), Color) 'Cout normal

            Page.AddElementStringRight(wtime.TimeCumulToString, 204 + (i * 120) + 48, CurrentYpos + 24, New Font("Arial", 8, FontStyle.Regular), Brushes.Black)
            Page.AddElementStringRight(FormatCurrency(wtime.CostCumul, 2), 204 + (i * 120) + 118, CurrentYpos + 24, New Font("Arial", 8, FontStyle.Regular), Brushes.Black)
            i += 1

            ' At most seven days are drawn even if the list holds more entries.
            If i = 7 Then Exit For
        Next

        CurrentYpos += 48
        ' Past 700 the row is closed with a continuation note, the page is added to the document
        ' and a fresh page starts at 10; for example a row at 690 ends at 738 and triggers the
        ' break.
        If CurrentYpos > 700 Then
            Page.AddElementStringRight("Suite à la page suivante..", 1050, CurrentYpos, New Font("Arial", 12, FontStyle.Italic), Brushes.Black)
            Document.AddPage(Page)
            Page = New cPage
            CurrentYpos = 10
        End If
    End Sub

End Class
