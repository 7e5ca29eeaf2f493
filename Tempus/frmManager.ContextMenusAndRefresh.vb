' Handles the manager form's right-click menus for employees, customers and projects, the project
' year filter, a timer-driven refresh of the toolbox buttons, and the collapse and scroll
' behaviour of the toolbox. Customer and employee menu handlers read the target ID from the menu's
' Tag, while most project handlers read it from mRightClickedButton.Tag. Handlers that open a
' panel show it first and only then pass it the ID. When the tick counter reaches 5,
' RefreshEmployees and RefreshProjects either rebuild a whole button list or only swap button
' images. The field mLayScroll carries the toolbox scroll position between the Scroll, MouseDown
' and Tick handlers.
#Region "Imports"

Imports System
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Resources

Imports System.ServiceModel

#End Region

Partial Public Class frmManager
	Inherits System.Windows.Forms.Form

	Private Sub GérerLaBanqueDheuresToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GérerLesBanqueDheuresToolStripMenuItem.Click

		ShowTimeBank()

		' The employee is passed on only if mTimeBank is set once ShowTimeBank returns.
		If Not mTimeBank Is Nothing Then
			SetToolButtonFocus(mRightClickedButton)
			mTimeBank.SetNewEmployee(ContextMenuEmployee.Tag)
		End If

	End Sub

	Private Sub GérerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GérerToolStripMenuItem.Click

		ShowCustomerPanel()
		mCustomers.CustomerID = ContextMenuCustomers.Tag
		SetToolButtonFocus(mRightClickedButton)

	End Sub

	Private Sub ImprimerUneÉtiquetteDenvoiToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ImprimerUneÉtiquetteDenvoiToolStripMenuItem.Click

		' The hCustomers object lives only for this With block, and the customer must be loaded
		' into it before PrintShippingLabel is called.
		With New hCustomers

			.LoadCustomerInfo(ContextMenuCustomers.Tag)
			.PrintShippingLabel(Nothing, Nothing)

		End With

	End Sub

	Private Sub RapportDactivitésFacturationToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RapportDactivitésFacturationToolStripMenuItem.Click

	End Sub

	Private Sub SemaineEnCoursToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SemaineEnCoursToolStripMenuItem.Click

		ShowTimeReport()

		' DayOfWeek counts from Sunday = 0, so the range starts on the latest Sunday at the
		' current time of day. On a Wednesday (3) it goes back 3 days.
		mTimeReport.SetCustomerAndAnalyseTimeReport(ContextMenuCustomers.Tag, Now.AddDays(0 - Now.DayOfWeek), Now)
		SetToolButtonFocus(mRightClickedButton)

	End Sub

	Private Sub SemaineDernièreToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SemaineDernièreToolStripMenuItem.Click

		ShowTimeReport()

		' Last week runs from DayOfWeek + 7 days back to the start of the current week. On a
		' Wednesday, that is from 10 days back to 3 days back.
		mTimeReport.SetCustomerAndAnalyseTimeReport(ContextMenuCustomers.Tag, Now.AddDays(0 - (Now.DayOfWeek + 7)), Now.AddDays(0 - Now.DayOfWeek))
		SetToolButtonFocus(mRightClickedButton)

	End Sub

	Private Sub MoisEnCoursToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MoisEnCoursToolStripMenuItem.Click

		ShowTimeReport()

		mTimeReport.SetCustomerAndAnalyseTimeReport(ContextMenuCustomers.Tag, New Date(Now.Year, Now.Month, 1), Now)
		SetToolButtonFocus(mRightClickedButton)

	End Sub

	Private Sub MoisDernierToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles MoisDernierToolStripMenuItem.Click

		ShowTimeReport()

		' Year and Month both come from the same shifted date, so January correctly yields
		' December of the previous year. On March 15 the range is February 1 to March 1 minus one
		' day.
		mTimeReport.SetCustomerAndAnalyseTimeReport(ContextMenuCustomers.Tag, New Date(Now.AddMonths(-1).Year, Now.AddMonths(-1).Month, 1), New Date(Now.Year, Now.Month, 1).AddDays(-1))
		SetToolButtonFocus(mRightClickedButton)

	End Sub

	Private Sub OuvrirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OuvrirToolStripMenuItem.Click

		ShowProjectPanel()

		' ProjectID must be set before ShowProjectContent, which shows the content of the project
		' now selected.
		mProject.ProjectID = ContextMenuProject.Tag

		mProject.ShowProjectContent()
		SetToolButtonFocus(mRightClickedButton)

	End Sub

	Private Sub AnalyserToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnalyserToolStripMenuItem.Click

		ShowProjectPanel()

		mProject.ProjectID = ContextMenuProject.Tag
		mProject.ShowAnalyseTab()

		SetToolButtonFocus(mRightClickedButton)

	End Sub

	Private Sub ImprimerLeBTSimpleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimerLeBTSimpleToolStripMenuItem.Click

		With New cProject

			.PrintBT(ContextMenuProject.Tag, False)

		End With

	End Sub


	Private Sub ClonerDupliquerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClonerDupliquerToolStripMenuItem.Click

		' Project actions from here on take the ID from mRightClickedButton.Tag, not from
		' ContextMenuProject.Tag.
		Dim lProject As cProject = New cProject
		lProject = lProject.GetProject(CInt(mRightClickedButton.Tag), True)

		' AbortRetryIgnore (2) Or OkCancel (1) gives 3, which is the YesNoCancel button set. That
		' is why the cases below test Yes, No and Cancel.
		Select Case MsgBox("Le project portera le nom 'Clone." & lProject.Title &
												vbCrLf & vbCrLf & "Le temps prévu de ce projet était de : " & lProject.TimeReqTostring & vbCrLf & "Tandis que le temps travaillé réel est de : " & lProject.TimeWorkedToString & vbCrLf & vbCrLf & "Voulez-vous utiliser le temps réel comme prévision?",
												MsgBoxStyle.Information Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel, "Clone")

			Case MsgBoxResult.Cancel

				Exit Sub

			' Yes clones using the worked time as the new estimate and No keeps the planned time.
			' Both then reload the project list.
			Case MsgBoxResult.Yes

				lProject.Clone(lProject, True)
				LoadProjectList()

			Case MsgBoxResult.No

				lProject.Clone(lProject, False)
				LoadProjectList()

		End Select

	End Sub

	Private Sub DésactiverToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DésactiverToolStripMenuItem.Click

		Dim mProj As cProject = New cProject
		mProj = mProj.GetProject(CInt(mRightClickedButton.Tag), False)

		' This flips the stored Active flag of the right-clicked project.
		mProj.SetActive(CInt(mRightClickedButton.Tag), Not mProj.Active)

		' If the project panel is showing this project, it is selected again so the panel reflects
		' the new state.
		If mProject.ProjectID = mProj.ID Then Selectproject(mProj.ID, Nothing)

		LoadProjectList()

	End Sub

	Private Sub ComplétéToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ComplétéToolStripMenuItem.Click

		Dim mProj As cProject = New cProject
		mProj = mProj.GetProject(CInt(mRightClickedButton.Tag), False)

		' Unlike deactivation, marking a project completed or delivered does not reload the
		' project list.
		mProj.SetProjectAsCompleted(mProj)

	End Sub

	Private Sub LivréToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LivréToolStripMenuItem.Click

		Dim mProj As cProject = New cProject
		mProj = mProj.GetProject(CInt(mRightClickedButton.Tag), False)

		mProj.SetProjectAsDelivered(mProj)

	End Sub

	Private Sub AnnéeEnCoursToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnéeEnCoursToolStripMenuItem.Click

		' The three year filters behave as radio items: each handler leaves exactly one checked,
		' then reloads the project list.
		AnnéeEnCoursToolStripMenuItem.Checked = True
		AnnéeDernièreToolStripMenuItem.Checked = False
		ProjetsTousToolStripMenuItem.Checked = False

		LoadProjectList()

	End Sub

	Private Sub AnnéeDernièreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnéeDernièreToolStripMenuItem.Click

		AnnéeEnCoursToolStripMenuItem.Checked = False
		AnnéeDernièreToolStripMenuItem.Checked = True
		ProjetsTousToolStripMenuItem.Checked = False

		LoadProjectList()

	End Sub

	Private Sub ProjetsTousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProjetsTousToolStripMenuItem.Click

		AnnéeEnCoursToolStripMenuItem.Checked = False
		AnnéeDernièreToolStripMenuItem.Checked = False
		ProjetsTousToolStripMenuItem.Checked = True

		LoadProjectList()

	End Sub

	''' <summary>
	''' Updates the employee toolbox from the service: a full rebuild when the button count no
	''' longer matches, otherwise only the punched-in or out image of each button.
	''' </summary>
	Private Sub RefreshEmployees()

		Try

			Dim lEmployeesList As List(Of cEmployee) = New List(Of cEmployee)
			Dim lEmployee As cEmployee
			Dim lFound As Boolean

			lEmployee = New cEmployee
			lFound = False

			' The punched-in IDs are kept in the form field mListEmployeesPresent and used for the
			' image choice below.
			mListEmployeesPresent = lEmployee.GetEmployeesPunchedIN

			lEmployeesList = lEmployee.LoadEmployees(TousToolStripMenuItem.Checked, ActifsToolStripMenuItem.Checked, InactifsToolStripMenuItem.Checked, "", "")

			' The panel holds one control besides the employee buttons. With 10 employees, 11
			' controls are expected; any other count above 1 forces LoadEmployeesList and a
			' time-report refresh.
			If pnlToolBoxEmployees.Controls.Count > 1 And Not pnlToolBoxEmployees.Controls.Count = lEmployeesList.Count + 1 Then

				' Si le nombre d'employé à changé, soit l'utilisateur à changé les paramètres d'affichage, soit il y a eu ajout/suppression.
				' Dans ce cas, on efface tout et on recrée la toolbox
				LoadEmployeesList()
				mTimeReport.RefreshEmployees()

			Else

				' Ici on fait un rafraichissement doux : on ne recrée pas tous les boutons
				For Each mEmployee As cEmployee In lEmployeesList

					For Each mControl As Button In pnlToolBoxEmployees.Controls

						' Buttons are matched to employees by their Tag holding the employee ID.
						If mEmployee.ID = mControl.Tag Then

							' The flag is reset for each matched button so a previous employee's
							' state does not carry over.
							lFound = False

							For Each lEmp In mListEmployeesPresent

								If mEmployee.ID = lEmp Then lFound = True

							Next

							If lFound Then

								mControl.Image = GetImageButtonEmployee(mEmployee, cPunch.PunchState._IN)

							Else

								mControl.Image = GetImageButtonEmployee(mEmployee, cPunch.PunchState._Out)

							End If

						End If

					Next

				Next


			End If

		Catch ex As Exception

			' Il est possible que le service soit temporairement indisponible.

		End Try

	End Sub

	''' <summary>
	''' Updates the project toolbox only when the set of projects in production has changed, then
	''' either rebuilds the list or swaps each button's image.
	''' </summary>
	Private Sub RefreshProjects()

		Try

			Dim listProjects As List(Of cProject) = New List(Of cProject)
			' This local mProject hides the form's mProject field for the whole method.
			Dim mProject As cProject
			Dim mProjInProduction As List(Of Integer)
			Dim mFound As Boolean

			mProject = New cProject
			mProjInProduction = New List(Of Integer)
			mFound = False

			mProjInProduction = mProject.GetProjectsInProduction(True)

			' The comparison is order-sensitive. If the list matches the one from the previous
			' refresh, nothing else runs, so changes to the project count are only picked up when
			' the production list also changes.
			If System.Linq.Enumerable.SequenceEqual(mProjInProduction, mListInProduction) Then Exit Sub

			' The stored list comes from a second service call, not from mProjInProduction.
			mListInProduction = mProject.GetProjectsInProduction(True)            ' Rempli la liste des projets en production (dynamique)

			If Not mTaskMonitor Is Nothing Then mTaskMonitor.SyncProduction()           ' Si on roule Task Monitor, on synch les projets en production

			listProjects = mProject.GetListProjects(cProject.ProjectActive.Active, False)

			' This is the same rule as for employees: the panel holds one control more than the
			' active projects, and any other count above 1 triggers a full rebuild.
			If pnlToolBoxProjects.Controls.Count > 1 And Not pnlToolBoxProjects.Controls.Count = listProjects.Count + 1 Then

				' Si le nombre de projet à changé, soit l'utilisateur à changé les paramètres d'affichage, soit il y a eu ajout/suppression.
				' Dans ce cas, on efface tout et on recrée la toolbox
				LoadProjectList()
				mTimeReport.RefreshProjects()

			Else

				' Ici on fait un rafraichissement doux : on ne recrée pas tous les boutons

				For Each mProject In listProjects

					For Each mControl As Button In pnlToolBoxProjects.Controls

						If mProject.ID = mControl.Tag Then

							mFound = False

							For Each lProject In mProjInProduction

								If mProject.ID = lProject Then mFound = True

							Next

							' The button image shows whether the project appears in the production
							' list.
							mControl.Image = GetImageButtonProject(mProject, mFound)

						End If

					Next

				Next

			End If

		Catch ex As Exception

			' Il est possible que le service soit temporairement indisponible.

		End Try

	End Sub

	Private Sub tmrRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick

		' Every tick puts the toolbox back at the scroll position saved by layToolbox_Scroll.
		layToolbox.VerticalScroll.Value = mLayScroll
		mIntervalRefresh += 1

		' After a reset to -1 the counter counts 0 to 5, so a refresh runs every sixth tick. While
		' mNotConnected is set, the ticks are counted but no refresh is made.
		If mIntervalRefresh = 5 Then

			If Not mNotConnected Then

				RefreshEmployees()
				RefreshProjects()

			End If

			mIntervalRefresh = -1

		End If


	End Sub

	Private Sub mnuPunchOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPunchOut.Click

		Dim lPunch As cPunch = New cPunch

		' The employee ID comes from the employee menu's Tag, and the punch is made at the current
		' time.
		lPunch.Punch(ContextMenuEmployee.Tag, Now)

		' The list is refreshed right away rather than waiting for the timer, so the button image
		' changes at once.
		RefreshEmployees()

	End Sub

	Private Sub btnTitleEmployee_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTitleEmployee.GotFocus, btnTitleProject.GotFocus, btnTitleCustomers.GotFocus

		lblLayToolboxTip.Focus() ' Sinon, la toolbox remonte systématiquement en haut.

	End Sub

	Private Sub imgCloseProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgCloseProperties.Click

		If layToolbox.Visible Then
			HideToolbar()
		Else
			ShowToolbar()
		End If

		' Me.Width - (Me.Width - ClientSize.Width) equals ClientSize.Width, so the close picture
		' sits 2 pixels inside the right edge of the client area.
		tabInstances.Width = Panel1.Width + 2
		picCloseTab.Left = Me.Width - (Me.Width - ClientSize.Width) - picCloseTab.Width - 2

	End Sub

	Private Sub HideToolbar()

		lblElementsTitle.Visible = False
		layToolbox.Visible = False
		imgCloseProperties.Left = 0
		imgCloseProperties.Image = My.Resources.ResShared.imgElementBase
		imgCloseProperties.SizeMode = PictureBoxSizeMode.AutoSize

		' Panel1 fills the client width left over after the collapsed toolbox picture, and starts
		' just right of it.
		Panel1.Width = Me.Width - (Me.Width - ClientSize.Width) - imgCloseProperties.Size.Width
		Panel1.Left = imgCloseProperties.Size.Width

	End Sub

	Private Sub ShowToolbar()

		lblElementsTitle.Visible = True
		layToolbox.Visible = True
		imgCloseProperties.Image = My.Resources.ResShared.imgBtnClose
		imgCloseProperties.Left = lblElementsTitle.Width - imgCloseProperties.Size.Width
		imgCloseProperties.SizeMode = PictureBoxSizeMode.AutoSize

		' With the toolbox shown, the first 244 pixels of the client area are reserved for it and
		' Panel1 takes the rest.
		Panel1.Width = Me.Width - (Me.Width - ClientSize.Width) - 244
		Panel1.Left = 244

	End Sub

	Private Sub layToolboxScrollUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles layToolbox.MouseDown, btnTitleEmployee.MouseDown, btnTitleProject.MouseDown, btnTitleCustomers.MouseDown

		' The scroll bar is hidden while both scroll values are reset, then shown again. The
		' vertical position is restored from mLayScroll.
		layToolbox.VerticalScroll.Visible = False
		layToolbox.HorizontalScroll.Value = layToolbox.HorizontalScroll.Minimum
		layToolbox.VerticalScroll.Value = mLayScroll
		layToolbox.VerticalScroll.Visible = True

		layToolbox.Refresh()
		' DoEvents lets the repaint happen before the mouse-down processing goes on.
		System.Windows.Forms.Application.DoEvents()

	End Sub

	Private Sub layToolbox_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles layToolbox.Move

	End Sub

	Private Sub layToolbox_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles layToolbox.Scroll

		' The saved position is restored by the timer tick and by mouse-downs on the toolbox.
		mLayScroll = layToolbox.VerticalScroll.Value

	End Sub

	Private Sub layToolbox_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles layToolbox.SizeChanged

		layToolbox.HorizontalScroll.Value = layToolbox.HorizontalScroll.Minimum

	End Sub

	Private Sub JournalDesCorrectionsToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles JournalDesCorrectionsToolStripMenuItem.Click

		ShowCorrectionLog()

	End Sub

End Class
