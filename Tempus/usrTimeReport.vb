' Lets the user choose departments, employees, customers, projects, a period and paid/billed
' filters, then builds one tab per checked employee, each holding a usrTimeAnalyse control loaded
' with those choices. Load reads registration certificate 0: if it is revoked, the action buttons
' are disabled, no lists are loaded and picTitle paints a revocation notice. Checking departments
' reloads the employee list, and the print buttons walk the tabs and pass each analyse control's
' report or punches to a printer picked in a dialog. Punch change requests from the child controls
' are relayed through the AlterPunch event. Each checklist and its backing m list are kept in the
' same order, and every lookup by position depends on that.
Imports Elrovo.DLL
Imports System.Drawing.Printing

Public Class usrTimeReport
    ''' <summary>
    ''' Raised only by AlterPunchRaiser, which every analyse control built in ProcessAnalyse is
    ''' wired to, so the host sees punch changes from any tab.
    ''' </summary>
    Public Event AlterPunch(ByVal ListPunch As List(Of cPunch), ByVal EmployeeID As Integer)

    ''' <summary>
    ''' Refers only to the most recently built analyse control; the others are reached through the
    ''' tab pages in tabList.
    ''' </summary>
    Private WithEvents mTimeAnalyse As usrTimeAnalyse
    ''' <summary>
    ''' Set from dtpFrom at the end of ProcessAnalyse and passed as the period start to both the
    ''' summary and budget printouts.
    ''' </summary>
    Private mDateFrom As DateTime
    Private mDateTo As DateTime
    ''' <summary>
    ''' Kept in the same order as the lstchkEmployees items, so an item index is also an index into
    ''' this list.
    ''' </summary>
    Private mListEmp As New List(Of cEmployee)
    ''' <summary>
    ''' Same order as cklCustomers items; mProjects below matches cklProjects and mListDept matches
    ''' lstchkDept in the same way.
    ''' </summary>
    Private mCustomers As New List(Of hCustomers)
    Private mProjects As New List(Of cProject)
    Private mListDept As New List(Of cDept)
    Private mDept As New cDept
    ''' <summary>
    ''' Projects and customers picked by the last ProcessAnalyse; both are given to each tab and to
    ''' the budget printout, and both are cleared and refilled on the next analysis.
    ''' </summary>
    Private mProjectList As New List(Of cProject)
    Private mCustomerList As New List(Of hCustomers)
    ''' <summary>
    ''' Departments checked in lstchkDept; LoadEmployeeList passes them to LoadEmployees to narrow
    ''' the employee list.
    ''' </summary>
    Private mFilterDept As New List(Of cDept)
    Private mUser As cUser
    Private mCertificate As cCertificateObj
    ''' <summary>
    ''' While True, dtpFrom_ValueChanged leaves dtpTo alone so that an explicit end date is kept.
    ''' </summary>
    Private mAutoAnalyse As Boolean = False

    ''' <summary>
    ''' Budget printing is allowed only for admin users, and a Nothing value leaves the button as it
    ''' is. usrTimeReport_Load also enables this button when the certificate is valid, so the final
    ''' state depends on which of the two runs last.
    ''' </summary>
    Public Property User() As cUser
        Get
            Return mUser
        End Get
        Set(ByVal Value As cUser)
            mUser = Value
            If Not mUser Is Nothing Then
                btnPrintBudget.Enabled = mUser.Admin
            End If
        End Set
    End Property

    Public Sub RefreshEmployees()
        LoadEmployeeList()
    End Sub

    Public Sub RefreshCustomers()
        LoadCustomers()
    End Sub

    Public Sub RefreshProjects()
        LoadProjects()
    End Sub

    ''' <summary>
    ''' Reloads the analyse controls on every tab page whose Visible is True. Each child control is
    ''' cast to usrTimeAnalyse, so a tab page must hold nothing else.
    ''' </summary>
    Public Sub DoneCommit()
        Dim p As Control
        Dim pControl As Control
        For Each p In tabList.TabPages
            If p.Visible = True Then
                For Each pControl In p.Controls
                    Dim pUsrTime As usrTimeAnalyse = pControl
                    pUsrTime.ReLoadData()
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Relies on mCertificate, which usrTimeReport_Load sets.
    ''' </summary>
    Private Sub picTitle_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim pTools As New cTools
        If mCertificate.Revocated Then
            pTools.DrawText(e, "Certificat révoqué", 1, 5, "Arial", 28, Brushes.White, FontStyle.Bold Or FontStyle.Italic)
        Else
            pTools.DrawText(e, "Rapport de temps", 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold Or FontStyle.Italic)
        End If
    End Sub

    Private Sub usrTimeReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pReg As New cRegistration
        ' The revocation flag read here controls both the buttons below and the title that
        ' picTitle_Paint draws.
        mCertificate = pReg.GetCertificate(0)
        If mCertificate.Revocated Then
            btnAnalyse.Enabled = False
            btnPrintAllReports.Enabled = False
            btnPrintBudget.Enabled = False
            btnPrintSummary.Enabled = False
        Else
            LoadDeptList()
            LoadEmployeeList()
            LoadCustomers()
            LoadProjects()
            btnAnalyse.Enabled = True
            btnPrintAllReports.Enabled = True
            btnPrintBudget.Enabled = True
            btnPrintSummary.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Adds names in the same order as mListDept, so a checked item's index finds its department.
    ''' </summary>
    Private Sub LoadDeptList()
        Dim pDept As cDept
        mListDept = mDept.GetList
        lstchkDept.Items.Clear()
        lstchkDept.ClearSelected()
        For Each pDept In mListDept
            lstchkDept.Items.Add(pDept.Name)
        Next
    End Sub

    ''' <summary>
    ''' Reloading the list clears all employee checks, so only the employee with this ID is checked
    ''' when the analysis runs. If no ID matches, nothing is checked and the analysis builds no
    ''' tabs. DoEvents lets the check display before the analysis starts.
    ''' </summary>
    Public Sub ProcessEmployeeData(ByVal EmployeeID As Integer)
        LoadEmployeeList()
        For Each pEmp As cEmployee In mListEmp
            If pEmp.ID = EmployeeID Then
                lstchkEmployees.SetItemChecked(mListEmp.IndexOf(pEmp), True)
            End If
        Next
        Application.DoEvents()
        ProcessAnalyse()
    End Sub

    ''' <summary>
    ''' Rebuilds the employee checklist under the current department filter, which drops any
    ''' existing checks, and refreshes the week labels on the two period options.
    ''' </summary>
    Private Sub LoadEmployeeList()
        Dim pEmp As New cEmployee
        Dim pEmployee As cEmployee
        Dim pDayOfWeek As DayOfWeek
        Dim pNbDay As Integer = 0
        mListEmp = pEmp.LoadEmployees(False, True, False, "", "", mFilterDept)
        lstchkEmployees.Items.Clear()
        For Each pEmployee In mListEmp
            lstchkEmployees.Items.Add("#" & pEmployee.Badge & "->" & pEmployee.FirstName & " " & pEmployee.LastName)
        Next
        ' Counts back to the most recent Sunday, giving 0 if today is Sunday. For a Wednesday,
        ' pNbDay goes -1, -2 and then -3, where the date is a Sunday. Last week then runs from
        ' Now-10 (the previous Sunday) to Now-4 (Saturday), and the current week runs from Now-3
        ' to today.
        Do
            pDayOfWeek = Now.DayOfWeek
            If pDayOfWeek = DayOfWeek.Sunday Then Exit Do
            pNbDay -= 1
        Loop While (Now.AddDays(pNbDay).DayOfWeek <> DayOfWeek.Sunday)
        optLastWeek.Text = "Semaine dernière (Du:" & Format(Now.AddDays(pNbDay - 7), "yyyy-MM-dd") & " Au: " & Format(Now.AddDays(pNbDay - 1), "yyyy-MM-dd") & ")"
        optCurrentWeek.Text = "Semaine courante (Du:" & Format(Now.AddDays(pNbDay), "yyyy-MM-dd") & " Au: " & Format(Now, "yyyy-MM-dd") & ")"
    End Sub

    Private Sub LoadCustomers()
        Dim pCustomer As New hCustomers
        Dim pCust As hCustomers
        mCustomers = pCustomer.GetList
        cklCustomers.Items.Clear()
        For Each pCust In mCustomers
            cklCustomers.Items.Add(pCust.Info_Name)
        Next
    End Sub

    Private Sub LoadProjects()
        Dim pProject As New cProject
        Dim pProj As cProject
        ' Only projects in the Active state are listed.
        mProjects = pProject.GetListProjects(cProject.ProjectActive.Active, False, False)
        cklProjects.Items.Clear()
        For Each pProj In mProjects
            cklProjects.Items.Add("#" & pProj.JobNumber & ", " & pProj.Title)
        Next
    End Sub

    Private Sub btnAnalyse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnalyse.Click
        ProcessAnalyse()
    End Sub

    ''' <summary>
    ''' Drops all current tabs, works out the project and customer selection, and then adds a tab
    ''' for each checked employee whose analysis finds data.
    ''' </summary>
    Private Sub ProcessAnalyse()
        Dim pProjIndex As Object
        Dim pProj As cProject
        Dim pCust As hCustomers
        Dim pEmp As cEmployee
        Dim pTabpage As TabPage
        Dim pNbDay As Integer
        Dim pCustList As New List(Of cHoliday)
        Dim pHoliday As New cHoliday
        Dim pCustIndex As Object
        Dim pFirstCustomerId As Integer = 0
        Dim pMessage As String
        Dim pShowPaid As cPunch.ShowPaidStatus
        Dim pShowBilled As cPunch.ShowBilledStatus

        ' Uses dtpFrom's year, the year before and the year after, and loads the list once for all
        ' tabs.
        pCustList = pHoliday.GetHolidays(dtpFrom.Value.Year, dtpFrom.Value.Year - 1, dtpFrom.Value.Year + 1)
        ' The radio options become filter enums, and when neither specific option is checked the
        ' value is All. The billed options below follow the same rule.
        If optPaid.Checked Then
            pShowPaid = cPunch.ShowPaidStatus.Paid
        ElseIf optUnpaid.Checked Then
            pShowPaid = cPunch.ShowPaidStatus.UnPaid
        Else
            pShowPaid = cPunch.ShowPaidStatus.All
        End If

        If optBilledYes.Checked Then
            pShowBilled = cPunch.ShowBilledStatus.Billed
        ElseIf optBilledNo.Checked Then
            pShowBilled = cPunch.ShowBilledStatus.UnBilled
        Else
            pShowBilled = cPunch.ShowBilledStatus.All
        End If
        ' The pages are copied before Clear so that they, and the analyse controls on them, can be
        ' disposed once they are detached.
        Dim pOldPages As New List(Of TabPage)
        For Each pOldPage As TabPage In tabList.TabPages
            pOldPages.Add(pOldPage)
        Next
        tabList.TabPages.Clear()
        For Each pOldPage As TabPage In pOldPages
            pOldPage.Dispose()
        Next
        mProjectList.Clear()
        ' A checked item is matched to its project by its position in cklProjects, which relies on
        ' the two lists staying in the same order. The matched project is then reloaded by ID.
        For Each pProjIndex In cklProjects.CheckedItems
            For Each pProj In mProjects
                If cklProjects.Items.IndexOf(pProjIndex) = mProjects.IndexOf(pProj) Then
                    pProj = pProj.GetProject(pProj.ID)
                    mProjectList.Add(pProj)
                End If
            Next
        Next
        mCustomerList.Clear()
        ' Customers are matched the same way but used as listed, with no reload.
        For Each pCustIndex In cklCustomers.CheckedItems
            For Each pCust In mCustomers
                If cklCustomers.Items.IndexOf(pCustIndex) = mCustomers.IndexOf(pCust) Then
                    mCustomerList.Add(pCust)
                End If
            Next
        Next
        pMessage = String.Empty
        ' Applies only when no customer is checked and several projects are. The first project
        ' with a customer sets pFirstCustomerId, and later projects with a different customer are
        ' added to the warning. For example, with customers 5, 5 and 7, the project with 7 is
        ' listed, and the customer is not added because not all three match.
        If mCustomerList.Count = 0 And mProjectList.Count > 1 Then
            For Each pProj In mProjectList
                If pFirstCustomerId > 0 And pProj.CustomerID > 0 And pProj.CustomerID <> pFirstCustomerId Then
                    If pMessage = "" Then
                        pMessage = "Vous êtes sur le point d'analyser plusieurs projets de clients différents. Veuillez vous assurer de la conformité du rapport pour les fins de facturation. " & vbCrLf & "Projets:" & vbCrLf
                    End If
                    pMessage &= vbCrLf & "   #" & pProj.JobNumber & " " & pProj.Title
                ElseIf pFirstCustomerId = 0 And pProj.CustomerID > 0 Then
                    pFirstCustomerId = pProj.CustomerID
                End If
            Next
            ' The customer is added, and so filters the punches, only when every project is its.
            If pFirstCustomerId > 0 And mProjectList.TrueForAll(Function(p) p.CustomerID = pFirstCustomerId) Then
                Dim pNewCust As New hCustomers
                pNewCust.LoadCustomerInfo(pFirstCustomerId)
                mCustomerList.Add(pNewCust)
            End If
        End If
        ' The warning is only informational, and the analysis goes on either way.
        If pMessage <> "" Then
            MsgBox(pMessage, MsgBoxStyle.Information, "Rapport d'activités")
        End If
        For Each pEmp In mListEmp
            ' The check state is read at the employee's index in mListEmp, which matches its
            ' checklist position.
            If lstchkEmployees.GetItemCheckState(mListEmp.IndexOf(pEmp)) = CheckState.Checked Then
                pTabpage = New Windows.Forms.TabPage
                mTimeAnalyse = New usrTimeAnalyse
                ' Routes this control's punch changes to AlterPunch.
                AddHandler mTimeAnalyse.AlterPunchRaiser, AddressOf AlterPunchRaiser
                pTabpage.Controls.Clear()
                pTabpage.BringToFront()
                pTabpage.Width = tabList.Width
                pTabpage.Visible = True
                pTabpage.Text = pEmp.FirstName & " " & pEmp.LastName
                pTabpage.Controls.Add(mTimeAnalyse)
                mTimeAnalyse.Left = 1
                mTimeAnalyse.Top = 1
                mTimeAnalyse.Width = pTabpage.Width
                mTimeAnalyse.Height = pTabpage.Height
                mTimeAnalyse.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                mTimeAnalyse.ProjectList = mProjectList
                mTimeAnalyse.CustomerList = mCustomerList
                mTimeAnalyse.EmployeeID = pEmp.ID
                mTimeAnalyse.ListHolidays = pCustList
                ' Repeats the Sunday count from LoadEmployeeList, so the periods here match the
                ' option labels.
                pNbDay = 0
                Do
                    If Now.DayOfWeek = DayOfWeek.Sunday Then Exit Do
                    pNbDay -= 1
                Loop While (Now.AddDays(pNbDay).DayOfWeek <> DayOfWeek.Sunday)
                If optLastWeek.Checked Then
                    mTimeAnalyse.TimeFrom = Format(Now.AddDays(pNbDay - 7), "yyyy-MM-dd")
                    mTimeAnalyse.TimeTo = Format(Now.AddDays(pNbDay - 1), "yyyy-MM-dd")
                ElseIf optCurrentWeek.Checked Then
                    mTimeAnalyse.TimeFrom = Format(Now.AddDays(pNbDay), "yyyy-MM-dd")
                    mTimeAnalyse.TimeTo = Format(Now, "yyyy-MM-dd")
                Else
                    mTimeAnalyse.TimeFrom = dtpFrom.Value
                    mTimeAnalyse.TimeTo = dtpTo.Value
                End If
                ' Writes the period back to the pickers. Setting dtpFrom makes dtpTo six days
                ' later, so dtpTo must be set after it to keep the analysed end date.
                dtpFrom.Value = mTimeAnalyse.TimeFrom
                dtpTo.Value = mTimeAnalyse.TimeTo
                mTimeAnalyse.LoadData(pShowPaid, pShowBilled)
                ' An employee with no data gets no tab, and the unused control and page are
                ' disposed.
                If mTimeAnalyse.ContainsData = True Then
                    mTimeAnalyse.Visible = True
                    tabList.TabPages.Add(pTabpage)
                Else
                    mTimeAnalyse.Dispose()
                    pTabpage.Dispose()
                End If
            End If
        Next
        ' If no employee was checked, this is simply the value the user left in dtpFrom.
        mDateFrom = dtpFrom.Value
    End Sub

    Private Sub optTimeSpan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTimeSpan.CheckedChanged
        If optTimeSpan.Checked Then
            lblFrom.Enabled = True
            lblTo.Enabled = True
            dtpFrom.Enabled = True
            dtpTo.Enabled = True
        Else
            lblFrom.Enabled = False
            lblTo.Enabled = False
            dtpFrom.Enabled = False
            dtpTo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Applies chkAll's state to every employee item.
    ''' </summary>
    Private Sub chkAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAll.CheckedChanged
        Dim pFirstIndex As Integer = 0
        Dim pLastIndex As Integer = pFirstIndex
        pFirstIndex = 0
        pLastIndex = lstchkEmployees.Items.Count - 1
        For pFirstIndex = pFirstIndex To pLastIndex
            lstchkEmployees.SetItemCheckState(pFirstIndex, chkAll.CheckState)
        Next
    End Sub

    Private Sub btnPrintAllReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAllReports.Click
        Dim pMsg As Boolean
        Dim pTab As TabPage
        Dim pControl As Control
        Dim pPrinter As PrinterSettings = Nothing
        Dim pPD As New PrintDialog
        Dim pPrintResult As DialogResult

        pMsg = False
        Dim pDialog As New DialogResult
        pDialog = DialogResult.No
        ' If any tab holds a partial report, the question below is skipped and pDialog stays No.
        For Each pTab In tabList.TabPages
            For Each pControl In pTab.Controls
                Dim pTime As usrTimeAnalyse = pControl
                pMsg = pMsg OrElse pTime.IsPartialReport
            Next
        Next
        ' The answer is passed to each report's print. Cancel stops before any printer is chosen.
        If pMsg = False Then
            pDialog = MsgBox("Voulez vous inscrire les heures imprimées comme étant 'Traitées' ?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.DefaultButton1 Or MsgBoxStyle.Question, "Impression de rapports")
            If pDialog = DialogResult.Cancel Then Exit Sub
        End If
        ' pPrinter is always Nothing here, so the print dialog is always shown, and cancelling it
        ' prints nothing.
        If (pPrinter Is Nothing) Then
            pPrintResult = pPD.ShowDialog
            If pPrintResult = DialogResult.Cancel Then
                pPrinter = Nothing
                Exit Sub
            Else
                pPrinter = New System.Drawing.Printing.PrinterSettings
                pPrinter = pPD.PrinterSettings
            End If
        End If
        For Each pTab In tabList.TabPages
            For Each pControl In pTab.Controls
                Dim pTime As usrTimeAnalyse = pControl
                pTime.PrintReport(pPrinter, True, pDialog)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Public handler attached to each analyse control in ProcessAnalyse. It relays the request
    ''' unchanged.
    ''' </summary>
    Public Sub AlterPunchRaiser(ByVal ListPunch As List(Of cPunch), ByVal EmployeeID As Integer)
        RaiseEvent AlterPunch(ListPunch, EmployeeID)
    End Sub

    Private Sub dtpFrom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFrom.Validated
    End Sub

    ''' <summary>
    ''' Picking a From date sets To six days later, which gives a seven-day span counting both ends,
    ''' except while mAutoAnalyse is set.
    ''' </summary>
    Private Sub dtpFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFrom.ValueChanged
        If mAutoAnalyse = False Then
            dtpTo.Value = dtpFrom.Value.AddDays(6)
        End If
    End Sub

    ''' <summary>
    ''' Collects the punches from every tab into one condensed report, using mDateFrom from the last
    ''' analysis as the period start. Cancelling the dialog prints nothing.
    ''' </summary>
    Private Sub btnPrintSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintSummary.Click
        Dim pPrint As New cPrintCondenseTimeReport
        Dim pSum As New cSummaryElement
        Dim pTab As TabPage
        Dim pControl As Control
        Dim pPrinter As PrinterSettings = Nothing
        Dim ppd As New PrintDialog
        Dim printResume As DialogResult
        Dim pBase As New cWeekTime
        If (pPrinter Is Nothing) Then
            printResume = ppd.ShowDialog
            If printResume = DialogResult.Cancel Then
                pPrinter = Nothing
                Exit Sub
            Else
                pPrinter = New PrinterSettings
                pPrinter = ppd.PrinterSettings
            End If
        End If
        For Each pTab In tabList.TabPages
            For Each pControl In pTab.Controls
                Dim pTime As usrTimeAnalyse = pControl
                pPrint.AddPunchList(pTime.GetPunchList, mDateFrom)
            Next
        Next
        pPrint.Print(pPrinter)
    End Sub

    ''' <summary>
    ''' Works like the summary printout, but also passes the projects and customers picked by the
    ''' last analysis.
    ''' </summary>
    Private Sub btnPrintBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintBudget.Click
        Dim pTab As TabPage
        Dim pControl As Control
        Dim pPrintBudget As New cPrintBudgetReport
        Dim pPrinter As PrinterSettings = Nothing
        Dim ppd As New PrintDialog
        Dim printReport As DialogResult
        If (pPrinter Is Nothing) Then
            printReport = ppd.ShowDialog
            If printReport = DialogResult.Cancel Then
                pPrinter = Nothing
                Exit Sub
            Else
                pPrinter = New PrinterSettings
                pPrinter = ppd.PrinterSettings
            End If
        End If

        For Each pTab In tabList.TabPages
            For Each pControl In pTab.Controls
                Dim pTime As usrTimeAnalyse = pControl
                pPrintBudget.AddPunchList(pTime.GetPunchList, mDateFrom)
            Next
        Next
        pPrintBudget.Projects = mProjectList
        pPrintBudget.Customers = mCustomerList
        pPrintBudget.Print(pPrinter)
    End Sub

    Private Sub usrTimeReport_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' On forms wider than 1176 pixels, the customer and project groups sit side by side at the
        ' top. Otherwise they are stacked in one column, and the analyse button follows the
        ' project group's left edge in both layouts.
        If Me.Width > 1176 Then
            grpCustomers.Width = 211
            grpCustomers.Height = GroupBox1.Height
            Application.DoEvents()
            grpCustomers.Left = 689
            grpCustomers.Top = 58

            grpProjects.Width = 211
            grpProjects.Height = 227
            Application.DoEvents()
            grpProjects.Left = 926
            grpProjects.Top = 58
        Else
            grpCustomers.Width = 211
            grpCustomers.Height = 104
            Application.DoEvents()
            grpCustomers.Left = 689
            grpCustomers.Top = 58

            grpProjects.Width = 211
            grpProjects.Height = 119
            Application.DoEvents()
            grpProjects.Left = 689
            grpProjects.Top = 166

        End If
        btnAnalyse.Left = grpProjects.Left

    End Sub

    Private Sub optCurrentWeek_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCurrentWeek.CheckedChanged

    End Sub

    Private Sub lstchkDept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstchkDept.Click

    End Sub

    ''' <summary>
    ''' Rebuilds the department filter from the checked items by position and reloads employees,
    ''' which clears all employee checks.
    ''' </summary>
    Private Sub lstchkDept_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstchkDept.SelectedIndexChanged
        Dim pIndex As Object
        mFilterDept.Clear()
        Application.DoEvents()
        For Each pIndex In lstchkDept.CheckedItems
            mFilterDept.Add(mListDept.Item(lstchkDept.Items.IndexOf(pIndex)))
        Next
        LoadEmployeeList()
    End Sub

    ''' <summary>
    ''' Leaves the employee list as loaded, checks only the employee with this ID and runs the
    ''' analysis. An unknown ID leaves every employee unchecked.
    ''' </summary>
    Public Sub SetNewEmployee(ByVal ID As Integer)
        For Each pEmp As cEmployee In mListEmp
            If pEmp.ID = ID Then
                lstchkEmployees.SetItemCheckState(mListEmp.IndexOf(pEmp), CheckState.Checked)
            Else
                lstchkEmployees.SetItemCheckState(mListEmp.IndexOf(pEmp), CheckState.Unchecked)
            End If
        Next
        ProcessAnalyse()
    End Sub

    ''' <summary>
    ''' Sets a custom range for a single customer across all listed employees. Because a customer is
    ''' now checked, the customer inference in ProcessAnalyse is skipped, and checked projects stay
    ''' as they were.
    ''' </summary>
    Public Sub SetCustomerAndAnalyseTimeReport(ByVal ID As Integer, ByVal DateStart As DateTime, ByVal DateEnd As DateTime)
        Dim i As Integer
        Dim pLastIndex As Integer

        ' dtpTo is set first, and mAutoAnalyse is held True so that changing dtpFrom does not
        ' overwrite DateEnd with From plus six days.
        mAutoAnalyse = True
        optTimeSpan.Checked = True
        dtpTo.Value = DateEnd
        dtpFrom.Value = DateStart
        mAutoAnalyse = False
        For Each pCustomer As hCustomers In mCustomers
            If pCustomer.ID = ID Then
                cklCustomers.SetItemCheckState(mCustomers.IndexOf(pCustomer), CheckState.Checked)
            Else
                cklCustomers.SetItemCheckState(mCustomers.IndexOf(pCustomer), CheckState.Unchecked)
            End If
        Next
        i = 0
        pLastIndex = lstchkEmployees.Items.Count() - 1
        For i = 0 To pLastIndex
            lstchkEmployees.SetItemCheckState(i, CheckState.Checked)
        Next
        ProcessAnalyse()
    End Sub

End Class
