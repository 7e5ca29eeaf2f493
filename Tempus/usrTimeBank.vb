''' <summary>
''' A user control for managing an employee's bank of hours. An employee is picked from a combo box
''' or by badge number, either of which sets the shared mEmployee. A date range, preset to the
''' current month, limits the transactions that cTimeBank returns for the summary grid. Adding or
''' withdrawing time validates the typed amount, writes it through cTimeBank, then calls ShowSummary
''' to rebuild the grid and balance labels. The combo box items are added in the same order as
''' mListEmp, so a selected index is also an index into that list. Printing renders an HTML report
''' in an off-screen browser.
''' </summary>
Public Class usrTimeBank

    Private mListEmp As New List(Of cEmployee)
    Private mTimeBank As New cTimeBank
    Private mListTranx As New List(Of cTransaction)
    Private mEmployee As cEmployee
    Private mPrintBrowser As WebBrowser

#Region "Methods"
    Private Sub usrTimeBank_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadEmployees()
        SelectCurrentMonth()
    End Sub

    Private Sub picTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim ltool As New cTools
        With ltool
            .DrawText(e, "Gestion des banques d'heures", 1, 5, "Arial", 22, Brushes.White, FontStyle.Italic Or FontStyle.Bold)
        End With
    End Sub

    Private Sub LoadEmployees()
        Dim lEmp As New cEmployee
        ' The combo box is filled in list order, so SelectedIndex, IndexOf and mListEmp(index) all
        ' refer to the same employee.
        mListEmp = lEmp.LoadEmployees(True, True, True, "", "")
        cmbEmployee.Items.Clear()
        For Each employee As cEmployee In mListEmp
            cmbEmployee.Items.Add(employee.FirstName & " " & employee.LastName & " {" & employee.Badge & "}  <" & employee.ID.ToString & ">")
        Next
    End Sub

    Private Sub SelectCurrentMonth()
        ' The range is preset to the current month. For example, on 15 March it runs from 1 March
        ' to 1 April, because dtpTo is set to the first of the month and then moved ahead one
        ' month.
        dtpFrom.Value = New Date(Now.Year, Now.Month, 1)
        dtpTo.Value = New Date(Now.Year, Now.Month, 1)
        dtpTo.Value = dtpTo.Value.AddMonths(1)
    End Sub

    Private Sub btnSelectByBadge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectByBadge.Click
        mEmployee = Nothing
        ' The whole list is scanned without stopping, so if several employees share a badge, the
        ' last match wins. If nothing matches, mEmployee stays Nothing and btnShow then disables
        ' the tabs. Setting SelectedIndex also raises cmbEmployee_SelectedIndexChanged.
        For Each employee As cEmployee In mListEmp
            If employee.Badge = txtBadge.Text Then
                cmbEmployee.SelectedIndex = mListEmp.IndexOf(employee)
                mEmployee = New cEmployee
                mEmployee = employee
            End If
        Next
    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        If mEmployee Is Nothing Then
            tabMain.Enabled = False
        Else
            tabMain.Enabled = True
            ShowSummary()
        End If
    End Sub

    Private Sub ShowSummary()
        ' Only transactions within the chosen date range fill the grid, but the balance below
        ' comes from GetBalance by employee ID alone.
        mListTranx = mTimeBank.GetTimeBank(mEmployee.ID, dtpFrom.Value, dtpTo.Value)
        dtgSummary.Rows.Clear()
        If mListTranx.Count = 0 Then lblEmpty.Visible = True Else lblEmpty.Visible = False
        For Each transaction As cTransaction In mListTranx

            dtgSummary.Rows.Add()
            dtgSummary.Rows(dtgSummary.Rows.Count - 1).Cells(0).Value = transaction.DateWritten.ToShortDateString
            dtgSummary.Rows(dtgSummary.Rows.Count - 1).Cells(1).Value = transaction.Details

            ' A zero-tick amount is shown as a dash so that each row shows only the side that
            ' applies; the balance column is always formatted.
            If transaction.TimeWithDrawn.Ticks = 0 Then
                dtgSummary.Rows(dtgSummary.Rows.Count - 1).Cells(2).Value = "     -"
            Else
                dtgSummary.Rows(dtgSummary.Rows.Count - 1).Cells(2).Value = mTimeBank.Timespan_ToString(transaction.TimeWithDrawn)
            End If

            If transaction.TimeAdd.Ticks = 0 Then
                dtgSummary.Rows(dtgSummary.Rows.Count - 1).Cells(3).Value = "     -"
            Else
                dtgSummary.Rows(dtgSummary.Rows.Count - 1).Cells(3).Value = mTimeBank.Timespan_ToString(transaction.TimeAdd)
            End If

            dtgSummary.Rows(dtgSummary.Rows.Count - 1).Cells(4).Value = mTimeBank.Timespan_ToString(transaction.TimeBalance)
        Next

        ' Inputs and error labels are reset on every refresh, so a successful add or withdrawal
        ' leaves the entry fields empty.
        txtAddDetails.Text = ""
        txtWithDrawDetails.Text = ""
        lblWithDrawError.Visible = False
        lblAddError.Visible = False
        txtTxSys.Text = ""
        txtAdd.Text = ""
        txtWithDraw.Text = ""

        Dim balance As TimeSpan = mTimeBank.GetBalance(mEmployee.ID)
        lblCurrentBalance.Text = mTimeBank.Timespan_ToString(balance)
        lblCurrentBalanceHead.Text = lblCurrentBalance.Text
    End Sub

    Private Sub btnTxSys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTxSys.Click
        MsgBox("Aucun système comptable n'est lié.", MsgBoxStyle.Information, "Transfert")
    End Sub

    Private Sub btnWithDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWithDraw.Click

        ' Details are required before any amount is checked or written.
        If txtWithDrawDetails.Text = "" Then
            MsgBox("Vous devez entrer le détails de la transaction", MsgBoxStyle.Exclamation, "Transfert")
            Exit Sub
        End If

        If txtWithDraw.Text.Contains(".") Or txtWithDraw.Text.Contains(":") And txtWithDraw.Text.Length > 3 Then
        Else
            lblWithDrawError.Visible = True
            Exit Sub
        End If

        Dim ts As TimeSpan
        ' A parse or write failure shows the exception message and leaves the grid and labels as
        ' they were.
        Try
            ts = mTimeBank.String_ToTimespan(txtWithDraw.Text)
            mTimeBank.SubTime(mEmployee.ID, ts, txtWithDrawDetails.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Saisie de temps")
            Exit Sub
        End Try

        MsgBox("La transaction a été effectuée.", MsgBoxStyle.Information, "Transaction")
        ' These label values are replaced right after, when ShowSummary writes the balance again
        ' in the Timespan_ToString format.
        lblCurrentBalance.Text = mTimeBank.GetBalance(mEmployee.ID).ToString
        lblCurrentBalanceHead.Text = lblCurrentBalance.Text
        ShowSummary()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        If txtAddDetails.Text = "" Then
            MsgBox("Vous devez entrer le détails de la transaction", MsgBoxStyle.Exclamation, "Transfert")
            Exit Sub
        End If

        ' The amount must contain a separator and be longer than three characters. For example,
        ' "1:30" (four characters) passes, while "130" or "1:3" shows the error label.
        If (txtAdd.Text.Contains(".") Or txtAdd.Text.Contains(":")) And txtAdd.Text.Length > 3 Then
        Else
            lblAddError.Visible = True
            Exit Sub
        End If

        Dim ts As New TimeSpan
        ' As with a withdrawal, any exception stops the handler before the confirmation message
        ' appears and before the summary is refreshed.
        Try
            ts = mTimeBank.String_ToTimespan(txtAdd.Text)
            mTimeBank.AddTime(mEmployee.ID, ts, txtAddDetails.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Saisie de temps")
            Exit Sub
        End Try

        MsgBox("La transaction a été effectuée.", MsgBoxStyle.Information, "Transaction")
        lblCurrentBalance.Text = mTimeBank.GetBalance(mEmployee.ID).ToString
        lblCurrentBalanceHead.Text = lblCurrentBalance.Text
        ShowSummary()
    End Sub

    Private Sub cmbEmployee_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEmployee.SelectedIndexChanged
        mEmployee = New cEmployee
        ' The selected index is used directly as a position in mListEmp, which depends on the fill
        ' order in LoadEmployees.
        mEmployee = mListEmp(cmbEmployee.SelectedIndex)

        txtBadge.Text = mEmployee.Badge
        lblName.Text = mEmployee.FirstName & " " & mEmployee.LastName
        If mEmployee.Active = True Then lblActive.Text = "Oui" Else lblActive.Text = "Non"

        ' Only the header balance is refreshed here. The tabs and grid update once btnShow is
        ' clicked.
        lblCurrentBalanceHead.Text = mTimeBank.Timespan_ToString(mTimeBank.GetBalance(mEmployee.ID))
    End Sub
#End Region

    Private Sub txtAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdd.TextChanged
        ' A typed "." becomes ":", so "1.30" is stored as "1:30", the form the add validation
        ' accepts. Replacing Text moves the caret, so it is put back at the end.
        txtAdd.Text = txtAdd.Text.Replace(".", ":")
        txtAdd.SelectionStart = txtAdd.Text.Length
    End Sub

    Private Sub txtWithDraw_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWithDraw.TextChanged
        txtWithDraw.Text = txtWithDraw.Text.Replace(".", ":")
        txtWithDraw.SelectionStart = txtWithDraw.Text.Length
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim lReport As New cTimeBankReport
        Dim myBrowser As New WebBrowser
        ' The previous print browser is released here, once its print job has had time to finish.
        If mPrintBrowser IsNot Nothing Then mPrintBrowser.Dispose()
        ' The field keeps the browser alive after this handler returns, so printing can go on
        ' until the next print disposes it.
        mPrintBrowser = myBrowser
        Dim myHTML As String
        Dim mySettings As New cSettings
        mySettings.LoadSettings(Nothing)
        ' The report covers the same date range the user selected on screen.
        myHTML = lReport.GetHtmlReport(mTimeBank, mySettings, dtpFrom.Value, dtpTo.Value)
        ' The browser is never shown; its size only sets the layout area for the rendered page.
        myBrowser.Width = 800
        myBrowser.Height = 1000
        myBrowser.DocumentText = myHTML
        ' DocumentText loads asynchronously; the print dialog waits for the whole page.
        Call New cTools().WaitForDocument(myBrowser)
        myBrowser.ShowPrintDialog()
    End Sub

    ' Allows other controls to tell the current control to switch employees
    Public Sub SetNewEmployee(ByVal ID As Integer)
        ' If the ID is not in the list, nothing changes here and the employee chosen before stays
        ' selected.
        For Each Employee As cEmployee In mListEmp
            If Employee.ID = ID Then
                cmbEmployee.SelectedIndex = mListEmp.IndexOf(Employee)
                mEmployee = Employee
                tabMain.Enabled = True
            End If
        Next

        ' mEmployee is set above only when the ID was found in the list.
        If ID > 0 AndAlso mEmployee IsNot Nothing AndAlso mEmployee.ID = ID Then ShowSummary()
    End Sub
End Class
