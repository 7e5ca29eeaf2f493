Imports System.Drawing.Printing
Imports Elrovo.DLL
Imports System.ServiceModel

''' <summary>
''' User control that loads one employee's punches for a date range and shows them in a grid with
''' compiled, per-period, holiday and time-bank totals. It prints them as a time sheet or passes
''' them to an activity report. LoadData must run first, either directly, through the two-filter
''' overload, or again through ReLoadData with the filters it stored, because it fills the punch
''' list, period totals and spans that the reports and grid clicks read. Printing the time sheet can
''' apply the time bank and mark the shown punches as paid, and printing the activity report can
''' mark them as billed; each choice is kept in mApplyPaidYN or mApplyBilledYN. A click in a row's
''' last column raises AlterPunchRaiser so the host can edit that punch.
''' </summary>
Public Class usrTimeAnalyse
    ''' <summary>
    ''' Raised from the grid with a one-element list holding the punch freshly reloaded by ID, plus
    ''' the employee it belongs to; the host decides how the punch is edited.
    ''' </summary>
    Event AlterPunchRaiser(ByVal ListPunch As List(Of cPunch), ByVal EmployeeID As Integer)
    Dim mEmployeeID As Integer
    Dim mTimeFrom As DateTime
    Dim mTimeTo As DateTime
    Dim mStatus As hTime.TimeStatus
    ''' <summary>
    ''' Set by LoadData to whether the history query returned at least one punch, so it means
    ''' nothing before the first load.
    ''' </summary>
    Dim mContainsData As Boolean
    ''' <summary>
    ''' Helper instance used for its query and status methods (GetPunchHistory, ContainsUnPaid,
    ''' AllUnPaid, ContainsUnBilled) rather than as one of the listed punches.
    ''' </summary>
    Dim mPunch As cPunch = New cPunch
    ''' <summary>
    ''' Punches of the current range in the order GetPunchHistory returns them; the grid, both
    ''' reports and the paid and billed updates all walk this same list.
    ''' </summary>
    Dim mListPunch As List(Of cPunch) = New List(Of cPunch)
    Dim mTool As cTools = New cTools
    ''' <summary>
    ''' Compiled worked time of the closed punches, reset and rebuilt on each LoadData.
    ''' </summary>
    Dim mTimeSpan As TimeSpan = New TimeSpan
    Dim mEmployee As cEmployee = New cEmployee
    Dim mSettings As cSettings = New cSettings
    Dim mPauses As TimeSpan
    ''' <summary>
    ''' Holiday time to pay, the sum of holiday-pay time and worked-holiday pay time.
    ''' </summary>
    Dim mHoliday As TimeSpan = New TimeSpan
    ''' <summary>
    ''' Time to pay: compiled time plus holiday time minus the calculated bank, taken before the
    ''' holiday bank parts are added to mTimeBank.
    ''' </summary>
    Dim mTimeTotal As TimeSpan
    ''' <summary>
    ''' Once chosen, later prints of either report reuse this printer without the dialog; Nothing
    ''' means the dialog is shown.
    ''' </summary>
    Dim mPrinterSettings As PrinterSettings
    ''' <summary>
    ''' Paid status written to every listed punch after a time-sheet print; it stays Notset until a
    ''' Yes answer, and once Pay is set the question is no longer asked by this control.
    ''' </summary>
    Dim mApplyPaidYN As cPunch.ApplyPaidYN = cPunch.ApplyPaidYN.Notset
    ''' <summary>
    ''' Net bank change: positive adds to the bank, negative takes from it. The printout and label
    ''' show the amount without sign and let the caption give the direction.
    ''' </summary>
    Dim mTimeBank As TimeSpan = New TimeSpan
    ''' <summary>
    ''' True when the report is limited to projects or customers; such a report never offers to mark
    ''' hours as treated and skips the time bank simulation.
    ''' </summary>
    Dim mIsPartialReport As Boolean = False
    ''' <summary>
    ''' Billed status written to every listed punch after an activity-report print, Notset until a
    ''' Yes answer.
    ''' </summary>
    Dim mApplyBilledYN As cPunch.ApplyBilledYN = cPunch.ApplyBilledYN.Notset
    Dim mProjectList As List(Of cProject) = New List(Of cProject)
    ''' <summary>
    ''' Filters of the last LoadData call, kept together with the project list so ReLoadData can
    ''' repeat the same query.
    ''' </summary>
    Dim mFilterPaidYN As cPunch.ShowPaidStatus
    Dim mFilterBilledYN As cPunch.ShowBilledStatus
    Dim mFilterCustomerList As List(Of Integer)
    'PERIODES DE TEMPS
    Dim mPunchPeriodList As List(Of cPeriodTime) = New List(Of cPeriodTime)
    ''' <summary>
    ''' Configured work periods. mPunchPeriodList holds one cPeriodTime per entry of this list,
    ''' matched on ID, carrying the time accumulated in that period.
    ''' </summary>
    Dim mDefaultPeriodList As List(Of cWorkPeriod) = New List(Of cWorkPeriod)
    Dim mWorkPeriod As cWorkPeriod = New cWorkPeriod
    'DEPARTEMENT / EMPLOYES (periode)
    Dim mListDept As List(Of cDept) = New List(Of cDept)
    ''' <summary>
    ''' Supplied by the host through ListHolidays and passed as is to FetchTimeHoliday; it is not
    ''' created in this control.
    ''' </summary>
    Dim mListHolidays As List(Of cHoliday)
    'PROJET
    Dim mProject As cProject = New cProject
    ''' <summary>
    ''' Customers chosen by the host. The two-argument LoadData turns them into IDs, and the
    ''' activity report receives the objects themselves.
    ''' </summary>
    Dim mCustomerList As List(Of hCustomers) = New List(Of hCustomers)
    'WEEK TIME
    Dim mListWeekTime As List(Of cWeekTime) = New List(Of cWeekTime)
    Dim mListSummaryDept As List(Of cSummaryDept) = New List(Of cSummaryDept)
    ''' <summary>
    ''' Current user. When left Nothing, each handler that needs it creates a cUser with Admin set,
    ''' and Treatment too for the time sheet, so the operations are allowed.
    ''' </summary>
    Dim mUser As cUser
    ''' <summary>
    ''' Four holiday spans filled together by FetchTimeHoliday: the two PAY parts form mHoliday, and
    ''' the two BANK parts are added to the bank figure.
    ''' </summary>
    Dim mHolidayTimeWorkedPAY As TimeSpan = New TimeSpan '(01 septembre 2010)
    Dim mHolidayTimeHolidayPAY As TimeSpan = New TimeSpan '(01 septembre 2010)
    Dim mHolidayTimeWorkedBANK As TimeSpan = New TimeSpan '(01 septembre 2010)
    Dim mHolidayHolidayBANK As TimeSpan = New TimeSpan '(01 septembre 2010)
    ''' <summary>
    ''' Set only through PrintReport. When true, the 'treated' question is answered with
    ''' mTreatDataInBatchAction instead of a message box.
    ''' </summary>
    Dim mTreatDataInBatch As Boolean = False '(21 septembre 2010)
    Dim mTreatDataInBatchAction As MsgBoxResult = MsgBoxResult.No '(21 septembre 2010)

#Region "Properties"

    Public Property EmployeeID() As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
        End Set
    End Property
    Public ReadOnly Property Employee() As cEmployee
        Get
            Return mEmployee
        End Get
    End Property
    Public Property TimeFrom() As DateTime
        Get
            Return mTimeFrom
        End Get
        Set(ByVal value As DateTime)
            mTimeFrom = value
        End Set
    End Property
    Public Property TimeTo() As DateTime
        Get
            Return mTimeTo
        End Get
        Set(ByVal value As DateTime)
            mTimeTo = value
        End Set
    End Property

    Public Property Status() As hTime.TimeStatus
        Get
            Return mStatus
        End Get
        Set(ByVal value As hTime.TimeStatus)
            mStatus = value
        End Set
    End Property

    Public ReadOnly Property ContainsData() As Boolean
        Get
            Return mContainsData
        End Get
    End Property


    Public Property CustomerList() As List(Of hCustomers)
        Get
            Return mCustomerList
        End Get
        Set(ByVal value As List(Of hCustomers))
            mCustomerList = value
        End Set
    End Property

    Public Property ProjectList() As List(Of cProject)
        Get
            Return mProjectList
        End Get
        Set(ByVal value As List(Of cProject))
            mProjectList = value
        End Set
    End Property

    Public Property ListWeekTime() As List(Of cWeekTime)
        Get
            Return mListWeekTime
        End Get
        Set(ByVal value As List(Of cWeekTime))
            mListWeekTime = value
        End Set
    End Property
    Public Property User() As cUser
        Get
            Return mUser
        End Get
        Set(ByVal value As cUser)
            mUser = value
        End Set
    End Property
    Public Property ListHolidays() As List(Of cHoliday)
        Get
            Return mListHolidays
        End Get
        Set(ByVal value As List(Of cHoliday))
            mListHolidays = value
        End Set
    End Property

    ''' <summary>
    ''' LoadData overwrites this from the project and customer filters, so a value set before a load
    ''' does not survive it.
    ''' </summary>
    Public Property IsPartialReport() As Boolean
        Get
            Return mIsPartialReport
        End Get
        Set(ByVal value As Boolean)
            mIsPartialReport = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Repeats the last LoadData with the stored filters. It must follow at least one LoadData
    ''' call, since only that call sets the stored customer ID list.
    ''' </summary>
    Public Sub ReLoadData()
        LoadData(mFilterPaidYN, mFilterBilledYN, mProjectList, mFilterCustomerList)
    End Sub
    ''' <summary>
    ''' Overload that takes the project and customer filters from the ProjectList and CustomerList
    ''' properties, turning the customers into their IDs; empty lists make a full, non-partial
    ''' report.
    ''' </summary>
    Public Sub LoadData(ByVal FilterPaidYN As cPunch.ShowPaidStatus, ByVal FilterBilledYN As cPunch.ShowBilledStatus)
        Dim mList As New List(Of Integer)

        For Each cust As hCustomers In CustomerList
            mList.Add(cust.ID)
        Next
        LoadData(FilterPaidYN, FilterBilledYN, ProjectList, mList)
    End Sub


    ''' <summary>
    ''' Adds a span to the entry with the given period ID. An ID with no entry is ignored, and
    ''' duplicate entries would each receive the span.
    ''' </summary>
    Private Sub AddTimeInPeriodList(ByVal ID As Integer, ByVal uTimeSpan As TimeSpan)

        For Each elem As cPeriodTime In mPunchPeriodList
            If elem.PeriodID = ID Then
                elem.Time = elem.Time.Add(uTimeSpan)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns how much of the punch from TimeIn to TimeOut falls inside a period given only by its
    ''' time of day (tStart to tEnd). It places the period on the punch's calendar dates and
    ''' measures the overlap.
    ''' </summary>
    Private Function GetTimeInSequence(ByVal TimeIn As DateTime, ByVal TimeOut As DateTime, ByVal tStart As DateTime, ByVal tEnd As DateTime) As TimeSpan
        Dim uSpan As New TimeSpan(0, 0, 0)
        Dim cmpDateStart As DateTime
        Dim cmpDateEnd As DateTime

        ' A midnight start is placed on the punch's end date at 00:00:01, so a period beginning at
        ' midnight counts the part of an overnight punch after midnight.
        If (tStart.Hour + tStart.Minute + tStart.Second) = 0 Then
            cmpDateStart = New DateTime(TimeOut.Year, TimeOut.Month, TimeOut.Day, tStart.Hour, tStart.Minute, 1)
        Else
            cmpDateStart = New DateTime(TimeIn.Year, TimeIn.Month, TimeIn.Day, tStart.Hour, tStart.Minute, tStart.Second)
        End If

        ' A midnight end also gets second 1, and for a punch within one day it moves to the next
        ' day, so a window like 22:00 to 00:00 closes at the end of that day. Example: period
        ' 22:00-00:00 and punch 20:00-23:30 give start 22:00 and end next day 00:00:01, and the
        ' second case yields 1:30.
        If (tEnd.Hour + tEnd.Minute + tEnd.Second) = 0 Then
            cmpDateEnd = New DateTime(TimeOut.Year, TimeOut.Month, TimeOut.Day, tEnd.Hour, tEnd.Minute, 1)
            If TimeOut.Day = TimeIn.Day Then
                cmpDateEnd = cmpDateEnd.AddDays(1)
            End If
        Else
            ' tStart and tEnd are compared as whole DateTime values. A same-day window ends on the
            ' punch's start date, an overnight one such as 22:00-06:00 on its end date. Example:
            ' punch 20:00 to 02:00 next day gives start 22:00 and end 06:00 next day, and the
            ' second case yields 4:00.
            If tStart < tEnd Then
                cmpDateEnd = New DateTime(TimeIn.Year, TimeIn.Month, TimeIn.Day, tEnd.Hour, tEnd.Minute, tEnd.Second)
            Else
                cmpDateEnd = New DateTime(TimeOut.Year, TimeOut.Month, TimeOut.Day, tEnd.Hour, tEnd.Minute, tEnd.Second)
            End If
        End If
        ' Select Case True takes the first condition that holds, so the order matters where
        ' conditions overlap. When none holds, the punch misses the window and zero is returned.
        Dim pCmp As Boolean = True
        Select Case pCmp
            ' Window whose start resolved after its end while the punch crosses the start: only
            ' the part after the start counts.
            Case (TimeIn < cmpDateStart And TimeOut > cmpDateStart And cmpDateStart > cmpDateEnd)
                uSpan = TimeOut.Subtract(cmpDateStart)

            ' Punch begins before or at the window start and ends inside it. Example: period
            ' 18:00-23:00 and punch 16:00-20:00 on the same day give start 18:00 and end 23:00,
            ' and this case yields 2:00.
            Case (TimeIn <= cmpDateStart And TimeOut >= cmpDateStart And TimeOut <= cmpDateEnd)
                uSpan = TimeOut.Subtract(cmpDateStart)

            Case (TimeIn >= cmpDateStart And TimeIn <= cmpDateEnd And TimeOut >= cmpDateEnd)
                'tStart <= TimeIn  < tEnd <= TimeOut
                'tStart < TimeIn < tEnd < TimeOut
                uSpan = cmpDateEnd.Subtract(TimeIn)

            Case (TimeIn >= cmpDateStart And TimeOut <= cmpDateEnd)
                'tStart <= TimeIn < TimeOut <= tEnd
                uSpan = TimeOut.Subtract(TimeIn)

            Case (TimeIn <= cmpDateStart And TimeOut >= cmpDateEnd)
                'TimeIn <= tStart < tEnd <= TimeOut
                uSpan = cmpDateEnd.Subtract(cmpDateStart)

        End Select

        Return uSpan
    End Function

    Public Function GetDataSummaryDetails() As List(Of cWeekTime)
        Return mListWeekTime
    End Function

    ''' <summary>
    ''' Entry point for printing without a click. The given printer settings make
    ''' btnPrintReport_Click skip its dialog, and the batch flag and action answer its 'treated'
    ''' question. LoadData must have run first, as for the button.
    ''' </summary>
    Public Sub PrintReport(ByVal PrinterSettings As PrinterSettings, ByVal TreatDataBatch As Boolean, ByVal TreatDataAction As MsgBoxResult)
        mPrinterSettings = New PrinterSettings
        mPrinterSettings = PrinterSettings
        mTreatDataInBatch = TreatDataBatch
        mTreatDataInBatchAction = TreatDataAction
        btnPrintReport_Click(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' Shows the activity report as HTML in a modal window built on the spot. Settings are loaded
    ''' fresh into a local object that hides the field, and the window is disposed once closed.
    ''' </summary>
    Private Sub btnActivityReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivityReport.Click
        Dim mActivityReport As cActivityReport = New cActivityReport
        Dim mSettings As New cSettings
        mSettings.LoadSettings()
        Dim mForm2 As Form = New Form
        With mForm2
            .Left = 0
            .Top = 0
            .Width = 900
            .Height = 768
            .Text = "Rapport d'activité"
        End With

        Dim mhtml As WebBrowser = New WebBrowser
        With mhtml
            .Left = 0
            .Top = 0
            .Width = 800
            .Height = 728
            .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right
        End With
        mForm2.Controls.Add(mhtml)

        With mActivityReport
            mhtml.DocumentText = .GetHtmlReport(mProjectList, mEmployee, mTimeFrom, mTimeTo, mListPunch, mTimeSpan, mCustomerList, mSettings)
        End With

        mForm2.ShowDialog()
        mForm2.Dispose()

    End Sub
    Private Sub btnDetailedReport_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        dtgTable.ScrollBars = ScrollBars.Vertical

    End Sub


    ''' <summary>
    ''' Keeps the report tabs and details group 5 pixels above the bottom edge and aligns grpMore
    ''' with the details group. The grid fills the width and the height left above them.
    ''' </summary>
    Private Sub usrTimeAnalyse_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        tabReports.Top = Me.Height - tabReports.Height - 5
        grpDetails.Top = Me.Height - grpDetails.Height - 5
        grpMore.Top = grpDetails.Top
        dtgTable.Height = Me.Height - grpDetails.Height - 20
        dtgTable.Width = Me.Width - 10
    End Sub


    ''' <summary>
    ''' Builds and prints the time sheet from the data of the last LoadData: an optional 'treated'
    ''' step, the header, one line per punch with page breaks, period totals in hours and in
    ''' hundredths, then the totals for employee and accounting, and finally the paid status on each
    ''' punch.
    ''' </summary>
    Private Sub btnPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintReport.Click
        ' Without a user, a cUser with Treatment and Admin is created so the treatment question
        ' can be asked.
        If mUser Is Nothing Then
            mUser = New cUser
            With mUser
                .Treatment = True
                .Admin = True
            End With
        End If

        ' Asked only while no paid status has been chosen and only for users with treatment or
        ' admin rights. Partial reports and lists with no unpaid punch skip it.
        If mApplyPaidYN = cPunch.ApplyPaidYN.Notset And (mUser.Treatment Or mUser.Admin) Then
            Dim mText As String = String.Empty
            If mPunch.ContainsUnPaid(mListPunch) And Not mIsPartialReport Then
                mText = "Certaines séquences ne sont pas traitées." & vbCrLf
                Dim mAction As MsgBoxResult

                ' In batch mode the answer given to PrintReport is used, so no dialog stops the
                ' run.
                If mTreatDataInBatch = True Then 'Automatique
                    mAction = mTreatDataInBatchAction
                Else 'Question à l'utilisateur
                    mAction = MsgBox(mText & "Voulez vous inscrire les heures imprimées comme étant 'Traitées' ?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, "Impression de rapports")
                End If

                ' Yes applies the bank and sets the status to Pay, and Cancel stops the print. Any
                ' other answer prints without choosing a paid status.
                If mAction = MsgBoxResult.Yes Then
                    'Exécuter le traitement  ApplyPaidyn = Pay(mTimeBank_HolidayBANK)    (bugID #299 # 287 juillet)

                    Try
                        ' The bank is applied only when every punch of the list is still unpaid.
                        ' The calculated bank then grows by each holiday bank part, which is also
                        ' passed to AddTime with its own label.
                        If mPunch.AllUnPaid(mListPunch) Then

                            Dim mBankCalc As New cTimeBank()
                            mBankCalc.CalculTimeBank(mEmployee, mListPunch, mTimeFrom, mTimeTo, mTimeBank, "", True)
                            'With mHoliday ET (bugID #299 # 287 juillet)
                            If mHolidayHolidayBANK > TimeSpan.Zero Then
                                mBankCalc.AddTime(EmployeeID, mHolidayHolidayBANK, "Temps Férié -Payé")
                                mTimeBank = mTimeBank.Add(mHolidayHolidayBANK)
                            End If
                            If mHolidayTimeWorkedBANK > TimeSpan.Zero Then
                                mBankCalc.AddTime(EmployeeID, mHolidayTimeWorkedBANK, "Temps Férié")
                                mTimeBank = mTimeBank.Add(mHolidayTimeWorkedBANK)
                            End If
                        End If

                    Catch ex As Exception
                        ' Any failure in the bank step is shown and ends the print before the
                        ' status is set, so no punch is marked Pay.
                        MsgBox(ex.Message, MsgBoxStyle.Critical, "Impression de rapports")
                        Exit Sub
                    End Try

                    mApplyPaidYN = cPunch.ApplyPaidYN.Pay
                ElseIf mAction = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        Dim mTool As New cTools
        Dim mPDialog As New PrintDialog
        Dim y, x As Integer
        x = 0

        ' The dialog is shown only when no printer was chosen before. Cancelling leaves
        ' mPrinterSettings Nothing, so the next print asks again.
        If mPrinterSettings Is Nothing Then
            mPrinterSettings = New PrinterSettings
            Dim r As DialogResult = mPDialog.ShowDialog
            If r = Windows.Forms.DialogResult.Cancel Then
                mPrinterSettings = Nothing
                Exit Sub
            Else
                mPrinterSettings = mPDialog.PrinterSettings
            End If
        End If

        Dim mDocToPrint As New cDocumentToPrint(mPrinterSettings)

        y = 0

        Dim mRemunBank As String = String.Empty
        Dim mPage As New cPage

        ' Coordinates below place the content between x 68 and about 770; the header boxes run
        ' from y 40 to 140 and the employee box from 152.
        mPage.AddElementRectangle(0, 68, 40, 702, 100, False, Color.Black, Brushes.White)

        ' ENTÊTE DE PAGE 
        mPage.AddElementLine(Color.Black, 0, 415, 40, 415, 139)
        mPage.AddElementRectangle(0, 415, 40, 355, 50, True, Color.Black, Brushes.LightGray)
        mPage.AddElementString("Fiche de temps", 424, 50, New Font("Arial", 22, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString("Période du :" & mTimeFrom.ToString(), 427, 92, New Font("Arial", 11, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString("au :" & mTimeTo.ToString(), 484, 111, New Font("Arial", 11, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString("PAIE#", 690, 95, New Font("Arial", 11, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        ' The pay number is the week of the year of the start date, with weeks starting on Sunday
        ' and week 1 containing January 1.
        mPage.AddElementString(DatePart(DateInterval.WeekOfYear, mTimeFrom, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), 705, 114, New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mSettings.CompanyName, 91, 52, New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mSettings.Address, 91, 72, New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mSettings.Town & "(" & mSettings.State & ") " & mSettings.Zip, 91, 91, New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mSettings.Phone, 91, 110, New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)

        mPage.AddElementRectangle(0, 68, 152, 347, 100, False, Color.Black, Brushes.White)
        mPage.AddElementString(mEmployee.FirstName & " " & mEmployee.LastName, 91, 163, New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString((mEmployee.AddressLine1), 91, 183, New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString((mEmployee.AddressLine2), 91, 202, New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString((mEmployee.City) & "(" & mEmployee.State & ")" & (mEmployee.Country), 91, 221, New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)

        mPage.AddElementString("Matricule : " & (mEmployee.Badge), 427, 163, New Font("Arial", 12, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)

        ' REMPLISSAGE (ENTETE DE COLONNE)
        mPage.AddElementLine(Color.Black, 0, 68, 263, 770, 263)
        mPage.AddElementRectangle(0, 68, 273, 156, 28, True, Color.Black, Brushes.LightGray)
        mPage.AddElementRectangle(0, 224, 273, 156, 28, True, Color.Black, Brushes.LightGray)
        mPage.AddElementRectangle(0, 380, 273, 84, 28, True, Color.Black, Brushes.LightGray)
        mPage.AddElementRectangle(0, 464, 273, 293, 28, True, Color.Black, Brushes.LightGray)
        mPage.AddElementStringCenter("ENTRÉE", 68, 273, 156, 28, New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementStringCenter("SORTIE", 224, 273, 156, 28, New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementStringCenter("TEMPS (H)", 380, 273, 84, 28, New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString("Contrat", 464, 278, New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)

        ' With the first increment, the first punch line lands at 301, just below the column
        ' headers drawn from 273 to 301.
        y = 276
        For Each seq As cPunch In mListPunch
            y += 25

            ' x holds the weekday of the previous line and starts at 0, so a day heading, taking
            ' one extra line, is printed for the first punch and whenever the weekday changes.
            If x <> Weekday(seq.TimeIN, FirstDayOfWeek.Sunday) Then
                x = Weekday(seq.TimeIN, FirstDayOfWeek.Sunday)
                'Impression nom du jour dans le calendrier Pendant la séquence     
                mPage.AddElementString(WeekdayName(x, False, FirstDayOfWeek.Sunday), 68, y, New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point), Brushes.Black)
                y += 25
            End If


            Dim background As System.Drawing.Brush
            Dim txtcolor As Color
            Dim backColor As System.Drawing.Brush
            ' Punches over 8 hours are printed inverted, as white text on black, so they stand
            ' out.
            Dim bColor As Boolean = (seq.TimeWorked > New TimeSpan(8, 0, 0))
            If bColor = True Then
                background = Brushes.Black
                txtcolor = Color.White
                backColor = Brushes.White
            Else
                background = Brushes.White
                txtcolor = Color.Black
                backColor = Brushes.Black
            End If
            'Rectangle pour l'arrière-plan noir (quand temps > 8 hres sinon blanc)
            mPage.AddElementRectangle(0, 68, y - 6, 156, 25, bColor, txtcolor, background)
            mPage.AddElementRectangle(0, 224, y - 6, 156, 25, bColor, txtcolor, background)
            mPage.AddElementRectangle(0, 380, y - 6, 84, 25, bColor, txtcolor, background)
            mPage.AddElementRectangle(0, 464, y - 6, 293, 25, bColor, txtcolor, background)
            'Textes  
            mPage.AddElementString(seq.TimeIN, 73, y, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), backColor)
            mPage.AddElementString(seq.TimeOUT, 229, y, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), backColor)
            mPage.AddElementString(seq.TimeWorked.Hours.ToString & ":" & seq.TimeWorked.Minutes.ToString.PadLeft(2, "0"c), 385, y, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), backColor)
            ' Line breaks in the details become semicolons so each punch stays on one printed
            ' line.
            mPage.AddElementString(Replace(seq.Details, vbCrLf, ";"), 469, y, New Font("Arial Narrow", 10, FontStyle.Regular, GraphicsUnit.Point), backColor)

            ' Page break once y reaches 920: the page number goes below the last line and the page
            ' is added. A new page starts with a short header band from y 40 to 68, and since y
            ' restarts at 75 the next line lands at 100.
            If y >= 920 Then
                mPage.AddElementString("Page " & cPage.PageInfo.PageNumber.ToString & " de " & cPage.PageInfo.PageNBR.ToString, 68, y + 25, New Font("Arial", 11, FontStyle.Italic, GraphicsUnit.Point), Brushes.Black)
                'Reprendre page
                y = 75
                mDocToPrint.AddPage(mPage)
                mPage = New cPage()
                mPage.AddElementRectangle(0, 68, 40, 300, 28, False, Color.Black, Brushes.White)
                mPage.AddElementString(mEmployee.FirstName & " " & mEmployee.LastName, 72, 45, New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
                mPage.AddElementRectangle(0, 368, 40, 150, 28, False, Color.Black, Brushes.White)
                mPage.AddElementString(" Matricule: " & mEmployee.Badge, 372, 45, New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
                mPage.AddElementRectangle(0, 518, 40, 100, 28, False, Color.Black, Brushes.White)
                mPage.AddElementStringCenter("Paie# " & DatePart(DateInterval.WeekOfYear, mTimeFrom, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), 518, 40, 100, 28, New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
                mPage.AddElementRectangle(0, 618, 40, 150, 28, False, Color.Black, Brushes.White)
                mPage.AddElementString("Page " & cPage.PageInfo.PageNumber.ToString & " de " & cPage.PageInfo.PageNBR.ToString, 625, 45, New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
            End If

        Next

        ' The period list and totals take the bottom of the page, from about 890 minus 20 per
        ' period down to about 1030. If the punch lines reached 820, they move to a fresh page.
        If y >= 820 Then
            mDocToPrint.AddPage(mPage)
            mPage = New cPage()
        End If

        ' The caption gives the direction of the bank change; the amount is printed as Duration(),
        ' its absolute value.
        If mTimeBank > New TimeSpan Then
            mRemunBank = "Ajouté à la banque d'heures:"

        ElseIf mTimeBank < New TimeSpan Then
            mRemunBank = "Retiré de la banque d'heures:"
        Else
            mRemunBank = "Banque d'heures:"
        End If

        '@ Se débarrasser des périodes de temps e timespan 0
        Dim f As String = String.Empty
        ' Periods with no hours and no minutes are removed from mPunchPeriodList itself, through a
        ' second list because the list cannot change inside its own For Each. The next LoadData
        ' rebuilds the full list.
        Dim mToErase As New List(Of cPeriodTime)


        For Each item As cPeriodTime In mPunchPeriodList
            If item.Time.Hours + item.Time.Minutes = 0 Then
                mToErase.Add(item)
            End If
        Next

        For Each item As cPeriodTime In mToErase
            mPunchPeriodList.Remove(item)
        Next
        ' The start height makes the boxes end near 890, just above the totals line at 896. With 3
        ' periods, y is 830 and the box spans 828 to 892.
        y = 890 - (mPunchPeriodList.Count * 20)

        mPage.AddElementString("Périodes: ", 68, y, New Font("Arial narrow", 10), Brushes.Black)
        mPage.AddElementRectangle(0, 120, y - 2, 178, (mPunchPeriodList.Count * 20) + 4, False, Color.Black, Brushes.White)
        Dim txt As String
        ' Each kept period is printed under the name of its configured work period, in hours and
        ' minutes on the left.
        For Each elem As cPeriodTime In mPunchPeriodList
            For Each elem2 As cWorkPeriod In mDefaultPeriodList
                If elem.PeriodID = elem2.ID Then
                    mPage.AddElementString(elem2.Name, 124, y, New Font("Arial narrow", 10), Brushes.Black)
                    txt = elem.TimeShortToString
                    mPage.AddElementStringRight(txt, 290, y, New Font("Arial narrow", 10), Brushes.Black)
                    y = y + 20
                End If
            Next
        Next
        ' The same periods again on the right, as decimal hours in hundredths, starting at the
        ' same height.
        y = 890 - (mPunchPeriodList.Count * 20)
        mPage.AddElementString("Périodes: ", 428, y, New Font("Arial narrow", 10), Brushes.Black)
        mPage.AddElementString("*Centièmes", 428, y + 15, New Font("Arial narrow", 8), Brushes.Black)
        mPage.AddElementRectangle(0, 480, y - 2, 178, (mPunchPeriodList.Count * 20) + 4, False, Color.Black, Brushes.White)
        For Each elem As cPeriodTime In mPunchPeriodList
            For Each elem2 As cWorkPeriod In mDefaultPeriodList
                If elem.PeriodID = elem2.ID Then
                    mPage.AddElementString(elem2.Name, 484, y, New Font("Arial narrow", 10), Brushes.Black)
                    txt = elem.TimeShortDouble
                    mPage.AddElementStringRight(txt, 650, y, New Font("Arial narrow", 10), Brushes.Black)
                    y = y + 20
                End If
            Next
        Next

        ' TOTAUX  ( GAUCHE ET DROITE) 
        mPage.AddElementLine(Color.Black, 0, 68, 896, 767, 896)
        ' Totals are shown twice: on the left in hours and minutes for the employee, on the right
        ' in decimal hours for accounting. Both use the four values computed by LoadData or
        ' changed by the bank step above.
        mPage.AddElementRectangle(0, 68, 903, 340, 20, False, Color.Black, Brushes.White)
        mPage.AddElementRectangle(0, 70, 905, 336, 16, False, Color.Black, Brushes.White)
        mPage.AddElementRectangle(0, 68, 923, 340, 20, False, Color.Black, Brushes.White) 'Définition Verticalement
        mPage.AddElementRectangle(0, 68, 943, 340, 20, False, Color.Black, Brushes.White)
        mPage.AddElementRectangle(0, 68, 963, 340, 20, False, Color.Black, Brushes.White)
        mPage.AddElementRectangle(0, 68, 983, 340, 20, False, Color.Black, Brushes.White)
        mPage.AddElementStringCenter("EMPLOYÉ", 70, 907, 336, 16, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString("Temps compilé :", 80, 927, New Font("Arial", 10), Brushes.Black)
        mPage.AddElementString("Temps férié payé :", 80, 947, New Font("Arial", 10), Brushes.Black)
        mPage.AddElementString(mRemunBank, 80, 967, New Font("Arial", 10), Brushes.Black)
        mPage.AddElementString("Temps total à rémunérer :", 80, 987, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)

        mPage.AddElementString(mTool.ConvTimeToString(mTimeSpan), 300, 927, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mTool.ConvTimeToString(mHoliday), 300, 947, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mTool.ConvTimeToString(mTimeBank.Duration()), 300, 967, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mTool.ConvTimeToString(mTimeTotal), 300, 987, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)


        mPage.AddElementRectangle(0, 428, 903, 340, 20, False, Color.Black, Brushes.White)
        mPage.AddElementRectangle(0, 430, 905, 336, 16, False, Color.Black, Brushes.White)
        mPage.AddElementRectangle(0, 428, 923, 340, 20, False, Color.Black, Brushes.White) 'Définition Verticalement
        mPage.AddElementRectangle(0, 428, 943, 340, 20, False, Color.Black, Brushes.White)
        mPage.AddElementRectangle(0, 428, 963, 340, 20, False, Color.Black, Brushes.White)
        mPage.AddElementRectangle(0, 428, 983, 340, 20, False, Color.Black, Brushes.White)

        mPage.AddElementStringCenter("COMPTABILITÉ", 430, 907, 336, 16, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString("Temps compilé :", 440, 927, New Font("Arial", 10), Brushes.Black)
        mPage.AddElementString("Temps férié payé :", 440, 947, New Font("Arial", 10), Brushes.Black)
        mPage.AddElementString(mRemunBank, 440, 967, New Font("Arial", 10), Brushes.Black)
        mPage.AddElementString("Temps total à rémunérer :", 440, 987, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)

        mPage.AddElementString(mTool.TimeInDoubleToString(mTimeSpan), 660, 927, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mTool.TimeInDoubleToString(mHoliday), 660, 947, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mTool.TimeInDoubleToString(mTimeBank.Duration()), 660, 967, New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        mPage.AddElementString(mTool.TimeInDoubleToString(mTimeTotal), 660, 987, New Font("Arial", 10, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)

        ' Générer par logiciel : 
        mPage.AddElementString("Généré par le logiciel Elrovo Tempus ERP. Pour plus d'informations sur ce logiciel: http://www.tempus-logiciel.example - Téléphone: (555) 555-0100", 67, 1020, New Font("Arial", 7, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)

        ' The last page, holding the periods and totals, is added after any pages closed during
        ' the punch loop.
        mDocToPrint.AddPage(mPage)

        mDocToPrint.Print()
        'IMPRESSION CORRECTE OU MESSAGE D'ERREUR SAUF SI PROBLÈME AVEC printer.printdoc

        For Each seq As cPunch In mListPunch
            ' After printing, every listed punch receives mApplyPaidYN, which stays Notset unless
            ' Yes was chosen.
            seq.ApplyPaid(seq.ID, mApplyPaidYN)
        Next

    End Sub


    ''' <summary>
    ''' Header clicks have a negative row index and are ignored. The punch is found through the ID
    ''' that LoadData stored in the row Tag.
    ''' </summary>
    Private Sub dtgTable_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgTable.CellClick
        If e.RowIndex < 0 Then Exit Sub

        For Each punch As cPunch In mListPunch
            If punch.ID = dtgTable.Rows(e.RowIndex).Tag Then
                ' Column 9 is the 'Corriger' cell. With admin or AlterYN rights the punch is
                ' reloaded by ID and sent through AlterPunchRaiser; without a user, an admin cUser
                ' is created first.
                If e.ColumnIndex = 9 Then
                    If mUser Is Nothing Then
                        mUser = New cUser
                        mUser.Admin = True
                    End If

                    If mUser.Admin Or mUser.AlterYN Then
                        Dim mList As New List(Of cPunch)
                        punch = punch.GetPunch(punch.ID)
                        mList.Add(punch)
                        RaiseEvent AlterPunchRaiser(mList, mEmployeeID)
                    Else
                        MsgBox("L'utilisateur '" & mUser.UserName & "' n'est pas autorisé à effectuer cette opération", MsgBoxStyle.Information, "Restrictions")
                    End If
                Else
                    ' Any other column shows the punch details in the text box.
                    txtDetails.Text = punch.Details
                    Exit Sub
                End If

            End If
        Next
    End Sub

    Private Sub usrTimeAnalyse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets only the starting width; usrTimeAnalyse_Resize sizes the grid on later resizes.
        dtgTable.Width = Me.Width - 100
    End Sub

    Private Sub cmbProjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Prints the activity report through cActivityReport, then writes the billed status to every
    ''' listed punch. The billing question has no batch mode and is asked whether or not the report
    ''' is partial. Yes sets AsBilled, Cancel stops the print, and any other answer prints with
    ''' Notset.
    ''' </summary>
    Private Sub btnPrintActivityReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintActivityReport.Click
        If mApplyBilledYN = cPunch.ApplyBilledYN.Notset Then
            Dim mText As String = String.Empty

            If mUser Is Nothing Then
                mUser = New cUser
                mUser.Admin = True
            End If

            If mPunch.ContainsUnBilled(mListPunch) And (mUser.Treatment Or mUser.Admin) Then
                mText = "Certaines séquences ne sont pas facturées." & vbCrLf

                Dim mAction As MsgBoxResult = MsgBox(mText & "Voulez vous inscrire les heures imprimées comme étant 'Facturées' ?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, "Impression de rapports")

                If mAction = MsgBoxResult.Yes Then
                    mApplyBilledYN = cPunch.ApplyBilledYN.AsBilled
                ElseIf mAction = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If


        Dim mActivityReport As cActivityReport = New cActivityReport
        Dim mSettings As New cSettings
        mSettings.LoadSettings()
        Dim mPDialog As New PrintDialog

        ' Shares mPrinterSettings with the time sheet, so a printer chosen for one report is
        ' reused by the other.
        If mPrinterSettings Is Nothing Then
            mPrinterSettings = New PrinterSettings
            Dim r As DialogResult = mPDialog.ShowDialog
            If r = Windows.Forms.DialogResult.Cancel Then
                mPrinterSettings = Nothing
                Exit Sub
            Else
                mPrinterSettings = mPDialog.PrinterSettings
            End If
        End If

        With mActivityReport
            .PrintReport(mPrinterSettings, mProjectList, mEmployee, mTimeFrom, mTimeTo, mListPunch, mTimeSpan, CustomerList, mSettings)
        End With

        For Each seq As cPunch In mListPunch
            seq.ApplyBilled(seq.ID, mApplyBilledYN)
        Next
    End Sub

    ''' <summary>
    ''' Gives the host the same list instance the control works on, not a copy.
    ''' </summary>
    Public Function GetPunchList() As List(Of cPunch)
        Return mListPunch
    End Function

    Private Sub dtgTable_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgTable.CellContentClick

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Shows each period's name and full-format time in one message box. Nothing is shown when no
    ''' period matches a configured work period.
    ''' </summary>
    Private Sub lblSimpleReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSimpleReport.Click
        Dim c As String = String.Empty
        For Each item As cPeriodTime In mPunchPeriodList
            For Each item2 As cWorkPeriod In mDefaultPeriodList
                If item.PeriodID = item2.ID Then
                    c &= item2.Name & "=" & item.TimeToString & " "
                End If
            Next
        Next
        If c <> "" Then
            MsgBox(c)
        End If
    End Sub

    ''' <summary>
    ''' Loads everything the control shows and prints for mEmployeeID between mTimeFrom and mTimeTo:
    ''' settings, employee, punches matching the paid, billed, project and customer filters, the
    ''' grid, compiled and per-period time, holiday time and a simulated bank. EmployeeID, TimeFrom
    ''' and TimeTo must be set first. Neither list may be Nothing, since their Count is read.
    ''' </summary>
    Public Sub LoadData(ByVal FilterPaidYN As cPunch.ShowPaidStatus, ByVal FilterBilledYN As cPunch.ShowBilledStatus, ByVal ProjectList As List(Of cProject), ByVal CustomerIDList As List(Of Integer))
        Dim uListProjectID As New List(Of Integer)
        Dim uProjects As List(Of cProject)
        Dim uHoliday As New cHoliday
        Dim uBankCalc As New cTimeBank
        Dim uCustomer As hCustomers
        Dim uInPeriod As Boolean

        ' Kept for ReLoadData
        mFilterPaidYN = FilterPaidYN
        mFilterBilledYN = FilterBilledYN
        mProjectList = ProjectList
        mFilterCustomerList = CustomerIDList

        mSettings.LoadSettings()
        mEmployee.LoadEmployee(mEmployeeID, True)

        ' The projects of the list are master projects: the punches are matched on their ProjectMasterID
        For Each uProj As cProject In ProjectList
            uListProjectID.Add(uProj.ID)
        Next
        ' A report limited to some projects or customers is not the whole pay of the employee
        mIsPartialReport = (ProjectList.Count > 0 Or CustomerIDList.Count > 0)
        If mIsPartialReport Then
            lblWarning.Text = "Rapport partiel (projets ou clients choisis): les heures ne seront pas inscrites comme 'Traitées'."
        Else
            lblWarning.Text = ""
        End If

        mListPunch = mPunch.GetPunchHistory(mEmployeeID, mTimeFrom, mTimeTo, -1, uListProjectID, Nothing, CustomerIDList, Nothing, FilterPaidYN, FilterBilledYN)
        ' Set from the count of the history just loaded, so it is true only when at least one
        ' punch was returned.
        mContainsData = (mListPunch.Count > 0)

        'PERIODES DE TEMPS
        mDefaultPeriodList = mWorkPeriod.LoadList()
        ' Period totals restart at zero on every load, with one entry per configured work period,
        ' so overlaps from GetTimeInSequence can be added by ID.
        mPunchPeriodList.Clear()
        For Each uPeriod As cWorkPeriod In mDefaultPeriodList
            mPunchPeriodList.Add(New cPeriodTime(uPeriod.ID))
        Next

        ' Master projects, for the job number of each punch
        uProjects = New cProject().GetListProjects(cProject.ProjectActive.Both, False)

        mTimeSpan = New TimeSpan
        dtgTable.Rows.Clear()
        For Each uPunch As cPunch In mListPunch
            dtgTable.Rows.Add()
            ' Columns: 0 weekday, 1 in, 2 out, 3 time, 4 job number, 5 details, 6 paid, 7 billed,
            ' 8 customer name, 9 the correction cell read by dtgTable_CellClick. The Tag keeps the
            ' punch ID.
            With dtgTable.Rows(dtgTable.Rows.Count - 1)
                .Tag = uPunch.ID
                .Cells(0).Value = WeekdayName(Weekday(uPunch.TimeIN, FirstDayOfWeek.Sunday), False, FirstDayOfWeek.Sunday)
                .Cells(1).Value = uPunch.TimeIN.ToShortDateString & " " & uPunch.TimeIN.ToShortTimeString
                ' A punch still open has no end and no time yet
                If Not uPunch.IsAlive Then
                    .Cells(2).Value = uPunch.TimeOUT.ToShortDateString & " " & uPunch.TimeOUT.ToShortTimeString
                    .Cells(3).Value = mTool.ConvTimeToString(uPunch.TimeWorked)
                End If
                For Each uProj As cProject In uProjects
                    ' The job number comes from the project whose ID equals the punch's
                    ' ProjectMasterID; with no match the cell stays empty.
                    If uProj.ID = uPunch.ProjectMasterID Then .Cells(4).Value = uProj.JobNumber
                Next
                .Cells(5).Value = uPunch.Details
                .Cells(6).Value = uPunch.PaidYN
                .Cells(7).Value = uPunch.BilledYN
                ' The customer name is loaded row by row, only when the punch has a customer ID
                ' above 0.
                If uPunch.CustomerID > 0 Then
                    uCustomer = New hCustomers
                    uCustomer.LoadCustomerInfo(uPunch.CustomerID)
                    .Cells(8).Value = uCustomer.Info_Name
                End If
                .Cells(9).Value = "Corriger"
            End With

            ' Only closed punches count toward the compiled and period time, matching the empty
            ' time cell of open ones.
            If Not uPunch.IsAlive Then
                mTool.AddTime(mTimeSpan, uPunch.TimeWorked)
                ' Day of a period: 0 every day, 1 to 7 Sunday to Saturday, 8 weekdays, 9 weekend
                For Each uPeriod As cWorkPeriod In mDefaultPeriodList
                    ' Weekday with Sunday first gives 1 for Sunday through 7 for Saturday, so
                    ' weekdays are 2 to 6 and the weekend is 1 and 7. A punch is classed by the
                    ' day it starts, even when it runs past midnight.
                    Select Case uPeriod.Day
                        Case usrSettings.WorkPeriod.AllDays
                            uInPeriod = True
                        Case usrSettings.WorkPeriod.WeekDays
                            uInPeriod = (Weekday(uPunch.TimeIN, FirstDayOfWeek.Sunday) >= 2 And Weekday(uPunch.TimeIN, FirstDayOfWeek.Sunday) <= 6)
                        Case usrSettings.WorkPeriod.WeekEnd
                            uInPeriod = (Weekday(uPunch.TimeIN, FirstDayOfWeek.Sunday) = 1 Or Weekday(uPunch.TimeIN, FirstDayOfWeek.Sunday) = 7)
                        Case Else
                            uInPeriod = (Weekday(uPunch.TimeIN, FirstDayOfWeek.Sunday) = uPeriod.Day)
                    End Select
                    If uInPeriod Then
                        ' Every matching period gets its overlap, so one punch can feed several
                        ' periods when their windows overlap.
                        AddTimeInPeriodList(uPeriod.ID, GetTimeInSequence(uPunch.TimeIN, uPunch.TimeOUT, uPeriod.TimeStart, uPeriod.TimeEnd))
                    End If
                Next
            End If
        Next

        'FÉRIÉS (01 septembre 2010)
        mHolidayTimeWorkedPAY = New TimeSpan
        mHolidayTimeHolidayPAY = New TimeSpan
        mHolidayTimeWorkedBANK = New TimeSpan
        mHolidayHolidayBANK = New TimeSpan
        ' The four holiday spans are reset just above so FetchTimeHoliday fills them for this
        ' range only.
        uHoliday.FetchTimeHoliday(mEmployee, mListPunch, mListHolidays, mTimeFrom, mTimeTo, mHolidayTimeWorkedPAY, mHolidayTimeHolidayPAY, mHolidayTimeWorkedBANK, mHolidayHolidayBANK)
        ' Holiday time to pay combines holiday pay and worked-holiday pay; the BANK parts go into
        ' the bank figure below.
        mHoliday = mHolidayTimeHolidayPAY.Add(mHolidayTimeWorkedPAY)

        ' BANQUE D'HEURES: simulated as the printing will apply it when the hours are treated
        mTimeBank = New TimeSpan
        ' Simulated only for a full report whose punches are all unpaid. A failure gives a zero
        ' bank rather than stopping the load. The last argument is False here and True where the
        ' print applies the bank.
        If Not mIsPartialReport And mPunch.AllUnPaid(mListPunch) Then
            Try
                uBankCalc.CalculTimeBank(mEmployee, mListPunch, mTimeFrom, mTimeTo, mTimeBank, "", False)
            Catch ex As Exception
                mTimeBank = New TimeSpan
            End Try
        End If
        ' The total subtracts only the calculated bank. The holiday bank parts are added to
        ' mTimeBank afterward, so they appear in the bank figure without lowering the total.
        ' Example: compiled 40:00, holiday 8:00 and bank 2:00 give a total of 46:00, and a holiday
        ' bank of 3:00 makes the shown bank 5:00.
        mTimeTotal = mTimeSpan.Add(mHoliday).Subtract(mTimeBank)
        mTimeBank = mTimeBank.Add(mHolidayHolidayBANK).Add(mHolidayTimeWorkedBANK)

        lblTimeComp.Text = mTool.ConvTimeToString(mTimeSpan)
        lblTimeHoliday.Text = mTool.ConvTimeToString(mHoliday)
        ' Days times 24 plus hours keeps totals past one day, such as 30:15. The minus sign is
        ' stripped from the minutes only, so a bank of minus one and a half hours shows as -1:30.
        lblTimeBank.Text = (mTimeBank.Days * 24 + mTimeBank.Hours).ToString & ":" & (mTimeBank.Minutes).ToString.PadLeft(2, "0"c).Replace("-", "")
        lblTimeTotal.Text = mTool.ConvTimeToString(mTimeTotal)
    End Sub

End Class
