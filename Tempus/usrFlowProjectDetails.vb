''' <summary>
''' A details panel for one project. It rebuilds one row per sub-project, showing the title and a
''' progress bar, then shows the project's overall progress underneath. Assigning Project calls
''' RefreshData. RefreshData removes and disposes every control except the two designer labels, adds
''' the new rows, and grows the control's height to fit them.
''' </summary>
Public Class usrFlowProjectDetails

    Private mProject As Tempus.cProject

    Public Property Project() As cProject
        Get
            Return mProject
        End Get
        Set(ByVal value As cProject)
            mProject = value
            RefreshData()
        End Set
    End Property
    Private Sub usrFlowProjectDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Refresh the data from mproject
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RefreshData()
        ' Project must be assigned before this runs. The header shows the job number followed by
        ' the title.
        lblJobNumber.Text = mProject.JobNumber & " " & mProject.Title
        ' Walking the collection backwards keeps RemoveAt from shifting indices that have not been
        ' visited yet. Disposing releases the rows from the previous refresh.
        For i = Me.Controls.Count - 1 To 0 Step -1
            If Me.Controls(i) Is lblJobNumber Or Me.Controls(i) Is lblOverallProgress Then

            Else
                Dim oldControl As Windows.Forms.Control = Me.Controls(i)
                Me.Controls.RemoveAt(i)
                oldControl.Dispose()
            End If
        Next

        Dim aLabelInfo, aLabelProgress As Windows.Forms.Label
        ' Height restarts at the header and grows with each row added below.
        Me.Height = lblJobNumber.Height
        Dim totalTime, progress As Double
        For Each aProject In mProject.SubProjects

            aLabelInfo = New Windows.Forms.Label
            aLabelInfo.Left = 0
            aLabelInfo.Height = 16
            ' Rows are 16 px tall at a 17 px pitch, leaving a 1 px gap. IndexOf returns the first
            ' match, so a sub-project listed twice is drawn over its earlier row.
            aLabelInfo.Top = lblJobNumber.Height + mProject.SubProjects.IndexOf(aProject) * 17
            aLabelInfo.Width = 85

            aLabelInfo.BackColor = Color.SteelBlue
            aLabelInfo.ForeColor = Color.White
            aLabelInfo.Text = aProject.Title
            aLabelInfo.TextAlign = ContentAlignment.TopLeft
            With aLabelInfo
                .Font = lblJobNumber.Font
                Me.Controls.Add(aLabelInfo)
                .Visible = True
            End With
            aLabelProgress = New Windows.Forms.Label
            ' The bar starts right where the 85 px title label ends.
            aLabelProgress.Left = 85
            aLabelProgress.Height = 16
            aLabelProgress.Top = lblJobNumber.Height + mProject.SubProjects.IndexOf(aProject) * 17

            aLabelProgress.BackColor = Color.LimeGreen
            aLabelProgress.ForeColor = Color.White
            aLabelProgress.TextAlign = ContentAlignment.MiddleCenter

            With aLabelProgress
                Me.Controls.Add(aLabelProgress)
                totalTime = 0

                totalTime = (aProject.TimeReq.Days * 24 + aProject.TimeReq.Hours) + (aProject.TimeReq.Minutes / 60)
                progress = (aProject.TimeWorked.Days * 24 + aProject.TimeWorked.Hours) + (aProject.TimeWorked.Minutes / 60)
                ' With zero required hours the bar spans the full width, in gray, and shows the
                ' worked time as text.
                If totalTime = 0 Then
                    .Width = Me.Width - 76
                    .Text = aProject.TimeWorkedToString
                    .BackColor = Color.Gray
                Else
                    ' For example, in a 276 px wide control, 13.25 of 26.5 hours gives (276 - 76)
                    ' * 0.5 = 100 px and "50 %". Work beyond the estimate makes the bar wider than
                    ' that space.
                    .Width = (Me.Width - 76) * progress / totalTime
                    .Text = Math.Round(progress * 100 / totalTime, 0).ToString & " %"
                    .BackColor = Color.LimeGreen
                End If

                .Visible = True
                Me.Height = .Top + .Height
                ' Kept hidden while rows are added. It is shown again once its own values are set
                ' below.
                lblOverallProgress.Visible = False
            End With
        Next


        If Not mProject Is Nothing Then
            totalTime = (mProject.TimeReq.Days * 24 + mProject.TimeReq.Hours) + (mProject.TimeReq.Minutes / 60)
            progress = (mProject.TimeWorked.Days * 24 + mProject.TimeWorked.Hours) + (mProject.TimeWorked.Minutes / 60)

            If totalTime = 0 Then
                lblOverallProgress.Width = Me.Width - 76
                lblOverallProgress.Text = mProject.TimeWorkedToString
                lblOverallProgress.BackColor = Color.Gray
            Else
                ' Unlike the sub-project rows, the overall bar scales against the full control
                ' width.
                lblOverallProgress.Width = Me.Width * progress / totalTime
                lblOverallProgress.Text = Math.Round(progress * 100 / totalTime, 0).ToString & " %"
                lblOverallProgress.BackColor = Color.LimeGreen
            End If
            ' Adds room for the overall bar plus a 2 px margin below the last row.
            Me.Height = Me.Height + lblOverallProgress.Height + 2
            lblOverallProgress.Visible = True
        End If
    End Sub



End Class
