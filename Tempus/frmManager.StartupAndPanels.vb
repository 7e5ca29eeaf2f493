' Starts the manager window and hosts its work panels in tabs. Loading restores the window state
' from the registry, reads local settings, reports the connection, creates the panel controls and
' wires their events, then shows the login, applies the license certificate and builds the
' production-flow menu. If settings cannot be loaded or name no data source, a modal settings
' dialog opens and the whole load runs again once it closes. Each panel is a single instance that
' is put in a tab on first display and reselected afterwards. Closing saves preferences and the
' window state, then ends the process.
#Region "Imports"
Imports System.IO
Imports Elrovo.DLL
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Math
Imports System.Xml.Serialization
Imports Microsoft.Win32

#End Region 'Imports

Partial Public Class frmManager
    Inherits System.Windows.Forms.Form

#Region "Variables"

#Region "Controls"

#End Region 'Controls

#Region "SubControls"

    ''' <summary>
    ''' One instance per panel, created in frmManager_Load. WithEvents lets Handles clauses such as
    ''' mEmployees.ShowSchedule bind to whichever instance the field currently holds.
    ''' </summary>
    Private WithEvents mEmployees As usrEmployees
    Private WithEvents mTimeReport As usrTimeReport
    Private WithEvents mProject As usrProject
    Private WithEvents mProjectAnalyser As usrProjectAnalyser
    Private WithEvents mCustomers As usrCustomers
    Private WithEvents mPunchAlter As usrPunchAlter
    Private WithEvents mTimeBank As usrTimeBank
    Private WithEvents mSchedule As usrSchedule
    Private WithEvents mManualTime As usrManualTimeEntry
    Private WithEvents mLogin As usrLogin
    Private WithEvents mTaskMonitor As usrTaskMonitor
    Private WithEvents mCorrectionLog As usrCorrectionLog

#End Region 'SubControls

#End Region 'Variables

#Region "Form"

#Region "Window State & The Like"
    ''' <summary>
    ''' Both saves must come before End, because End stops the process at once and nothing after it
    ''' runs.
    ''' </summary>
    Private Sub frmManager_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveUserPreferences()
        SaveInfoToRegistry()
        End
    End Sub

    ''' <summary>
    ''' Fault colours the status text red; otherwise it is black.
    ''' </summary>
    Private Sub RefreshConnectionStatus(ByVal Connection As String, ByVal Fault As Boolean)
        'Update les connection options and connection status
        tstConnectionStatus.Text = Connection

        If Fault Then
            tstConnectionStatus.ForeColor = Color.Red
        Else
            tstConnectionStatus.ForeColor = Color.Black
        End If

    End Sub

    Private Sub frmManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetInfoFromRegistry()

        'Generate the localsettings
        Dim Settings As New cLocalSettings(Replace(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase), "file:\", "") & "\")


        ' If loading fails, the settings dialog opens, and it reruns frmManager_Load when closed; this
        ' outer call then stops.
        Try
            Settings.LoadSettings()
        Catch ex As Exception
            mNotConnected = True
            Me.LaunchSettings()
            Exit Sub
        End Try

        '---TESTING CONNECTION STATUS---
        Try
            ' No SQL server, compact database file or OLE file is configured, so there is nothing
            ' to connect to.
            If Settings.SQLDatabaseSource = "" And Settings.SQLCEFilename = "" And Settings.OLEFilename = "" Then
                MsgBox("Vous devez spécifier les paramètres")
                tstStatus.Text = "Aucune source de données"
                mNotConnected = True
                RefreshConnectionStatus("Non-Connecté à la base de données", True)
                LaunchSettings()
            Else
                ' Every successful run creates new panel instances, so a reload after the settings
                ' dialog replaces the earlier panels and attaches the handlers to the new ones.
                tmrRefresh.Enabled = True
                tstStatus.Text = "Prêt"
                TestDatabase(Settings)
                mNotConnected = False
                layToolbox.BackColor = Color.FromArgb(223, 223, 223)

                mEmployees = New usrEmployees
                mTimeReport = New usrTimeReport
                mProject = New usrProject
                mProjectAnalyser = New usrProjectAnalyser
                mCustomers = New usrCustomers
                mPunchAlter = New usrPunchAlter
                mTimeBank = New usrTimeBank
                mSchedule = New usrSchedule
                mManualTime = New usrManualTimeEntry
                mLogin = New usrLogin
                mCorrectionLog = New usrCorrectionLog

                'Bind the events to the main form
                AddHandler mEmployees.ReloadList, AddressOf LoadEmployeesList
                AddHandler mProjectAnalyser.ShowProgress, AddressOf StatusMsg
                AddHandler mCustomers.LoadProject, AddressOf Selectproject
                AddHandler mTimeReport.AlterPunch, AddressOf AlterPunch
                AddHandler mPunchAlter.DoneCommit, AddressOf DoneCommit

                MenuStrip1.Dock = DockStyle.Top

                ' The order matters: ShowLogin checks the user list filled here, and
                ' ApplyCertificate, called inside LoadCertificate, reads mLogin.Visible set by
                ' ShowLogin.
                LoadUsersList()
                ShowLogin()
                LoadCertificate()
                GetPans()
                AdjustToolBox()
            End If


        Catch ex As Exception
            'Disable the appliocation
            If MessageBox.Show(ex.Message & vbNewLine & vbNewLine & "Cliquez sur Annuler pour quitter", "", MessageBoxButtons.OKCancel, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Cancel Then
                End
            End If

            ' Reached only after the user chooses OK; Cancel has already ended the process.
            mNotConnected = True
            RefreshConnectionStatus("Non-Connecté à la base de données", True)
            Me.LaunchSettings()
        End Try
    End Sub

    ''' <summary>
    ''' A missing value gives Nothing, which does not equal "Maximized", so the form opens in Normal
    ''' state; a saved "Minimized" also opens as Normal.
    ''' </summary>
    Private Sub GetInfoFromRegistry()

        Dim WindowState As Object
        WindowState = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Tempus", "WindowState", Nothing)

        If WindowState = "Maximized" Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub


    Private Sub SaveInfoToRegistry()
        Dim srk As RegistryKey

        srk = Registry.CurrentUser.CreateSubKey("Tempus")
        ' The enum is stored as its name text, such as "Maximized", which is the form
        ' GetInfoFromRegistry compares against.
        srk.SetValue("WindowState", Me.WindowState)
        srk.Close()

    End Sub


#End Region 'Window State & The Like

    ''' <summary>
    ''' Only updates the status bar from the settings; no connection is opened here. For a compact
    ''' database whose file is missing, the status text is left unchanged.
    ''' </summary>
    Private Sub TestDatabase(ByVal uSettings As cLocalSettings)
        'Separate the testing from the rest

        If uSettings.DatabaseServerType = cSQL.ServerType.Database Then
            RefreshConnectionStatus("Connecté à '" & uSettings.SQLDatabaseSource & "'", False)
        ElseIf uSettings.DatabaseServerType = cSQL.ServerType.CompactDatabase Then
            If System.IO.File.Exists(uSettings.SQLCEFilename) Then
                RefreshConnectionStatus("Accès à '" & uSettings.SQLCEFilename & "'", False)
            End If
        Else
            tstStatus.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Keeps the toolbox layout in step with the form size.
    ''' </summary>
    Private Sub frmManager_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        AdjustToolBox()
    End Sub

#End Region 'Form

#Region "Certificate"

    ''' <summary>
    ''' A certificate downloaded more than 30 days ago is refreshed first. Any exception puts its
    ''' message in the status bar and skips ApplyCertificate and the title update.
    ''' </summary>
    Private Sub LoadCertificate()

        Try
            'Load user certificate
            mCertificate.GetCertificate()
            If mCertificate.DateDownloaded < Now.AddDays(-30) Then 'Elrovo delay
                DownloadNewCertificate()
            End If

            ' A revoked certificate changes only the status text and background here;
            ' ApplyCertificate still runs afterwards.
            If mCertificate.Revocated = True Then
                tsRegistrationInfo.Text = "Certificat révoqué  -- Vous ne pouvez plus utiliser le système"
                tsRegistrationInfo.ForeColor = Color.Red
                Panel1.BackgroundImage = My.Resources.ResShared.ImgWorkSpaceError
            Else
                tsRegistrationInfo.Text = "Licence accordée à " & mCertificate.ClientName & " (" & mCertificate.CodeClient & ")"
                tsRegistrationInfo.ForeColor = Color.Black
                Panel1.BackgroundImage = My.Resources.ResShared.ImgWorkSpace
            End If

            ApplyCertificate()
            ShowMyTitle()
        Catch ex As Exception
            tsRegistrationInfo.Text = ex.Message

        End Try
    End Sub

    ''' <summary>
    ''' DoEvents repaints the status text before the blocking download. Validated is filled by the
    ''' call, and the certificate is reloaded only when it is true.
    ''' </summary>
    Private Sub DownloadNewCertificate()
        Dim uRegistration As New cRegistration
        tsRegistrationInfo.Text = "Validation du certificat"
        Application.DoEvents()

        Dim Validated As Boolean
        uRegistration.GetCertificateFromElrovo(Validated)
        If Validated Then
            mCertificate.GetCertificate()
        Else
            tsRegistrationInfo.Text = "Validation Impossible"
        End If
    End Sub

    ''' <summary>
    ''' Setting the height to 0 as well as hiding the button collapses the project title so it takes
    ''' no space.
    ''' </summary>
    Private Sub ApplyCertificate()
        If mCertificate.Project Then
            btnTitleProject.Visible = True
            btnTitleProject.Height = btnTitleEmployee.Height
            pnlToolBoxProjects.Visible = True
            ProjetsToolStripMenuItem.Visible = True
        Else
            btnTitleProject.Visible = False
            btnTitleProject.Height = 0
            pnlToolBoxProjects.Visible = False
            ProjetsToolStripMenuItem.Visible = False
        End If

        mnuProdFlow.Enabled = mCertificate.Flux
        mnuProdFlow.Visible = mCertificate.Flux

        ' This overrides the visibility set just above, so the menu shows whenever the login panel
        ' is hidden; Enabled still follows the Flux flag.
        mnuProdFlow.Visible = Not mLogin.Visible

        GestionDesBanquesDheuresToolStripMenuItem.Enabled = mCertificate.Bank
    End Sub


#End Region 'Certificate

#Region "Flux Production"
    ''' <summary>
    ''' Each pan's menu item gets a Tag holding its index in mPans, because items are added in list
    ''' order. The separator and the "Configuration..." item go after the pans and carry no Tag.
    ''' </summary>
    Public Sub GetPans()
        'Get the current pan list from base
        Dim uPan As New cFlowPan
        Dim uMnuPan As ToolStripSeparator


        'Load up the local producion pan list 
        mPans.Clear()
        mPans.AddRange(uPan.GetList)

        mnuProdFlow.DropDownItems.Clear()

        For Each Pn As cFlowPan In mPans
            mnuProdFlow.DropDownItems.Add(Pn.Name)
            mnuProdFlow.DropDownItems(mPans.IndexOf(Pn)).Tag = mPans.IndexOf(Pn)
        Next

        Dim mSSeparator As New ToolStripSeparator
        mSSeparator.AutoSize = True
        uMnuPan = mSSeparator
        mnuProdFlow.DropDownItems.Add(uMnuPan)
        mnuProdFlow.DropDownItems.Add("Configuration...")

    End Sub

    ''' <summary>
    ''' The item is chosen by its text, so only "Configuration..." opens designer mode. Any other
    ''' item is resolved through its Tag, for example Tag 2 loads mPans(2).
    ''' </summary>
    Private Sub SelectMnuPan(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuProdFlow.DropDownItemClicked
        If e.ClickedItem.Text = "Configuration..." Then
            frmProdFlow.ModeDesigner = True
        Else
            frmProdFlow.ModeDesigner = False
            frmProdFlow.LoadPan(mPans(CInt(e.ClickedItem.Tag)))
        End If
        ShowProdFlow()
    End Sub

    Private Sub ShowProdFlow()
        frmProdFlow.Show()
    End Sub

#End Region 'Flux Production

#Region "Local Settings"
    ''' <summary>
    ''' Shows usrSettings in a maximized modal form, then reruns frmManager_Load. If loading fails
    ''' again, this method is called once more, one level deeper in the call stack, until the
    ''' settings work.
    ''' </summary>
    Private Sub LaunchSettings()
        Dim uFrm As New Form
        Dim uSettings As New usrSettings
        uFrm.WindowState = FormWindowState.Maximized
        uFrm.BringToFront()
        uFrm.Text = "Paramètres"
        Application.DoEvents()
        uSettings.Width = uFrm.Width
        uSettings.Height = uFrm.Height
        uSettings.Top = 0
        uSettings.Left = 0
        ' The four anchors keep the control filling the form as it resizes.
        uSettings.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        uSettings.IsLockedForTerminal = True
        uSettings.Visible = True
        uFrm.Controls.Clear()
        uFrm.Controls.Add(uSettings)
        uSettings.RefForm = uFrm
        uSettings.Visible = True
        uFrm.ShowDialog()
        frmManager_Load(Nothing, Nothing)
        uFrm.Dispose()



    End Sub

#End Region 'Local Settings

#Region "Edit Punches"
    ''' <summary>
    ''' Handles the time report's AlterPunch event by handing the punches and employee to the
    ''' correction panel before showing it.
    ''' </summary>
    Private Sub AlterPunch(ByVal ListPunch As List(Of cPunch), ByVal EmployeeID As Integer)
        'Send the punchlist to the PunchAlter
        mPunchAlter.EmployeeID = EmployeeID
        mPunchAlter.IsExternal = True
        mPunchAlter.ListPunch = ListPunch
        ShowPunchAlter()
    End Sub

#End Region 'Edit Punches

#Region "Show Panels"
    ''' <summary>
    ''' Unlike the other panels, settings go straight into the content panel, not a tab. A fresh
    ''' unlocked instance replaces any earlier one, and its UpdateSettings event refreshes the
    ''' disconnect menu item.
    ''' </summary>
    Private Sub ShowConfigPanel()
        For Each ctl As Control In tstContainer.ContentPanel.Controls
            If TypeOf ctl Is usrSettings Then tstContainer.ContentPanel.Controls.Remove(ctl)
        Next

        Dim usrLocal As New usrSettings
        tstContainer.ContentPanel.Controls.Add(usrLocal)
        usrLocal.IsLockedForTerminal = False
        usrLocal.Left = 0
        usrLocal.Top = 0
        usrLocal.Width = Me.Width
        usrLocal.Height = tstContainer.ContentPanel.Height
        usrLocal.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
        usrLocal.User = mUser
        usrLocal.Visible = True
        usrLocal.BringToFront()
        AddHandler usrLocal.UpdateSettings, AddressOf ValidateDisconnectMenuItem
    End Sub

    Private Sub ShowManualTime()
        FindControlInTabControl(mManualTime, "Inscriptions manuelles de temps")
    End Sub

    ''' <summary>
    ''' With no users loaded, login is skipped and logout is disabled. Otherwise tabs are hidden and
    ''' the login control is placed on Panel1 at a fixed offset.
    ''' </summary>
    Private Sub ShowLogin()
        If mListUsers.Count = 0 Then
            DéconnexionToolStripMenuItem.Enabled = False
            Exit Sub
        End If
        picCloseTab.Visible = False
        tabInstances.Visible = False
        Panel1.BringToFront()
        Panel1.Visible = True
        Panel1.Controls.Add(mLogin)
        mLogin.Left = 50
        mLogin.Top = 60
        mLogin.Visible = True
        mLogin.Focus()
        mnuProdFlow.Visible = False
    End Sub

    ''' <summary>
    ''' The scheduler tab is shown first so SetNewEmployee acts on the displayed panel.
    ''' </summary>
    Private Sub ShowScheduleFromEmployeeMGR() Handles mEmployees.ShowSchedule
        ShowScheduler()
        mSchedule.SetNewEmployee(mEmployees.EmployeeID)
    End Sub

    Private Sub ShowCorrectionLog()
        FindControlInTabControl(mCorrectionLog, "Journal des Corrections")
    End Sub

    Private Sub ShowScheduler()
        FindControlInTabControl(mSchedule, "Horaires")
    End Sub

    Private Sub ShowTimeBank()
        FindControlInTabControl(mTimeBank, "Banque d'heures")
    End Sub

    Private Sub ShowTaskMonitor()
        FindControlInTabControl(mTaskMonitor, "Suivi de production")
    End Sub

    ''' <summary>
    ''' The current user is passed on before the panel is displayed.
    ''' </summary>
    Private Sub ShowTimeReport()
        mTimeReport.User = mUser
        FindControlInTabControl(mTimeReport, "Rapport de temps")
    End Sub

    Private Sub ShowProjectAnalyser()
        FindControlInTabControl(mProjectAnalyser, "Analyse de projet")
    End Sub

    ''' <summary>
    ''' Setting the user is skipped when nobody is logged in, so an external call still shows the
    ''' panel.
    ''' </summary>
    Private Sub ShowPunchAlter()
        mPunchAlter.Refresh()
        If mUser IsNot Nothing Then mPunchAlter.User = mUser
        FindControlInTabControl(mPunchAlter, "Corrections")
    End Sub

    Private Sub ShowProjectPanel()
        FindControlInTabControl(mProject, "Gestion de projets")
    End Sub

    Private Sub ShowEmployeePanel()
        mEmployees.User = mUser
        FindControlInTabControl(mEmployees, "Gestion employés")
    End Sub

    Private Sub ShowCustomerPanel()
        FindControlInTabControl(mCustomers, "Gestion des clients")
    End Sub

    ''' <summary>
    ''' A control has a single parent, so the search finds at most one tab holding it; that tab is
    ''' selected and retitled. Otherwise a new tab is made with the control docked to fill it.
    ''' </summary>
    Private Function FindControlInTabControl(ByVal uControl As Control, ByVal ShowThisTitle As String) As Boolean
        Dim Found As Boolean = False
        Dim uTools As New cTools

        'Look for an existing tab holding the control
        For Each uTab As TabPage In tabInstances.TabPages
            If uTab.Controls.Contains(uControl) Then
                tabInstances.SelectedTab = uTab
                uTab.Text = ShowThisTitle
                Found = True
                uTab.Show()
            End If
        Next

        If Not Found Then
            Dim uNewTab As New TabPage
            uNewTab.Controls.Add(uControl)
            uControl.Dock = DockStyle.Fill
            tabInstances.TabPages.Add(uNewTab)
            uNewTab.Text = ShowThisTitle
            tabInstances.SelectedTab = uNewTab
        End If

        tabInstances.Visible = True
        picCloseTab.Visible = True
        ' Me.Width - (Me.Width - ClientSize.Width) equals ClientSize.Width, so the button sits 2
        ' pixels from the right edge; with a client width of 1000 and a button of 20, Left is 978.
        picCloseTab.Left = Me.Width - (Me.Width - ClientSize.Width) - picCloseTab.Width - 2
        picCloseTab.BringToFront()
        Application.DoEvents()
    End Function

    ''' <summary>
    ''' Only the tab is removed; the panel stays in its field and is put into a new tab the next
    ''' time it is shown. The tab control and button are hidden once no tabs remain.
    ''' </summary>
    Private Sub picCloseTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCloseTab.Click
        tabInstances.TabPages.Remove(tabInstances.SelectedTab)
        If tabInstances.TabPages.Count = 0 Then
            tabInstances.Visible = False
            picCloseTab.Visible = False
        End If
    End Sub

#End Region 'Show Panels
End Class
