' Event handlers for the project editor control, covering the analysis tab, tab switching and a
' few dependent controls. When the time range is set to automatic, the analysis dates are filled
' from the project's first clock-in up to now. Loading the analysis rebuilds the list of employee
' IDs tied to the project from its time entries. Selecting either of the first two tabs reloads
' the project.
Imports System.Data.SqlClient
Imports System.ServiceModel

Partial Public Class usrProject
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub DoRefreshEventHandler()

    Private Enum Task As Integer
        Undefined = 0
        Modify = 1
        AddNew = 2
        Delete = 3
    End Enum

    ''' <summary>
    ''' An unsaved project (ID 0 or less) gets Now for both dates. A first clock-in dated 1980 or
    ''' earlier counts as no record, so the start falls back to Now. Unchecking only re-enables
    ''' chkTimeOnOnly and leaves the dates as they are.
    ''' </summary>
    Private Sub optTimeAuto_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optTimeAuto.CheckedChanged
        If optTimeAuto.Checked Then
            mProject = mProject.GetProject(mProject.ID, True)
            chkTimeOnOnly.Enabled = False
            mProject.SetFirstIn(mProject.ID)
            If mProject.ID <= 0 Then
                dtpAnlStart.Value = Now
                dtpAnlEnd.Value = Now
            Else
                If mProject.FirstIN.Year > 1980 Then
                    dtpAnlStart.Value = mProject.FirstIN
                Else
                    dtpAnlStart.Value = Now
                End If
                dtpAnlEnd.Value = Now
            End If
        Else
            chkTimeOnOnly.Enabled = True
        End If
    End Sub

    Private Sub btnLoadAnl_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadAnl.Click
        ' The list is cleared first so repeated clicks do not pile up IDs. An employee with
        ' several time entries is still added once per entry.
        mEmployeesProjectInt.Clear()
        SelectProject(mProject.ID, Nothing)

        For Each et As cEmpTime In mProject.EmployeesDetails

            For Each emp As cEmployee In mEmployees
                If et.EmployeeID = emp.ID Then
                    mEmployeesProjectInt.Add(emp.ID)
                End If
            Next

        Next
    End Sub

    Private Sub TabControl_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        ' Only tab indexes 0 and 1 trigger a reload. The other tabs keep whatever project state is
        ' already loaded.
        If TabControl.SelectedIndex <= 1 Then
            SelectProject(mProject.ID, Nothing)
        End If
    End Sub

    Private Sub txtClientTown_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtClientTown.TextChanged

    End Sub

    Private Sub Label16_Click(sender As System.Object, e As System.EventArgs) Handles Label16.Click

    End Sub

    Private Sub cklDefault_ItemChecked(sender As System.Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles cklDefault.ItemChecked
        ' The button stays enabled only while at least one item is checked.
        If cklDefault.CheckedItems.Count > 0 Then
            btnDefault.Enabled = True
        Else
            btnDefault.Enabled = False
        End If
    End Sub

    Private Sub cklDefault_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cklDefault.SelectedIndexChanged

    End Sub

    Private Sub btnAnalyseCost_Click(sender As System.Object, e As System.EventArgs) Handles btnAnalyseCost.Click
        GenerateAnalysis(False, True)
    End Sub

    Private Sub chkDelivered_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDelivered.CheckedChanged
        dtpDelivered.Visible = chkDelivered.Checked
    End Sub

    Private Sub chkElementCompleted_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkElementCompleted.CheckedChanged
        ' Unchecking restores the stored required time. Checking sets the required time to the
        ' time worked so far.
        If chkElementCompleted.Checked = False Then
            mchildproject.Completed = False
            UsrTimeReq.Value = mchildproject.mTimeReq
        Else
            UsrTimeReq.Value = mchildproject.TimeWorked
        End If
    End Sub

    ''' <summary>
    ''' These let callers outside the control switch tabs directly.
    ''' </summary>
    Public Sub ShowAnalyseTab()
        TabControl.SelectedTab = tabAnalyse
    End Sub

    Public Sub ShowProjectContent()
        TabControl.SelectedTab = tabConfig
    End Sub

    Private Sub dtpEndMain_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpEndMain.ValueChanged

    End Sub
End Class
