' Administers remote terminals, users, holidays and a few system settings from the settings
' control. Terminal actions share one pattern: a cRPCcommand is serialized to XML and sent with
' cRpcClient to the terminal's IP on port 8000, and the reply is deserialized into a second
' cRPCcommand whose Success, IsLocked and Value are shown. Clicking a grid row sets mTerminal,
' which every terminal action needs; GetTerminalInfo then refreshes the labels and
' mTerminalLocked, and btnLock_Click reads that field. Holidays are edited per year in a grid
' whose row Tags carry record IDs, and users in a list kept in the same order as mListUser.
Imports System.Windows.Forms
Imports Elrovo.DLL
Imports Elrovo.DLL.cLocalSettings
Imports System.Windows
Imports System.IO.Ports
Imports System.Xml.Serialization


Partial Public Class usrSettings
    Inherits System.Windows.Forms.UserControl

#Region "Properties"

#End Region

#Region "Controls"

#End Region

#Region "Terminal settings panel"

    ''' <summary>
    ''' Toggles the selected terminal's lock from mTerminalLocked as GetTerminalInfo last read it,
    ''' not from the terminal's current state. GetTerminalInfo runs afterwards whether the send
    ''' succeeded, was refused or threw, so the label and button text always match the terminal's
    ''' answer.
    ''' </summary>
    Private Sub btnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLock.Click

        If mTerminal Is Nothing Then Exit Sub

        Try
            Dim myRpcClient As cRpcClient = New cRpcClient
            Dim myXml As New cXml

            Dim myCommand = New cRPCcommand
            Dim myResponse = New cRPCcommand

            ' DoEvents lets the waiting text paint before the send blocks the UI thread.
            lblTerminalState.Text = "En attente du terminal.."
            Application.DoEvents()

            If mTerminalLocked Then
                myCommand.Command = cRPCcommand.RpcCommand.Unlock
            Else
                myCommand.Command = cRPCcommand.RpcCommand.Lock
            End If

            'Send command 
            myRpcClient.Init(mTerminal.IP, 8000)
            ' An unreachable terminal or an unreadable reply throws here, and the Catch shows the
            ' message with the terminal's IP as the title.
            myXml.Deserialize(myRpcClient.SendMessage(myXml.Serialize(myCommand), True), myResponse)

            If myResponse.Success Then
                Me.lblCommand.Text = "Terminé"
            Else
                Me.lblCommand.Text = "REFUSÉ / ÉCHEC"
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, mTerminal.IP)
        End Try

        'Get updated info about terminal lock
        Call GetTerminalInfo()

    End Sub

    ''' <summary>
    ''' Stops the terminal's software only after confirmation. The style flags combine as
    ''' AbortRetryIgnore (2) Or OkCancel (1) = 3, the Yes/No/Cancel buttons, so Yes is the answer
    ''' that proceeds.
    ''' </summary>
    Private Sub btnShutDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShutDown.Click

        Dim myRes As MsgBoxResult = MsgBox("ATTENTION:" & ControlChars.NewLine & "Vous êtes sur le point de terminer le processus HMI à distance ce qui arrêtera tout, même le service RPC; ce qui vous empêchera la gestion à distance. " & ControlChars.NewLine & "Vous devrez redémarrer la station d'accueil physiquement et ne sera plus utilisable par les employés.", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Arrêt")

        If myRes = MsgBoxResult.Yes Then

            ' mTerminal is tested after the dialog, so the warning still appears when no terminal
            ' is selected, and then nothing is sent.
            If mTerminal Is Nothing Then Exit Sub

            Try
                Dim myRpcClient As cRpcClient = New cRpcClient
                Dim myXml As New cXml

                Dim myCommand = New cRPCcommand
                Dim myResponse = New cRPCcommand

                myCommand.Command = cRPCcommand.RpcCommand.ShutDownSoftware

                myRpcClient.Init(mTerminal.IP, 8000)
                myXml.Deserialize(myRpcClient.SendMessage(myXml.Serialize(myCommand), True), myResponse)

                If myResponse.Success Then
                    Me.lblCommand.Text = "Terminé"
                Else
                    Me.lblCommand.Text = "REFUSÉ / ÉCHEC"
                End If
            Catch ex As Exception
                MsgBox(ex.Message, vbExclamation, mTerminal.IP)
            End Try
            'Get updated info about terminal lock
            Call GetTerminalInfo()

        End If

    End Sub

    Private Sub btnChangeDateTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeDateTime.Click
        ' The terminal takes the manager's time, sent in the sortable format that parses in any
        ' culture.
        SendTerminalCommand(cRPCcommand.RpcCommand.ChangeDateTime, Now.ToString("s"))
    End Sub

    ''' <summary>
    ''' The restart is sent only after a Yes, with an empty Value.
    ''' </summary>
    Private Sub btnRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestart.Click
        If MsgBox("Voulez-vous redémarrer l'application du terminal?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Redémarrage") = MsgBoxResult.Yes Then
            SendTerminalCommand(cRPCcommand.RpcCommand.RestartApplication, "")
        End If
    End Sub

    ''' <summary>
    ''' Unlike restart and shutdown, the update is sent without confirmation.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        SendTerminalCommand(cRPCcommand.RpcCommand.Update, "")
    End Sub

    ''' <summary>
    ''' Sends one command to the selected terminal as btnLock_Click does, shows the result in
    ''' lblCommand and reads the terminal's state again.
    ''' </summary>
    Private Sub SendTerminalCommand(ByVal Command As cRPCcommand.RpcCommand, ByVal Value As String)

        ' With no terminal selected, nothing is sent and the labels are left untouched.
        If mTerminal Is Nothing Then Exit Sub

        Try
            Dim myRpcClient As cRpcClient = New cRpcClient
            Dim myXml As New cXml

            Dim myCommand = New cRPCcommand
            Dim myResponse = New cRPCcommand

            myCommand.Command = Command
            ' Value carries the command's argument, such as the time for ChangeDateTime; it is
            ' empty for the other commands here.
            myCommand.Value = Value

            myRpcClient.Init(mTerminal.IP, 8000)
            myXml.Deserialize(myRpcClient.SendMessage(myXml.Serialize(myCommand), True), myResponse)

            If myResponse.Success Then
                Me.lblCommand.Text = "Terminé"
            Else
                Me.lblCommand.Text = "REFUSÉ / ÉCHEC"
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, mTerminal.IP)
        End Try

        ' Runs after success, refusal or exception alike, so the labels show the terminal's state
        ' after the command.
        Call GetTerminalInfo()

    End Sub

    ''' <summary>
    ''' Asks the selected terminal for its lock state, clock, MAC address and version and shows
    ''' the answers. As in btnQueryAll_Click, only terminals are contacted.
    ''' </summary>
    Private Sub GetTerminalInfo()

        ' With no selection the labels keep their current text.
        If mTerminal Is Nothing Then Exit Sub

        ' The labels are reset before the IsTerminal test, so a client workstation shows dashes
        ' instead of values left from the terminal selected before it.
        lblTerminalState.Text = "-"
        lblTerminalTime.Text = "-"
        lblTerminalMAC.Text = "-"
        lblSoftVersion.Text = "-"
        If Not mTerminal.IsTerminal Then Exit Sub

        Try
            Dim myRpcClient As New cRpcClient
            Dim myXml As New cXml
            Dim myCommand As New cRPCcommand
            Dim myResponse As New cRPCcommand

            lblTerminalState.Text = "En attente du terminal.."
            Application.DoEvents()

            ' One client is initialized once and serves all four queries, and the same command and
            ' response objects are reused, each reply overwriting the last.
            myRpcClient.Init(mTerminal.IP, 8000)

            myCommand.Command = cRPCcommand.RpcCommand.GetLockState
            myXml.Deserialize(myRpcClient.SendMessage(myXml.Serialize(myCommand), True), myResponse)
            ' btnLock_Click sends Unlock or Lock from this state.
            mTerminalLocked = myResponse.IsLocked
            If Not myResponse.Success Then
                lblTerminalState.Text = "REFUSÉ / ÉCHEC"
            ElseIf mTerminalLocked Then
                lblTerminalState.Text = "Verrouillé"
                btnLock.Text = "Déverrouiller"
            Else
                lblTerminalState.Text = "En service"
                btnLock.Text = "Verrouiller"
            End If

            ' If any send throws, the remaining queries are skipped. Only the state label becomes
            ' "Hors ligne", while labels filled before the failure keep their values.
            myCommand.Command = cRPCcommand.RpcCommand.GetDateTime
            myXml.Deserialize(myRpcClient.SendMessage(myXml.Serialize(myCommand), True), myResponse)
            lblTerminalTime.Text = myResponse.Value

            myCommand.Command = cRPCcommand.RpcCommand.GetMacAddress
            myXml.Deserialize(myRpcClient.SendMessage(myXml.Serialize(myCommand), True), myResponse)
            lblTerminalMAC.Text = myResponse.Value

            myCommand.Command = cRPCcommand.RpcCommand.GetVersion
            myXml.Deserialize(myRpcClient.SendMessage(myXml.Serialize(myCommand), True), myResponse)
            lblSoftVersion.Text = myResponse.Value

        Catch ex As Exception
            lblTerminalState.Text = "Hors ligne"
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the terminal grid from cTerminal.GetList(False). myTerminal only serves to call
    ''' GetList and then as the loop variable.
    ''' </summary>
    Private Sub LoadTerminals()

        Dim myTerminal As New cTerminal

        ' The grid rows are in the same order as mListTerminals.
        mListTerminals = myTerminal.GetList(False)
        dtgTerminals.Rows.Clear()

        For Each myTerminal In mListTerminals
            ' Columns are name, IP, type text, details and an active flag that is the inverse of
            ' IsInactive.
            dtgTerminals.Rows.Add(myTerminal.Name, myTerminal.IP, IIf(myTerminal.IsTerminal, "Terminal", "Poste client"), myTerminal.Details, Not myTerminal.IsInactive)
        Next

    End Sub

    ''' <summary>
    ''' The clicked row's index is used directly in mListTerminals. grpTerminalInfo is enabled here
    ''' so the terminal buttons can act on the new mTerminal.
    ''' </summary>
    Private Sub dtgTerminals_CellClick(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dtgTerminals.CellClick

        ' A click on the column headers has row -1.
        If e.RowIndex < 0 Then Exit Sub

        mTerminal = mListTerminals(e.RowIndex)
        lblTerminalName.Text = mTerminal.Name
        lblTerminalIP.Text = mTerminal.IP
        txtTermDetails.Text = mTerminal.Details
        grpTerminalInfo.Enabled = True

        Call GetTerminalInfo()

    End Sub

    Private Sub dtgTerminals_CellContentClick(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dtgTerminals.CellContentClick
        ' The grid is read-only and CellClick, raised for the same click, selects the terminal.
    End Sub

    ''' <summary>
    ''' After deletion, mTerminal is cleared and the group disabled so no button targets the removed
    ''' terminal, and the grid is reloaded from storage.
    ''' </summary>
    Private Sub btnTerminalDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTerminalDelete.Click

        If mTerminal Is Nothing Then Exit Sub

        If MsgBox("Voulez-vous supprimer le terminal '" & mTerminal.Name & "' de la liste?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Suppression") = MsgBoxResult.Yes Then
            mTerminal.Delete()
            mTerminal = Nothing
            grpTerminalInfo.Enabled = False
            LoadTerminals()
        End If

    End Sub

    ''' <summary>
    ''' mTerminal stays the same object after LoadTerminals rebuilds mListTerminals, so later
    ''' actions still target it.
    ''' </summary>
    Private Sub btnTermSaveDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTermSaveDetails.Click

        If mTerminal Is Nothing Then Exit Sub

        mTerminal.Details = txtTermDetails.Text
        mTerminal.Save()
        LoadTerminals()

    End Sub

#End Region

#Region "Job/ task prefix settings"

    ''' <summary>
    ''' The prefix is stored for the level held in mCurrentLevelID.
    ''' </summary>
    Private Sub btnSaveJobPrefix_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnSaveJobPrefix.Click
        mProjectType.SavePrefix(mCurrentLevelID, txtJobPrefix.Text)
    End Sub

#End Region

#Region "Licence"

    Private Sub btnCheckCodeClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckCodeClient.Click
        ' CheckCodeClient shows the answer itself.
        Dim myRegistration As New cRegistration
        myRegistration.CheckCodeClient(txtCodeClient.Text, txtSecurityCode.Text)
    End Sub

#End Region

#Region "System initialisation"

    ''' <summary>
    ''' Basic settings are saved first, then frmAttach opens modally, so this handler waits until
    ''' the dialog closes.
    ''' </summary>
    Private Sub btnInitSys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInitSys.Click

        Call SaveBasicSettings(True)

        frmAttach.ShowDialog()

    End Sub

#End Region

#Region "Administrative settings"


    Private Sub lnkExample_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExample.LinkClicked
        MsgBox("Serveur SQL Format : [NOM_DU_SERVEUR]\[NOM_INSTANCE_SQL] Ex.: 'SQL\SQLExpress'", MsgBoxStyle.Information, "Exemple")
    End Sub

    ''' <summary>
    ''' Checks every grid row in turn. Each row turns grey while it is contacted, then green if the
    ''' GetLockState reply succeeded or red otherwise; client workstations turn green without being
    ''' contacted. The loop runs on the UI thread, with DoEvents painting the colours and message,
    ''' and the button is disabled meanwhile so the loop cannot be started again from within.
    ''' </summary>
    Private Sub btnQueryAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQueryAll.Click

        Me.btnQueryAll.Enabled = False

        ' One client and one pair of command objects serve every row; Init re-targets the client
        ' for each terminal.
        Dim myRpcClient As New cRpcClient
        Dim myXml As New cXml
        Dim myCommand As New cRPCcommand
        Dim myResponse As New cRPCcommand

        Dim myRow As DataGridViewRow

        For Each myRow In dtgTerminals.Rows

            myRow.DefaultCellStyle.BackColor = Drawing.Color.LightGray
            ' A row's position in the grid is its index in mListTerminals.
            lblQueryMsg.Text = "Communication avec '" & mListTerminals(dtgTerminals.Rows.IndexOf(myRow)).Name & "'..."
            Application.DoEvents()

            If mListTerminals(dtgTerminals.Rows.IndexOf(myRow)).IsTerminal Then

                Try

                    myRpcClient.Init(mListTerminals(dtgTerminals.Rows.IndexOf(myRow)).IP, 8000)
                    myCommand.Command = cRPCcommand.RpcCommand.GetLockState
                    myXml.Deserialize(myRpcClient.SendMessage(myXml.Serialize(myCommand), True), myResponse)

                Catch ex As Exception
                    ' A failed send or parse sets Success to False, so the row turns red.
                    myResponse.Success = False
                End Try

                If myResponse.Success Then
                    myRow.DefaultCellStyle.BackColor = Drawing.Color.LightGreen
                Else
                    myRow.DefaultCellStyle.BackColor = Drawing.Color.Red
                End If

            Else
                myRow.DefaultCellStyle.BackColor = Drawing.Color.LightGreen
            End If

        Next

        Me.btnQueryAll.Enabled = True
        lblQueryMsg.Text = ""

    End Sub

    Private Sub btnTerminalsRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTerminalsRefresh.Click

        LoadTerminals()

    End Sub

    ''' <summary>
    ''' Resets the stored application type to Undefined after confirmation. Settings are loaded
    ''' first, so only AppType changes when they are written back.
    ''' </summary>
    Private Sub btnAppType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAppType.Click

        Dim myRes As MsgBoxResult = New MsgBoxResult

        myRes = MsgBox("Voulez-vous mettre à zéro la configuration du type d'application en cours?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Type d'application")

        If myRes = MsgBoxResult.Yes Then

            Dim mySettingsForm = New cLocalSettings
            mySettingsForm.LoadSettings()
            mySettingsForm.AppType = cLocalSettings.ApplicationType.Undefined
            mySettingsForm.SaveSettings()

        End If


    End Sub

#End Region

#Region "Holidays"

    ''' <summary>
    ''' Fills the grid with the holidays of the year in cmbHolidayYear, one row each, storing the
    ''' record ID in the row's Tag so SaveHolidays writes back to the same record.
    ''' </summary>
    Private Sub LoadHolidays()

        Try

            ' Any failure here is shown and the grid is cleared, so no rows from another year
            ' remain.
            mHolidayList = mHoliday.GetHolidays(CInt(cmbHolidayYear.Text))
            dtgHolidays.Rows.Clear()

            For Each hol In mHolidayList

                dtgHolidays.Rows.Add()

                Dim mcmb As DataGridViewComboBoxCell = dtgHolidays.Rows(dtgHolidays.Rows.Count - 1).Cells(1)
                Dim mcol As DataGridViewComboBoxColumn = dtgHolidays.Columns(1)

                dtgHolidays.Rows(dtgHolidays.Rows.Count - 1).Tag = hol.ID
                dtgHolidays.Rows(dtgHolidays.Rows.Count - 1).Cells(0).Value = hol.Day
                ' Month is used as an index into the month column's items, so stored month numbers
                ' must follow the item order; Month 0 shows the first item.
                dtgHolidays.Rows(dtgHolidays.Rows.Count - 1).Cells(1).Value = mcol.Items(hol.Month)
                dtgHolidays.Rows(dtgHolidays.Rows.Count - 1).Cells(2).Value = hol.Details

            Next

        Catch ex As Exception
            dtgHolidays.Rows.Clear()
            MsgBox(ex.Message, vbExclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Runs two passes. The first checks every non-empty day cell and stops at the first bad one
    ''' without saving anything: "32" gives the at-most-31 message and "abc" the not-a-number
    ''' message. The second pass saves every row, including unchanged ones.
    ''' </summary>
    Private Sub SaveHolidays()

        For Each row As DataGridViewRow In dtgHolidays.Rows
            If CStr(row.Cells(0).Value) <> "" Then
                If IsNumeric(row.Cells(0).Value) Then
                    If CInt(row.Cells(0).Value) > 31 Then
                        MsgBox("Le jour doit être égal ou inférieur à 31", MsgBoxStyle.Exclamation, "Validation")
                        Exit Sub
                    End If
                    If CInt(row.Cells(0).Value) < 0 Then
                        MsgBox("Le jour doit être égal ou supérieur à 1", MsgBoxStyle.Exclamation, "Validation")
                        Exit Sub
                    End If
                Else
                    MsgBox("Le jour doit être un nombre", MsgBoxStyle.Exclamation, "Validation")
                    Exit Sub
                End If
            End If
        Next

        For Each row As DataGridViewRow In dtgHolidays.Rows

            Dim mydtgCmb As DataGridViewComboBoxCell = row.Cells(1)
            Dim mydtgCol As DataGridViewComboBoxColumn = dtgHolidays.Columns(1)

            Dim myDay As Integer

            ' An empty day becomes 0, and with the test below such a row is saved with Save(True).
            ' Rows blanked by btnHolidayDelete take this path.
            If CStr(row.Cells(0).Value) = "" Then
                myDay = 0
            Else
                myDay = row.Cells(0).Value.ToString
            End If

            Dim myHoliday = New cHoliday
            ' The Tag is -1 for rows from btnHolidayAdd and the stored ID for rows from
            ' LoadHolidays.
            myHoliday.ID = row.Tag
            myHoliday.Year = cmbHolidayYear.Text
            ' The reverse of LoadHolidays' lookup: the chosen text's position in the column items.
            ' A cell with no matching item gives -1.
            myHoliday.Month = mydtgCol.Items.IndexOf(mydtgCmb.Value)
            myHoliday.Day = myDay
            myHoliday.Details = row.Cells(2).Value

            ' Days of 0 or less call Save(True), and days from 1 up call Save(False).
            If myHoliday.Day <= 0 Then
                myHoliday.Save(True)
            Else
                myHoliday.Save(False)
            End If

        Next

    End Sub

    Private Sub btnHolidayAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHolidayAdd.Click

        ' The new row's Tag of -1 marks it as not yet stored.
        dtgHolidays.Rows.Add()
        dtgHolidays.Rows(dtgHolidays.Rows.Count - 1).Tag = -1

    End Sub

    ''' <summary>
    ''' Reloading after the save shows the records as stored, with their IDs in the Tags. A failed
    ''' validation returns without saving, and the reload still replaces the grid.
    ''' </summary>
    Private Sub btnHolidaySave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHolidaySave.Click

        SaveHolidays()
        LoadHolidays()

    End Sub

    Private Sub tabAdminSettingsHolidays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabAdminSettingsHolidays.Click

    End Sub

    Private Sub tabAdmin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabAdmin.SelectedIndexChanged

        ' Holidays load only when their tab becomes active and a year is chosen, so CInt never
        ' sees an empty year from this path.
        If Me.tabAdmin.SelectedTab Is Me.tabAdminSettingsHolidays AndAlso cmbHolidayYear.SelectedIndex >= 0 Then LoadHolidays()

    End Sub

    Private Sub cmbHolidayYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbHolidayYear.SelectedIndexChanged

        LoadHolidays()

    End Sub

    ''' <summary>
    ''' Blanks the three cells of each row with a selected cell instead of removing the row, so the
    ''' row keeps its Tag ID and SaveHolidays treats it as day 0. Several selected cells in one row
    ''' just blank it again.
    ''' </summary>
    Private Sub btnHolidayDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHolidayDelete.Click

        If dtgHolidays.SelectedCells.Count = 0 Then
            Exit Sub
        End If

        For iCell = 0 To dtgHolidays.SelectedCells.Count - 1
            dtgHolidays.Rows(dtgHolidays.SelectedCells(iCell).RowIndex).Cells(0).Value = ""
            dtgHolidays.Rows(dtgHolidays.SelectedCells(iCell).RowIndex).Cells(1).Value = ""
            dtgHolidays.Rows(dtgHolidays.SelectedCells(iCell).RowIndex).Cells(2).Value = ""
        Next
    End Sub

#End Region

#Region "Users"

    ''' <summary>
    ''' GetList is called on the current mUser instance.
    ''' </summary>
    Private Sub LoadUsers()

        ' The list items are in the same order as mListUser.
        mListUser = mUser.GetList
        lstUsers.Items.Clear()
        For Each myUser As cUser In mListUser
            lstUsers.Items.Add(myUser.UserName)
        Next

    End Sub

    ''' <summary>
    ''' The selected index maps into mListUser.
    ''' </summary>
    Private Sub lstUsers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstUsers.Click

        If lstUsers.SelectedIndex < 0 Then Exit Sub

        ' GetList holds only the ID, name, password and Admin, so the user is read in full.
        mUser = New cUser
        mUser.LoadData(mListUser(lstUsers.SelectedIndex).ID)

        txtUserName.Text = mUser.UserName
        txtPassword.Text = mUser.Password
        txtFirstName.Text = mUser.FirstName
        txtLastName.Text = mUser.LastName
        ' Administrator and RH are opposite options, so exactly one is checked for a loaded user.
        optAdministrator.Checked = mUser.Admin
        optRh.Checked = Not mUser.Admin
        chkEmployee.Checked = mUser.AddEmployee
        chkTreatment.Checked = mUser.Treatment
        chkAlter.Checked = mUser.AlterYN
        chkSystem.Checked = mUser.System
        chkTimeBank.Checked = mUser.TimeBank
        grpUser.Enabled = True

    End Sub

    ''' <summary>
    ''' SelectedIndex -1 leaves no list entry looking selected while a new user is typed. Checking
    ''' optRh runs optRh_CheckedChanged, which enables the permission boxes.
    ''' </summary>
    Private Sub BtnAddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddUser.Click

        Dim myTools As New cTools

        ' ID -1 makes SaveData insert the user.
        mUser = New cUser
        mUser.ID = -1
        lstUsers.SelectedIndex = -1

        myTools.ClearControlContent(grpUser)
        myTools.ClearControlContent(grpAut)
        optRh.Checked = True
        grpUser.Enabled = True
        txtUserName.Focus()

    End Sub

    ''' <summary>
    ''' Copies every field into mUser before saving. After the reload the user is reselected by ID;
    ''' FindIndex gives -1 if the ID is absent, which clears the selection. Setting SelectedIndex in
    ''' code does not raise Click, so the fields are not reloaded.
    ''' </summary>
    Private Sub btnSaveUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveUser.Click

        mUser.UserName = txtUserName.Text
        mUser.Password = txtPassword.Text
        mUser.FirstName = txtFirstName.Text
        mUser.LastName = txtLastName.Text
        mUser.Admin = optAdministrator.Checked
        mUser.AddEmployee = chkEmployee.Checked
        mUser.Treatment = chkTreatment.Checked
        mUser.AlterYN = chkAlter.Checked
        mUser.System = chkSystem.Checked
        mUser.TimeBank = chkTimeBank.Checked

        ' SaveData returns the new ID of an inserted user, so a second save updates it.
        mUser.ID = mUser.SaveData()

        LoadUsers()
        lstUsers.SelectedIndex = mListUser.FindIndex(Function(myUser) myUser.ID = mUser.ID)

    End Sub

    ''' <summary>
    ''' If Delete throws, Exit Sub keeps the list and the enabled group as they were, so the user
    ''' can still be edited.
    ''' </summary>
    Private Sub btnDeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteUser.Click

        If MsgBox("Voulez-vous supprimer l'usager '" & mUser.UserName & "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Suppression") = MsgBoxResult.Yes Then

            ' cUser refuses to delete the last administrator while other users remain.
            Try
                mUser.Delete()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Suppression")
                Exit Sub
            End Try

            LoadUsers()
            grpUser.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' A PasswordChar of ChrW(0) shows the text and ChrW(8226) hides it behind bullets; the link
    ''' text names the next action.
    ''' </summary>
    Private Sub lnkShowPassword_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkShowPassword.LinkClicked

        ' The designer sets a bullet; no character shows the password.
        If txtPassword.PasswordChar = ChrW(0) Then
            txtPassword.PasswordChar = ChrW(8226)
            lnkShowPassword.Text = "Afficher le mot de passe"
        Else
            txtPassword.PasswordChar = ChrW(0)
            lnkShowPassword.Text = "Masquer le mot de passe"
        End If

    End Sub

    Private Sub chkEmployee_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEmployee.CheckedChanged
        ' mUser follows the box at once, and btnSaveUser copies the same value again before
        ' saving.
        mUser.AddEmployee = chkEmployee.Checked
    End Sub

    ''' <summary>
    ''' The permission boxes in grpAut are enabled only while RH is chosen, so choosing
    ''' Administrator disables all of them.
    ''' </summary>
    Private Sub optRh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRh.CheckedChanged

        For Each myControl As Object In grpAut.Controls

            If TypeOf myControl Is CheckBox Then
                myControl.enabled = optRh.Checked
            End If

        Next

    End Sub

#End Region

    Public Delegate Sub UpdateSettingsEventHandler()

    ''' <summary>
    ''' Values 1 to 7 run from Sunday to Saturday, 0 covers all days, and 8 and 9 group the weekdays
    ''' and the weekend.
    ''' </summary>
    Public Enum WorkPeriod

        AllDays = 0
        Sunday = 1
        Monday = 2
        Tuesday = 3
        Wednesday = 4
        Thursday = 5
        Friday = 6
        Saturday = 7
        WeekDays = 8
        WeekEnd = 9

    End Enum

    ' highlights the field if the user enters slashes or double backslashes
    Private Sub txtSQLServer_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSQLServer.TextChanged

        ' "SQL/SQLExpress" and "SQL\\SQLExpress" turn the field red, while "SQL\SQLExpress" stays
        ' white.
        If txtSQLServer.Text.Contains("/") Or txtSQLServer.Text.Contains("\\") Then
            txtSQLServer.BackColor = Drawing.Color.Red
            txtSQLServer.ForeColor = Drawing.Color.White
        Else
            txtSQLServer.BackColor = Drawing.Color.White
            txtSQLServer.ForeColor = Drawing.Color.Black
        End If

    End Sub

    Private Sub txtSQLPassword_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSQLPassword.KeyUp
        ' The stored password is refreshed on KeyUp and on TextChanged.
        mPasswordSQL = Me.txtSQLPassword.Text
    End Sub

    Private Sub txtSQLPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSQLPassword.TextChanged
        ' The "EncryptedPassword" placeholder that LoadBasicSettings shows is not a password.
        If Me.txtSQLPassword.Text <> "EncryptedPassword" Then mPasswordSQL = Me.txtSQLPassword.Text
    End Sub

    Private Sub txtSQLCEpassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSQLCEpassword.KeyPress

    End Sub

    Private Sub txtSQLCEpassword_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSQLCEpassword.KeyUp
        ' As with the SQL password, mPasswordCE is refreshed on KeyUp and on TextChanged.
        mPasswordCE = Me.txtSQLCEpassword.Text
    End Sub

    Private Sub txtSQLCEpassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSQLCEpassword.TextChanged
        ' The same placeholder rule as the SQL password applies, so showing the placeholder never
        ' overwrites mPasswordCE.
        If Me.txtSQLCEpassword.Text <> "EncryptedPassword" Then mPasswordCE = Me.txtSQLCEpassword.Text
    End Sub

    ''' <summary>
    ''' Panels are set on load to match the database option the control starts with.
    ''' </summary>
    Private Sub usrSettings_LoadPanels(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        TogglePanels()

    End Sub

    ''' <summary>
    ''' Each database option calls TogglePanels when its checked state changes, so the panels follow
    ''' the current choice.
    ''' </summary>
    Private Sub optDbSQLServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDbSQLServer.CheckedChanged
        TogglePanels()
    End Sub

    Private Sub optDbSQLCE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDbSQLCE.CheckedChanged
        TogglePanels()
    End Sub

    Private Sub optDbOLE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDbOLE.CheckedChanged
        TogglePanels()
    End Sub

End Class
