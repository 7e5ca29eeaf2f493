' Lets the user filter projects by type, employees and an optional date range, lists the matches
' in a grid, then builds one combined HTML report for all listed projects and shows it in an
' overlay panel. Load fills the two checked lists in the same order as their backing lists, so a
' checked item's index locates its object. The Show click refills the shared project and
' employee-ID lists that the report click later reuses, while the report re-reads the date pickers
' itself. Progress goes to the host through ShowProgress, and ClosePanel hides the overlay again.
Imports System.Windows.Forms
Imports Elrovo.DLL
Imports System.Drawing
Imports elrovo.powerpacks.vs


Public Class usrProjectAnalyser

    ''' <summary>
    ''' Kept in the same order as cklProjectType items, so an item's index in the checked list is
    ''' its index here.
    ''' </summary>
    Private mListLevels As New List(Of cProjectType)
    ''' <summary>
    ''' Kept in the same order as cklEmployees items, for the same index lookup.
    ''' </summary>
    Private mListEmployees As New List(Of cEmployee)
    ''' <summary>
    ''' IDs of the checked employees, rebuilt on each Show click and left empty when that filter is
    ''' off; the report reuses it as is.
    ''' </summary>
    Private mListFilterEmployees As New List(Of Integer)
    ''' <summary>
    ''' Projects currently shown in the grid; the global report iterates all of them, whatever their
    ''' grid checkbox says.
    ''' </summary>
    Private mListProjects As New List(Of cProject)
    ''' <summary>
    ''' One overlay panel reused by every report; its children are disposed and rebuilt each time.
    ''' </summary>
    Private mPanel As New Panel

    ''' <summary>
    ''' Value and MaxValue describe a step count; the report ends by sending "Prêt" with 0 and 0.
    ''' </summary>
    Public Event ShowProgress(ByVal Msg As String, ByVal Value As Integer, ByVal MaxValue As Integer)

    Private Sub picTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTitle.Click

    End Sub

    Private Sub picTitle_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim clsTools As New cTools
        clsTools.DrawText(e, "Analyse de projets multiples", 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold Or FontStyle.Italic)
    End Sub

    Private Sub usrProjectAnalyser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadProjectTypes()
        LoadEmployees()
    End Sub

    Private Sub LoadProjectTypes()
        Try
            Dim recType As New cProjectType
            ' Items are cleared only after GetList succeeds, so a failure leaves the old list and
            ' items together.
            mListLevels = recType.GetList
            cklProjectType.Items.Clear()
            For Each recType In mListLevels
                cklProjectType.Items.Add(recType.Name)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub LoadEmployees()
        Dim recEmp As New cEmployee
        mListEmployees = recEmp.LoadEmployees(True, True, True, "", "")
        cklEmployees.Items.Clear()
        For Each recEmp In mListEmployees
            cklEmployees.Items.Add(recEmp.Badge & " - " & recEmp.FirstName & " " & recEmp.LastName)
        Next
    End Sub

    Private Sub btnShowProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowProjects.Click

        Dim recProject As New cProject
        Dim lstProjects As New List(Of cProject)
        Dim lstTypes As New List(Of cProjectType)

        If chkFilterType.Checked Then
            For Each item In cklProjectType.CheckedItems
                ' IndexOf matches by item text and returns the first match, so two types with the
                ' same name both resolve to the first.
                lstTypes.Add(mListLevels(cklProjectType.Items.IndexOf(item).ToString))
            Next
        End If

        ' Cleared first so a previous selection never carries into a run where the filter is off.
        mListFilterEmployees.Clear()
        If chkFilterEmployees.Checked Then
            For Each item In cklEmployees.CheckedItems
                mListFilterEmployees.Add(mListEmployees(cklEmployees.Items.IndexOf(item)).ID)
            Next
        End If

        If chkFilterTimeSpan.Checked Then
            lstProjects = recProject.GetListProjects(cProject.ProjectActive.Both, False, False, dtpAnlStart.Value, dtpAnlEnd.Value, mListFilterEmployees, lstTypes)
        Else
            lstProjects = recProject.GetListProjects(cProject.ProjectActive.Both, False, False, Nothing, Nothing, mListFilterEmployees, lstTypes)
        End If

        ' The grid is emptied even when the query returns Nothing.
        dtgTable.Rows.Clear()

        If Not lstProjects Is Nothing Then
            ' Only replaced when the query returns a list; otherwise the old list stays but the
            ' report button is disabled.
            mListProjects.Clear()
            For Each rec In lstProjects
                mListProjects.Add(rec)
                dtgTable.Rows.Add()
                ' The row Tag carries the project ID and column 0 starts checked.
                dtgTable.Rows(dtgTable.Rows.Count - 1).Tag = rec.ID
                dtgTable.Rows(dtgTable.Rows.Count - 1).Cells(0).Value = True
                dtgTable.Rows(dtgTable.Rows.Count - 1).Cells(1).Value = rec.JobNumber
                dtgTable.Rows(dtgTable.Rows.Count - 1).Cells(2).Value = rec.Title
                rec.SetFirstIn(rec.ID)
                ' Zero ticks is the default Date, read here as no entry found, shown as " -- ".
                If rec.FirstIN.Ticks = 0 Then
                    dtgTable.Rows(dtgTable.Rows.Count - 1).Cells(3).Value = " -- "
                Else
                    dtgTable.Rows(dtgTable.Rows.Count - 1).Cells(3).Value = rec.FirstIN.ToShortDateString
                End If
                rec.SetLastIn(rec.ID)
                If rec.LastIN.Ticks = 0 Then
                    dtgTable.Rows(dtgTable.Rows.Count - 1).Cells(4).Value = " -- "
                Else
                    dtgTable.Rows(dtgTable.Rows.Count - 1).Cells(4).Value = rec.LastIN.ToShortDateString
                End If
            Next
            ' Enabled for an empty list too, which yields a report with only the two headings.
            btnGlobal.Enabled = True
        Else
            btnGlobal.Enabled = False
        End If

    End Sub

    Private Sub cklProjectType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cklProjectType.SelectedIndexChanged

    End Sub

    Private Sub chkFilterType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterType.CheckedChanged
        cklProjectType.Enabled = chkFilterType.Checked
    End Sub

    Private Sub chkFilterTimeSpan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterTimeSpan.CheckedChanged
        dtpAnlEnd.Enabled = chkFilterTimeSpan.Checked
        dtpAnlStart.Enabled = chkFilterTimeSpan.Checked
    End Sub

    Private Sub chkFilterDept_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterDept.CheckedChanged
        cklDept.Enabled = chkFilterDept.Checked
    End Sub

    Private Sub chkFilterEmployees_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterEmployees.CheckedChanged
        cklEmployees.Enabled = chkFilterEmployees.Checked
    End Sub

    Private Sub btnGlobal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlobal.Click

        Dim webDoc As New WebBrowser()
        Dim btnClose As New Button
        Dim html As String = ""
        Dim Body As String = ""

        btnClose.Width = 100
        btnClose.Height = 45
        btnClose.Text = "Close"

        ' Disposing a child removes it from the panel's Controls, so the count drops and the loop
        ' ends.
        Do While mPanel.Controls.Count > 0
            mPanel.Controls(0).Dispose()
        Loop
        mPanel.Controls.Clear()
        mPanel.Controls.Add(btnClose)
        ' The handler goes on the fresh button; the previous button was disposed above.
        AddHandler btnClose.Click, AddressOf ClosePanel
        mPanel.Controls.Add(webDoc)
        mPanel.Top = picTitle.Height
        mPanel.Width = Me.Width
        mPanel.Height = Me.Height
        Me.Controls.Add(mPanel)
        webDoc.Top = btnClose.Top + btnClose.Height
        webDoc.Width = 800
        ' The browser sits under the button, 800 wide, leaving 120 pixels below it.
        webDoc.Height = mPanel.Height - btnClose.Height - 120

        Body = New cHtmlText("Analyse de projets", New Font("Arial", 22, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center).GetHtmlTag
        Body += New cHtmlText("Rapport Global", New Font("Arial", 22, FontStyle.Bold, GraphicsUnit.Point), cHtmlElement.ObjAlignement.Center).GetHtmlTag

        For Each rec In mListProjects
            Dim recBlock As New cProject
            ' Two steps per project out of 2n+1: with 3 projects the max is 7, and the project at
            ' index 1 reports 3 while loading and 4 while processing.
            RaiseEvent ShowProgress("Chargement du projet {" & rec.JobNumber & "}", mListProjects.IndexOf(rec) * 2 + 1, mListProjects.Count * 2 + 1)
            ' Lets the form repaint and handle the progress display between the slow loads.
            Application.DoEvents()
            If chkFilterTimeSpan.Checked Then
                ' Reloads each project in detail with the same employee filter, but takes the
                ' dates from the pickers as they are now.
                recBlock = recBlock.GetProject(rec.ID, True, dtpAnlStart.Value, dtpAnlEnd.Value, mListFilterEmployees)
            Else
                recBlock = recBlock.GetProject(rec.ID, True, Nothing, Nothing, mListFilterEmployees)
            End If

            Dim clsReport As New cProjectReport
            Application.DoEvents()

            RaiseEvent ShowProgress("Traitement des données", mListProjects.IndexOf(rec) * 2 + 2, mListProjects.Count * 2 + 1)
            Application.DoEvents()
            ' Header and report of every project are appended to one HTML string.
            Body += clsReport.GetProjectHeader(recBlock) + clsReport.GetHtmlReport(recBlock, recBlock.ID)

            Application.DoEvents()
        Next

        webDoc.DocumentText = Body
        webDoc.ScriptErrorsSuppressed = True

        ' Hiding both frames leaves only the overlay visible.
        fraFilter.Visible = False
        fraResults.Visible = False
        mPanel.Visible = True
        mPanel.BringToFront()
        RaiseEvent ShowProgress("Prêt", 0, 0)

    End Sub

    ''' <summary>
    ''' Also the Close button's handler; the report stays in the panel until the next run rebuilds
    ''' it.
    ''' </summary>
    Public Sub ClosePanel()
        mPanel.Visible = False
        fraFilter.Visible = True
        fraResults.Visible = True
    End Sub

    Private Sub fraFilter_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraFilter.Enter

    End Sub
End Class
