' Handles the manager form's menus, toolbox buttons and right-click menus. Most handlers call a
' Show... routine to bring up a panel, then pass it an ID taken from a button's Tag or a context
' menu's Tag. Login state decides which menus are enabled: LoadUsersList locks them whenever users
' exist, and ApplyUser, raised by the login control's Authenticate event, unlocks them according
' to the user's admin flag and permissions, then restores that user's list preferences. The
' SetContextMenu... routines store the right-clicked button in mRightClickedButton and its ID in
' the menu's Tag, and the later context-menu Click handlers read both, so the setter must run
' before an item is clicked.
Imports System.IO

Partial Public Class frmManager
  Inherits Form

  ''' <summary>
  ''' Resets every button inside each Panel child of layToolbox to that panel's background, then
  ''' highlights ToolButton in gold with a 1-pixel border. Only direct Panel children of the toolbox
  ''' are scanned, and every control inside those panels must be a Button because the loop variable
  ''' is typed Button.
  ''' </summary>
  Private Sub SetToolButtonFocus(ByVal ToolButton As Button)
    For Each Item In layToolbox.Controls
      If TypeOf (Item) Is Panel Then
        For Each Button As Button In (Item.Controls())
          ' Setting the border color to the back color makes the flat border invisible on
          ' unselected buttons.
          Button.BackColor = Item.BackColor
          Button.FlatAppearance.BorderColor = Button.BackColor
        Next
      End If
    Next
    ' The loop has already set the border color to the panel's background, so the selected button
    ' shows a 1-pixel panel-colored border around its gold face.
    ToolButton.BackColor = Color.FromArgb(229, 195, 101)
    ToolButton.FlatAppearance.BorderSize = 1
  End Sub

  ''' <summary>
  ''' Event-style entry point for project toolbox buttons. The button's Tag holds the project ID,
  ''' and it is converted implicitly to Integer for the call.
  ''' </summary>
  Private Sub SelectProjectButton(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs)
    Selectproject(sender.Tag, sender)
  End Sub

  ''' <summary>
  ''' Copies the customer panel's customer into the project panel only when that ID is positive,
  ''' then selects the customer panel's current project with no button to highlight.
  ''' </summary>
  Private Sub Selectproject()
    If mCustomers.CustomerID > 0 Then mProject.CustomerID = mCustomers.CustomerID
    Selectproject(mCustomers.ProjectID, Nothing)
  End Sub

  ''' <summary>
  ''' Sends the ID to the task monitor only when tabs exist, the selected tab hosts mTaskMonitor and
  ''' ID is 0 or more; every other case goes to the project panel. For example, ID -1 with the task
  ''' monitor tab active still opens the project panel with ProjectID -1.
  ''' </summary>
  Private Sub Selectproject(ByVal ID As Integer, ByRef sender As System.Windows.Forms.Button)
    If tabInstances.TabCount > 0 Then
      If tabInstances.SelectedTab.Controls.Contains(mTaskMonitor) And ID > -1 Then
        ShowTaskMonitor()
        mTaskMonitor.ProjectID = ID
      Else
        ShowProjectPanel()
        mProject.ProjectID = ID
      End If
    Else
      ShowProjectPanel()
      mProject.ProjectID = ID
    End If
    ' All project buttons revert to the employees toolbox panel's background color, not their own
    ' panel's, before the new selection is highlighted.
    For Each bouton As Button In pnlToolBoxProjects.Controls
      bouton.BackColor = Me.pnlToolBoxEmployees.BackColor
      bouton.FlatAppearance.BorderColor = bouton.BackColor
    Next

    ' Sender is Nothing when called from the parameterless overload, so no button is highlighted
    ' and focus stays where it was.
    If Not sender Is Nothing Then
      sender.BackColor = Color.FromArgb(229, 195, 101)
      sender.FlatAppearance.BorderSize = 1
      btnTitleProject.Focus()
    End If

  End Sub

  Private Sub SelectCustomerButton(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs)
    SelectCustomer(sender.Tag, sender)
  End Sub

  ''' <summary>
  ''' Same pattern as Selectproject, except the customer panel is always the target. The panel is
  ''' shown before its CustomerID is set.
  ''' </summary>
  Private Sub SelectCustomer(ByVal ID As Integer, ByRef sender As System.Windows.Forms.Button)

    ShowCustomerPanel()
    mCustomers.CustomerID = ID

    For Each Bouton As Button In pnlToolboxCustomers.Controls
      Bouton.BackColor = Me.pnlToolBoxEmployees.BackColor
      Bouton.FlatAppearance.BorderColor = Bouton.BackColor
    Next

    If Not sender Is Nothing Then
      sender.BackColor = Color.FromArgb(229, 195, 101)
      sender.FlatAppearance.BorderSize = 1
      btnTitleCustomers.Focus()
    End If

  End Sub

  ''' <summary>
  ''' Compares by reference with Is and checks only direct children of Panel1, so a control nested
  ''' inside another container returns False.
  ''' </summary>
  Private Function IsControlInPanel(ByVal Control As Object) As Boolean
    For Each controlitem In Panel1.Controls
      If controlitem Is Control Then
        Return True
      End If
    Next
    Return False
  End Function

#Region "   mEmployees event handlers"

  ''' <summary>
  ''' Raised by the employees control. The report data is processed for the employee before the
  ''' report is shown.
  ''' </summary>
  Private Sub AnalyseTimeofEmployee(ByVal EmployeeID As Integer) Handles mEmployees.AnalyseTime
    mTimeReport.ProcessEmployeeData(EmployeeID)
    ShowTimeReport()
  End Sub

  ''' <summary>
  ''' The report is made visible before DoneCommit is called on it, then shown through the usual
  ''' routine.
  ''' </summary>
  Private Sub DoneCommit()
    mTimeReport.Visible = True
    mTimeReport.DoneCommit()
    Me.ShowTimeReport()
  End Sub

#End Region

#Region " User preferences "

  ''' <summary>
  ''' Does nothing when no user is logged in. When a user is logged in, it stores whether the
  ''' toolbox is visible and the two list toggles on the user object, then saves them.
  ''' </summary>
  Private Sub SaveUserPreferences()
    If Not mUser Is Nothing Then
      If layToolbox.Visible Then mUser.UIShowToolbarYN = True Else mUser.UIShowToolbarYN = False
      mUser.UIListEmployeesYN = tstUIShowEmployees.Checked
      mUser.UIListProjectsYN = tstUIShowProjects.Checked
      mUser.SaveData()
    End If
  End Sub

#End Region

#Region "   Application title"

  ''' <summary>
  ''' The title is the certificate's client name, or a fixed default name when that is empty,
  ''' followed by " Tempus" and mUserInfo. For example, mUserInfo " - name (Superviseur)" gives
  ''' "&lt;client&gt; Tempus - name (Superviseur)".
  ''' </summary>
  Private Sub ShowMyTitle()
    Dim Titre As String = String.Empty
    If Not mCertificate.ClientNameTitle = "" Then
      Titre = mCertificate.ClientNameTitle
    Else
      Titre = "Elrovo"
    End If

    Me.Text = Titre & " Tempus" & mUserInfo
  End Sub

  ''' <summary>
  ''' A ProgressMaxValue of 0 or less hides the bar. Otherwise Value is assigned before Maximum, so
  ''' ProgressMinValue has to fit the bar's existing range at that moment.
  ''' </summary>
  Private Sub StatusMsg(ByVal Msg As String, ByVal ProgressMinValue As Integer, ByVal ProgressMaxValue As Integer)
    tstStatus.Text = Msg
    If ProgressMaxValue > 0 Then
      tstProgress.Visible = True
      tstProgress.Value = ProgressMinValue
      tstProgress.Maximum = ProgressMaxValue
    Else
      tstProgress.Visible = False
    End If
  End Sub

#End Region

#Region " manager Menu"

  Private Sub GérerLesEmployésToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GérerLesEmployésToolStripMenuItem.Click
    ShowEmployeePanel()
  End Sub

  ''' <summary>
  ''' SelectEmployee takes a button, so a new one with Tag -1 is created only for this call and is
  ''' never placed on a form.
  ''' </summary>
  Private Sub AjouterUnEmployéToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AjouterUnEmployéToolStripMenuItem.Click
    ShowEmployeePanel()
    Dim btn As New Button
    btn.Tag = -1
    SelectEmployee(btn, Nothing)
  End Sub

#End Region

#Region " mLogin"

  ''' <summary>
  ''' When GetList returns no users, no login is required: mUser is cleared, the login control is
  ''' hidden and all main menus are enabled. Otherwise the login control is shown and the menus stay
  ''' disabled until ApplyUser runs.
  ''' </summary>
  Private Sub LoadUsersList()
    mUser = New cUser
    mListUsers = New List(Of cUser)
    mListUsers = mUser.GetList
    If mListUsers.Count = 0 Then
      mUser = Nothing
      mLogin.Visible = False
      EmployésToolStripMenuItem.Enabled = True
      ProjetsToolStripMenuItem.Enabled = True
      TempsToolStripMenuItem.Enabled = True
      RessourcesHumainesToolStripMenuItem.Enabled = True
      ClientsToolStripMenuItem.Enabled = True
      layToolbox.Enabled = True
      mnuProdFlow.Enabled = True
      mnuFindRFID.Enabled = True
    Else
      mLogin.Visible = True

      EmployésToolStripMenuItem.Enabled = False
      ProjetsToolStripMenuItem.Enabled = False
      TempsToolStripMenuItem.Enabled = False
      RessourcesHumainesToolStripMenuItem.Enabled = False
      ClientsToolStripMenuItem.Enabled = False
      layToolbox.Enabled = False
      mnuProdFlow.Enabled = False
      mnuFindRFID.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' A Nothing user enables the four admin menu items up front. A real user is stored in mUser, and
  ''' the product-flow menu is shown only if the certificate's Flux flag allows it. The Admin and
  ''' non-admin blocks below then set each item. For example, a non-admin with AddEmployee True and
  ''' AlterYN False gets add and deactivate enabled, both corrections items disabled, and
  ''' "(Superviseur)" in the title.
  ''' </summary>
  Private Sub ApplyUser(ByVal User As cUser) Handles mLogin.Authenticate
    Dim UserLevel As String = String.Empty

    If User Is Nothing Then
      'No Admin password
      AjouterUnEmployéToolStripMenuItem.Enabled = True
      DésactiverUnEmployéToolStripMenuItem.Enabled = True
      CorrectionsToolStripMenuItem.Enabled = True
      GestionDesClientsToolStripMenuItem.Enabled = True
    Else
      mUser = User
      mnuProdFlow.Enabled = True
      mnuProdFlow.Visible = mCertificate.Flux
    End If
    EmployésToolStripMenuItem.Enabled = True
    ProjetsToolStripMenuItem.Enabled = True
    TempsToolStripMenuItem.Enabled = True
    RessourcesHumainesToolStripMenuItem.Enabled = True
    ClientsToolStripMenuItem.Enabled = True
    layToolbox.Enabled = True

    ' Exactly one of this block and the next one runs, because neither block changes Admin. The
    ' admin block leaves GestionDesBanquesDheuresToolStripMenuItem in whatever state it already
    ' had.
    If mUser.Admin Then
      AjouterUnEmployéToolStripMenuItem.Enabled = True
      DésactiverUnEmployéToolStripMenuItem.Enabled = True
      CorrectionsToolStripMenuItem.Enabled = True
      GestionDesClientsToolStripMenuItem.Enabled = True
      GérerLesBanqueDheuresToolStripMenuItem.Enabled = True
      CorrectionsToolStripMenuItem1.Enabled = True
      UserLevel = "Administrateur"
    End If
    If mUser.Admin = False Then
      AjouterUnEmployéToolStripMenuItem.Enabled = mUser.AddEmployee
      DésactiverUnEmployéToolStripMenuItem.Enabled = mUser.AddEmployee
      CorrectionsToolStripMenuItem.Enabled = mUser.AlterYN
      GestionDesBanquesDheuresToolStripMenuItem.Enabled = mUser.TimeBank
      GérerLesBanqueDheuresToolStripMenuItem.Enabled = mUser.TimeBank
      CorrectionsToolStripMenuItem1.Enabled = mUser.AlterYN
      UserLevel = "Superviseur"
    End If
    ' mUserInfo must be built before ShowMyTitle, which appends it to the window text.
    mUserInfo = " - " & mUser.UserName & " (" & UserLevel & ")"
    ShowMyTitle()
    layToolbox.Enabled = True

    tstUIShowEmployees.Checked = mUser.UIListEmployeesYN
    tstUIShowProjects.Checked = mUser.UIListProjectsYN
    ' The employee and project lists are loaded only when the toolbar is shown, even if the user's
    ' list flags are set.
    If mUser.UIShowToolbarYN = False Then
      HideToolbar()
    Else
      ShowToolbar()
      If mUser.UIListEmployeesYN Then LoadEmployeesList()
      If mUser.UIListProjectsYN Then LoadProjectList()
    End If
    mLogin.Visible = False
    picCloseTab.Visible = True
    mnuFindRFID.Enabled = True
  End Sub

#End Region

#Region " Menu - Deconnection"

  Private Sub ValidateDisconnectMenuItem()
    DéconnexionToolStripMenuItem.Enabled = True
    Dim LocalSettings As New Elrovo.DLL.cLocalSettings(Replace(IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase), "file:\", "") & "\")
    LocalSettings.LoadSettings()
    TestDatabase(LocalSettings)
  End Sub

  ''' <summary>
  ''' Removes every open tab, puts the login control back into Panel1 and reloads users, which locks
  ''' the menus again. mUser is then replaced by a fresh non-admin cUser, which also overrides the
  ''' Nothing that LoadUsersList sets when no users exist.
  ''' </summary>
  Private Sub DéconnexionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DéconnexionToolStripMenuItem.Click
    tabInstances.TabPages.Clear()
    picCloseTab.Visible = False
    tabInstances.Visible = False
    Panel1.Controls.Add(mLogin)
    mLogin.Visible = True
    LoadUsersList()
    mUser = New cUser
    mUser.Admin = False
  End Sub

#End Region

#Region " Help Menu"

  ''' <summary>
  ''' The registration call returns the message text and sets Valid, which only chooses between an
  ''' information icon and a critical icon. The certificate is reloaded whatever the outcome.
  ''' </summary>
  Private Sub ObtenirUnNouveauCertificatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObtenirUnNouveauCertificatToolStripMenuItem.Click

    Dim Reg As New cRegistration
    Dim Valid As Boolean
    Dim Msg As String = Reg.GetCertificateFromElrovo(Valid)
    If Valid Then
      MsgBox(Msg, MsgBoxStyle.Information, "Certificat")
    Else
      MsgBox(Msg, MsgBoxStyle.Critical, "Certificat")
    End If
    LoadCertificate()

  End Sub

  ''' <summary>
  ''' The dialog is sized to the info control plus 25 pixels for its caption and has no control box.
  ''' The control receives the form reference, and the certificate is reloaded after the dialog
  ''' closes.
  ''' </summary>
  Private Sub InformationSurMonCertificatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformationSurMonCertificatToolStripMenuItem.Click
    Dim frm As New Form, Box As New usrCertificateInfo(frm)
    Box.Left = 0
    Box.Top = 0
    frm.Width = Box.Width
    frm.Height = Box.Height + 25
    Box.Visible = True
    frm.Controls.Add(Box)
    frm.ControlBox = False
    frm.FormBorderStyle = FormBorderStyle.FixedDialog
    frm.Text = "Certificat"
    frm.ShowDialog()
    frm.Dispose()
    LoadCertificate()
  End Sub

  Private Sub AfficherHMIMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfficherHMIMenuItem.Click
    frmClient.Show()
  End Sub

#End Region

#Region " Mouse Click "

  Private Sub GestionDesClientsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestionDesClientsToolStripMenuItem.Click
    ShowCustomerPanel()
  End Sub

  Private Sub RapportParProjetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RapportParProjetsToolStripMenuItem.Click
    ShowProjectPanel()
  End Sub

  ''' <summary>
  ''' End stops the process at once, without the usual form-closing events, so preferences and
  ''' registry data are saved first.
  ''' </summary>
  Private Sub QuitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
    SaveUserPreferences()
    SaveInfoToRegistry()
    End
  End Sub

#End Region

#Region "   ContextMenu"

  Private Sub ÀProposDePunchClockTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÀProposDePunchClockTimeToolStripMenuItem.Click
    frmAbout.ShowDialog()
  End Sub

  Private Sub SupportTechniqueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupportTechniqueToolStripMenuItem.Click
    MsgBox("Pour obtenir du Support Technique:" & vbNewLine & vbNewLine & "Téléphone : (555) 555-0100" & vbNewLine & "Télécopieur: (555) 555-0101" & vbNewLine & "Courriel : support@support.example" & vbNewLine & vbNewLine & "Veuillez noter que des frais de support peuvent s'appliquer lorsque vous n'avez pas de contrat de support", MsgBoxStyle.Information, sender.text)
  End Sub

#End Region

#Region "  Print Menu"

  ''' <summary>
  ''' Prints the work order for the project panel's project if that panel is active with a positive
  ''' ID, and otherwise for the task monitor's project. And evaluates both operands, so ProjectID is
  ''' read even when the control is not active. False here versus True in the next handler is the
  ''' only difference between the two print commands.
  ''' </summary>
  Private Sub ImprimerLeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimerLeToolStripMenuItem.Click
    Dim Project As New cProject
    If FindActiveUSR(mProject) And mProject.ProjectID > 0 Then
      Project.PrintBT(mProject.ProjectID, False)
    ElseIf FindActiveUSR(mTaskMonitor) And mTaskMonitor.ProjectID > 0 Then
      Project.PrintBT(mTaskMonitor.ProjectID, False)
    Else
      MsgBox("Pour imprimer un bon de travail, vous devez sélectionner un projet", MsgBoxStyle.Information, sender.text)
    End If
  End Sub

  Private Sub ImprimerLeBTCompletExploséToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimerLeBTCompletExploséToolStripMenuItem.Click
    Dim Project As New cProject
    If FindActiveUSR(mProject) And mProject.ProjectID > 0 Then
      Project.PrintBT(mProject.ProjectID, True)
    ElseIf FindActiveUSR(mTaskMonitor) And mTaskMonitor.ProjectID > 0 Then
      Project.PrintBT(mTaskMonitor.ProjectID, True)
    Else
      MsgBox("Pour imprimer un bon de travail, vous devez sélectionner un projet", MsgBoxStyle.Information, sender.text)
    End If
  End Sub

#End Region

#Region "   Analyse extract "

  Private Sub AnalyserPlusieursProjetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalyserPlusieursProjetsToolStripMenuItem.Click
    ShowProjectAnalyser()
  End Sub

#End Region

#Region "   Times Transfer "
#Region "       Alteration"

  ''' <summary>
  ''' IsExternal is cleared before the correction panel is shown.
  ''' </summary>
  Private Sub CorrectionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorrectionsToolStripMenuItem.Click
    mPunchAlter.IsExternal = False
    ShowPunchAlter()
  End Sub

#End Region
#Region "   Banque d'heures"

  Private Sub GestionDesBanquesDheuresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestionDesBanquesDheuresToolStripMenuItem.Click
    ShowTimeBank()
  End Sub

#End Region

#Region "   Horaires"

  Private Sub GestionDesHorairesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestionDesHorairesToolStripMenuItem1.Click
    ShowScheduler()
  End Sub

  Private Sub GestionDesHorairesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestionDesHorairesToolStripMenuItem.Click
    ShowScheduler()
  End Sub

  Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
    ShowManualTime()
  End Sub

  ''' <summary>
  ''' DayOfWeek counts Sunday as 0, so the range runs from this week's Sunday to the next Sunday.
  ''' For example, on a Wednesday (3) the range runs from -3 days to +4 days, keeping the current
  ''' time of day.
  ''' </summary>
  Private Sub ImprimerLhoraireGlobalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimerLhoraireGlobalToolStripMenuItem.Click
    Dim Schedule As New cSchedule
    Schedule.LoadScheduleForEveryOne(Now.AddDays(0 - Now.DayOfWeek), Now.AddDays(7 - Now.DayOfWeek))
    Dim ReportGlobal As New cScheduleReportGlobal(Schedule, Now.AddDays(0 - Now.DayOfWeek))
    ReportGlobal.ShowSchedule(True)
  End Sub

  ''' <summary>
  ''' Same calculation as the current week, shifted by +7 days to cover next week.
  ''' </summary>
  Private Sub ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem.Click
    Dim Schedule As New cSchedule
    Schedule.LoadScheduleForEveryOne(Now.AddDays(0 - Now.DayOfWeek + 7), Now.AddDays(7 - Now.DayOfWeek + 7))
    Dim ReportGlobal As New cScheduleReportGlobal(Schedule, Now.AddDays(0 - Now.DayOfWeek + 7))
    ReportGlobal.ShowSchedule(True)
  End Sub

#End Region

#End Region

  ''' <summary>
  ''' Looks for update.exe relative to the current working directory and, if it is found, launches
  ''' it and ends the application immediately, without the preference saving that Quitter does.
  ''' </summary>
  Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
    If File.Exists("update.exe") Then
      Shell("update.exe", AppWinStyle.NormalFocus)
      End
    End If
  End Sub

#Region " Menu - Config"

  Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripMenuItem.Click
    ShowConfigPanel()
  End Sub

#End Region

#Region "   Menu - Help"

  Private Sub FichierDaideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FichierDaideToolStripMenuItem.Click

  End Sub

#End Region


#Region " Panel 1 ( LIST )"

#Region " Employés "

  ''' <summary>
  ''' The three filter items behave like radio buttons: exactly one is left checked, then the list
  ''' is reloaded.
  ''' </summary>
  Private Sub ActifsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActifsToolStripMenuItem.Click
    Me.InactifsToolStripMenuItem.Checked = False
    Me.TousToolStripMenuItem.Checked = False
    Me.ActifsToolStripMenuItem.Checked = True
    LoadEmployeesList()
  End Sub

  Private Sub InactifsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InactifsToolStripMenuItem.Click
    Me.InactifsToolStripMenuItem.Checked = True
    Me.TousToolStripMenuItem.Checked = False
    Me.ActifsToolStripMenuItem.Checked = False
    LoadEmployeesList()
  End Sub

  Private Sub TousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TousToolStripMenuItem.Click
    Me.InactifsToolStripMenuItem.Checked = False
    Me.TousToolStripMenuItem.Checked = True
    Me.ActifsToolStripMenuItem.Checked = False
    LoadEmployeesList()
  End Sub

  ''' <summary>
  ''' Toggles whether badge numbers are shown and reloads the list so the change appears.
  ''' </summary>
  Private Sub AfficherLesMatriculesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfficherLesMatriculesToolStripMenuItem.Click
    AfficherLesMatriculesToolStripMenuItem.Checked = Not AfficherLesMatriculesToolStripMenuItem.Checked
    LoadEmployeesList()
  End Sub

  Private Sub AfficherLeNomToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfficherLeNomToolStripMenuItem.Click
    AfficherLeNomToolStripMenuItem.Checked = Not AfficherLeNomToolStripMenuItem.Checked
    LoadEmployeesList()
  End Sub

  Private Sub RapportsDeTempsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RapportsDeTempsToolStripMenuItem.Click, RapportsDétaillésToolStripMenuItem.Click
    ShowTimeReport()
  End Sub

#End Region

#Region "       Product Flow"

  Private Sub mnuProdFlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuProdFlow.Click
    GetPans()
  End Sub

#End Region

#Region " Projects "

  Private Sub TempsDeProjetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempsDeProjetsToolStripMenuItem.Click
    ShowProjectPanel()
  End Sub

  Private Sub tsProjectActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsProjectActive.Click
    Me.tsProjectActive.Checked = True
    Me.tsProjectInactive.Checked = False
    Me.tsProjectAll.Checked = False
    LoadProjectList()
  End Sub

  Private Sub tsProjectInactive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsProjectInactive.Click
    Me.tsProjectActive.Checked = False
    Me.tsProjectInactive.Checked = True
    Me.tsProjectAll.Checked = False
    LoadProjectList()
  End Sub

  Private Sub tsProjectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsProjectAll.Click
    Me.tsProjectActive.Checked = False
    Me.tsProjectInactive.Checked = False
    Me.tsProjectAll.Checked = True
    LoadProjectList()
  End Sub

  Private Sub tsShowProjectNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsShowProjectNumber.Click
    tsShowProjectNumber.Checked = Not tsShowProjectNumber.Checked
    LoadProjectList()
  End Sub

  Private Sub tsShowProjectTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsShowProjectTitle.Click
    tsShowProjectTitle.Checked = Not tsShowProjectTitle.Checked
    LoadProjectList()
  End Sub

#End Region

#Region " Task Monitor "

  ''' <summary>
  ''' Creates the task monitor on first use. The project ID comes from the Tag that
  ''' SetContextMenuProject stored when the menu opened.
  ''' </summary>
  Private Sub ÉtatDavancementToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÉtatDavancementToolStripMenuItem.Click
    If mTaskMonitor Is Nothing Then mTaskMonitor = New usrTaskMonitor
    mTaskMonitor.ProjectID = ContextMenuProject.Tag
    ShowTaskMonitor()
  End Sub

  Private Sub AvancementGlobalDesProjetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvancementGlobalDesProjetsToolStripMenuItem.Click
    If mTaskMonitor Is Nothing Then mTaskMonitor = New usrTaskMonitor
    ' This menu uses -2 for the all-projects view. Selectproject's ID > -1 check keeps negative
    ' IDs from being routed to the task monitor from the toolbox.
    mTaskMonitor.ProjectID = -2
    ShowTaskMonitor()
  End Sub

#End Region

#End Region

#Region " Menu - Print "

  ''' <summary>
  ''' Prints only when the task monitor has been created and is currently visible.
  ''' </summary>
  Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
    If Not mTaskMonitor Is Nothing Then
      If mTaskMonitor.Visible Then mTaskMonitor.Print()
    End If
  End Sub

#End Region

#Region " Menu - Converter "

  ''' <summary>
  ''' The dialog is sized to the converter control plus small margins, and the control then fills
  ''' it. The dialog cannot be resized, minimized or maximized.
  ''' </summary>
  Private Sub ConversionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConversionToolStripMenuItem.Click

    Dim frm As New Form, box As New usrConverter(frm)
    frm.Width = box.Width + 10
    frm.Height = box.Height + 16
    box.Dock = DockStyle.Fill
    frm.Text = "Convertisseur de données"
    frm.FormBorderStyle = FormBorderStyle.FixedDialog
    frm.MaximizeBox = False
    frm.MinimizeBox = False
    frm.Controls.Add(box)
    frm.ShowDialog()
    frm.Dispose()
  End Sub

#End Region

#Region " Menu - Tools "

  ''' <summary>
  ''' An empty entry or Cancel exits. The employee is loaded only for a positive ID, and any ID of 0
  ''' or less is reported as an unregistered key.
  ''' </summary>
  Private Sub RechercherRFIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindRFID.Click
    Dim Employee As New cEmployee
    Dim ValueRecup As String = InputBox("Entrez le numéro de clé RFID", sender.text)

    If ValueRecup = "" Then
      Exit Sub
    Else
      Employee.ID = Employee.GetIDofRFID(ValueRecup, False)
      If Employee.ID > 0 Then Employee.LoadEmployee(Employee.ID, True)

      If Employee.ID <= 0 Then
        MsgBox("La clé #" & ValueRecup & " n'est pas inscrite au système", MsgBoxStyle.Information, sender.text)
      Else
        Dim Dept As New cDept
        Dept.GetDept(Employee.DeptID)
        MsgBox("La clé #" & ValueRecup & " est utilisée par : " & vbCrLf & vbCrLf & "Employé: " & Employee.FirstName & " " & Employee.LastName & vbCrLf & "Matricule: " & Employee.Badge & vbCrLf & "Département: " & Dept.Name, MsgBoxStyle.Information, sender.text)
      End If
      Employee = Nothing
    End If
  End Sub

#End Region

#Region "   EMPLOYEE CONTEXT MENU CLICK"

  Private Sub ContextMenuEmployee_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuEmployee.Opening

  End Sub

  ''' <summary>
  ''' The employee ID from the context menu's Tag is set before the panel is shown.
  ''' </summary>
  Private Sub GérerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GérerToolStripMenuItem1.Click
    mEmployees.EmployeeID = ContextMenuEmployee.Tag
    ShowEmployeePanel()
  End Sub

#End Region

  Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

  End Sub

#Region "   PROJECT CONTXT MENU CLICKK"

  Private Sub ContextMenuProject_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuProject.Opening

  End Sub

  ''' <summary>
  ''' Stores the right-clicked button and its employee ID for the context-menu handlers. The
  ''' punch-out item and its separator appear only when that ID is in mListEmployeesPresent.
  ''' </summary>
  Private Sub SetContextMenuEmployee(ByVal sender As Button, ByVal e As System.Windows.Forms.MouseEventArgs)
    mRightClickedButton = sender
    ContextMenuEmployee.Tag = sender.Tag
    If mListEmployeesPresent.Contains(sender.Tag) Then
      mnuPunchOut.Visible = True
      tssPunchOut.Visible = True
    Else
      mnuPunchOut.Visible = False
      tssPunchOut.Visible = False
    End If
  End Sub

  Private Sub SetContextMenuCustomer(ByVal sender As Button, ByVal e As System.Windows.Forms.MouseEventArgs)
    mRightClickedButton = sender
    ContextMenuCustomers.Tag = sender.Tag
  End Sub

  ''' <summary>
  ''' Loads the project so the menu can show its job number, offer Activer or Désactiver based on
  ''' Active, and hide the Livré and Complété items once those states are already set. The first
  ''' cProject instance is used only to call GetProject.
  ''' </summary>
  Private Sub SetContextMenuProject(ByVal sender As Button, ByVal e As System.Windows.Forms.MouseEventArgs)
    Dim Project As New cProject
    Project = Project.GetProject(sender.Tag, False)
    OuvrirToolStripMenuItem.Text = "Ouvrir le projet '" & Project.JobNumber & "'"

    If Project.Active Then
      DésactiverToolStripMenuItem.Text = "Désactiver"
    Else
      DésactiverToolStripMenuItem.Text = "Activer"
    End If
    LivréToolStripMenuItem.Visible = Not Project.Delivered
    ComplétéToolStripMenuItem.Visible = Not Project.Completed

    mRightClickedButton = sender
    ContextMenuProject.Tag = sender.Tag

  End Sub

  ''' <summary>
  ''' The scheduler is shown first so that mSchedule exists. The right-clicked button is then
  ''' highlighted and the employee from the menu's Tag is passed in. The three handlers below follow
  ''' the same order.
  ''' </summary>
  Private Sub GérerLesHorairesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GérerLesHorairesToolStripMenuItem.Click
    ShowScheduler()
    If Not mSchedule Is Nothing Then
      SetToolButtonFocus(mRightClickedButton)
      mSchedule.SetNewEmployee(ContextMenuEmployee.Tag)
    End If
  End Sub

  Private Sub ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem.Click
    ShowTimeReport()
    If Not mTimeReport Is Nothing Then
      SetToolButtonFocus(mRightClickedButton)
      mTimeReport.SetNewEmployee(ContextMenuEmployee.Tag)
    End If
  End Sub

  Private Sub CorrectionsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorrectionsToolStripMenuItem1.Click
    ShowPunchAlter()
    If Not mPunchAlter Is Nothing Then
      SetToolButtonFocus(mRightClickedButton)
      mPunchAlter.SetNewEmployee(ContextMenuEmployee.Tag)
    End If
  End Sub

  Private Sub InscrireDuTempsManuelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InscrireDuTempsManuelToolStripMenuItem.Click
    ShowManualTime()
    If Not mManualTime Is Nothing Then
      SetToolButtonFocus(mRightClickedButton)
      mManualTime.SetNewEmployee(ContextMenuEmployee.Tag)
    End If
  End Sub

#End Region

End Class
