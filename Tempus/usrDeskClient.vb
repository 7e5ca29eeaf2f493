Imports Tempus.Shared
Imports Tempus.Shared.CertifcateManagement
Imports Tempus.cEmployee.Employee

Public Class usrDeskClient

    Event Quit()

    Private mSettings As New cSettings
    Private mProjectList As New List(Of cProject)
    Private mCustomerList As New List(Of hCustomers)
    Private mEmployee As cEmployee
    Private mPunch As cPunch
    Private mproject As cProject
    ''' <summary>
    ''' Holds the tag of the last tree node whose check state changed, with -1 meaning none is
    ''' pending. AfterCheck sets it, and MouseUp uses it and then resets it to -1.
    ''' </summary>
    Private mCheckedID As Integer = -1
    ''' <summary>
    ''' True between a click on the switch-project button and the next punch-in. While it is True,
    ''' btnPunchIN_Click punches out first, and PunchOut leaves the UI alone instead of going to the
    ''' Out state.
    ''' </summary>
    Private mProjectSwitch As Boolean = False
    ''' <summary>
    ''' Declared WithEvents, but LaunchSettings replaces it with a new usrSettings each time the
    ''' settings dialog opens.
    ''' </summary>
    Private WithEvents mCtlSettings As New usrSettings
    Private mHistory As New List(Of cPunch)
    Private mHistoryPunch As cPunch
    Private mTerminal As New cTerminal
    Private mForm As Form
    Private mCertificate As New cCertificate
    ''' <summary>
    ''' Customer filter for LoadProjects. It starts at 0 and becomes -1 when the filter is cleared;
    ''' both values give the unfiltered list of active projects, because only a positive ID filters.
    ''' </summary>
    Private mCustomerID As Integer

    ''' <summary>
    ''' Keeps the hosting form so picTitle_Paint can set its caption.
    ''' </summary>
    Public Sub New(ByRef ContainerForm As Form)

        mForm = ContainerForm
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub


    ''' <summary>
    ''' Runs on every repaint of the title, so the title and the host form's caption follow whatever
    ''' ClientNameTitle the certificate holds at that moment. LoadCertificate forces a repaint once
    ''' the certificate is read.
    ''' </summary>
    Private Sub picTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim st As New cTools
        st.DrawText(e, mCertificate.ClientNameTitle + " Tempus - Client", 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold Or FontStyle.Italic)
        mForm.Text = mCertificate.ClientNameTitle + " Tempus - Desktop Client"
    End Sub

    Private Sub usrDeskClient_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Customers and projects are filled before anything else. LoadProjects runs while
        ' mCustomerID is still 0, so every active project is listed.
        LoadCustomers()
        LoadProjects()
        ListMonthsYears()
        SubscribeTerminal()
        LoadCertificate()
        Dim strTreeType As New cProjectType
        Me.treProjectContent.ImageList = strTreeType.GetImageList

        Try
            ' Restores the badge number saved by btnValidate_Click. If the key is missing, the
            ' value is Nothing and the box ends up empty. Setting the text also fires
            ' txtMat_TextChanged, which clears the password.
            Dim keyValue As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Tempus", "User", Nothing)
            txtMat.Text = CType(keyValue, String)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the certificate, then refreshes the title picture so picTitle_Paint redraws with the
    ''' client name.
    ''' </summary>
    Private Sub LoadCertificate()
        mCertificate.GetCertificate()
        Me.picTitle.Refresh()
    End Sub

    Private Sub SubscribeTerminal()
        Try
            ' Registers this machine by host name and the first address that DNS returns for it;
            ' mTerminal.ID is later passed with punch-ins. Any failure is ignored, so the control
            ' still loads without a registered terminal.
            mTerminal.SubScribe(System.Net.Dns.GetHostName(), System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName()).AddressList(0).ToString, False)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListMonthsYears()

        'FILL THE MONTHS
        For i As Integer = 1 To 12
            ' Capitalises the first letter of the localised month name. Index 0 is January, so
            ' btnShowSchedule_Click adds 1 to SelectedIndex to get the month number.
            cmbMonths.Items.Add(MonthName(i).Substring(0, 1).ToUpper + MonthName(i).Substring(1))
        Next

        For i As Integer = 0 To 2
            ' Lists the current year and the next two (year Y gives Y, Y+1, Y+2).
            cmbYears.Items.Add((Now.AddYears(i)).Year)
        Next

    End Sub

    Private Sub LoadProjects()
        Dim tmpProject As New cProject
        Try
            ' Only a positive customer ID narrows the list. The other call passes only the active
            ' flag and the second argument.
            If mCustomerID > 0 Then
                mProjectList = tmpProject.GetListProjects(cProject.ProjectActive.Active, False, False, Nothing, Nothing, Nothing, Nothing, mCustomerID)
            Else
                mProjectList = tmpProject.GetListProjects(cProject.ProjectActive.Active, False)
            End If

            ' The combo is rebuilt in the same order as mProjectList, so combo index i always
            ' matches mProjectList(i). GetEmployeeData and cmbProjects_SelectedIndexChanged rely
            ' on this.
            Me.cmbProjects.Items.Clear()

            For Each uProject As cProject In mProjectList
                ' Item text is "#" + job number + " (" + title + ")"; the item itself carries no
                ' ID.
                Me.cmbProjects.Items.Add("#" + uProject.JobNumber + " (" + uProject.Title + ")")
            Next

        Catch ex As Exception
            Me.ErrorDb()
        End Try

    End Sub

    ''' <summary>
    ''' Fills cmbCustomers in mCustomerList order, so a combo index can be used directly as a list
    ''' index, as btnPunchIN_Click and cmbCustomers_SelectedIndexChanged do.
    ''' </summary>
    Private Sub LoadCustomers()
        Dim Cust As New hCustomers
        Try
            mCustomerList = Cust.GetList
            Me.cmbCustomers.Items.Clear()
            For Each uCustomer As hCustomers In mCustomerList
                Me.cmbCustomers.Items.Add(uCustomer.Info_Name)
            Next
        Catch ex As Exception
            ErrorDb()
        End Try
    End Sub

    Private Sub btnExitApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitApp.Click
        RaiseEvent Quit()
    End Sub


    ''' <summary>
    ''' Catch-all failure display used by most handlers, not only database calls. It shows a red
    ''' message, turns the login group back on so the user can retry, and locks the user tab.
    ''' </summary>
    Private Sub ErrorDb()
        Me.lblEmployeeName.Text = "Non connecté à la base de données"
        Me.lblEmployeeName.ForeColor = Color.Red
        Me.grpEmployee.Enabled = True
        Me.tabUser.Enabled = False
    End Sub

    ''' <summary>
    ''' Login flow: find the employee by badge, load them, check the password and active flag, then
    ''' show their current punch state through GetEmployeeData. Success and failure both leave the
    ''' login group enabled.
    ''' </summary>
    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        Dim strMessage As String = ""
        mPunch = New cPunch
        mEmployee = New cEmployee
        Me.lblEmployeeName.ForeColor = Color.Black
        Me.lblEmployeeName.Text = "Recherche en cours..."
        Me.grpEmployee.Enabled = False
        ' Lets the "searching" text and the disabled group paint before the lookups block the UI
        ' thread.
        Application.DoEvents()
        Try
            Dim ID As Integer = mEmployee.GetIDofBadge(Me.txtMat.Text, True)

            ' A returned ID of 0 means the badge matched no employee.
            If ID = 0 Then
                strMessage = "Inexistant"
            Else
                mEmployee.LoadEmployee(ID, True)
                If Me.txtPsw.Text <> mEmployee.Password Then
                    strMessage = "Le mot de passe est invalide"
                    Me.txtPsw.SelectAll()
                    Me.txtPsw.Focus()
                End If

                ' Checked after the password, so an inactive employee sees the deactivated message
                ' even when the password was also wrong.
                If mEmployee.Active = False Then
                    strMessage = mEmployee.FirstName + " " + mEmployee.LastName + " (** Désactivé du système **)"
                End If


            End If

            If strMessage <> "" Then
                Me.lblEmployeeName.Text = strMessage
                Me.tabUser.Enabled = False
                Me.lblEmployeeName.ForeColor = Color.Red
            Else

                Me.lblEmployeeName.ForeColor = Color.Black
                Me.lblEmployeeName.Text = mEmployee.FirstName + " " + mEmployee.LastName

                GetEmployeeData()
                Me.tabUser.Enabled = True

            End If

            Me.grpEmployee.Enabled = True
            ' Clears the previous user's history grid and locks the edit group, so nothing from an
            ' earlier login stays editable.
            Me.dtgRegister.Rows.Clear()
            Me.grpAlter.Enabled = False

        Catch ex As Exception
            ErrorDb()
        End Try

        ' Runs after the Try block, so the badge text is saved whether or not the login succeeded
        ' or threw.
        Dim MyKey As Microsoft.Win32.RegistryKey
        MyKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Tempus")
        MyKey.SetValue("User", Me.txtMat.Text)
        MyKey.Close()

    End Sub

    ''' <summary>
    ''' Rebuilds the screen from the employee's last punch: the state panels, the details text, the
    ''' project tree with the punched sub-project checked, and the selected project and customer.
    ''' </summary>
    Private Sub GetEmployeeData()
        mPunch = New cPunch
        Try
            mPunch = mEmployee.GetLastPunchInfo(mEmployee.ID)
            Dim CurrentState As cPunch.PunchState = mPunch.GetLastPunchState
            If CurrentState = cPunch.PunchState._IN Then
                SetState_In()
            ElseIf CurrentState = cPunch.PunchState._InPause Then
                SetState_InPause()
            Else
                SetState_Out()
                ' SetState_Out has just set mPunch to Nothing. This puts an empty punch back, so
                ' the block below reads an empty punch instead of skipping.
                mPunch = New cPunch
            End If

            If Not mPunch Is Nothing Then
                Me.txtDetails.Text = mPunch.Details
                If mPunch.ProjectMasterID > 0 Then

                    mproject = New cProject
                    mproject = mproject.GetProject(mPunch.ProjectMasterID)
                    ' Pre-loads the pending check with the punch's sub-project. The next MouseUp
                    ' on the tree applies it through UnCheck.
                    mCheckedID = mPunch.ProjectID
                    Dim listType As New List(Of cProjectType)
                    Dim ProjectTypes As New cProjectType
                    listType = ProjectTypes.GetLevels(mproject.ProjectTypeID)
                    Me.treProjectContent.ImageList = ProjectTypes.GetImageList
                    ShowProjectExpandedInTreeView(mproject, listType)

                    'ADD OBJECT PROJECT TO WATCH
                    For Each uProject As cProject In mProjectList
                        ' Selects the combo item whose position equals the position of the punched
                        ' master project in mProjectList. In the In and paused states the combo is
                        ' already disabled, so the SelectedIndexChanged handler exits at its
                        ' Enabled guard and does not reload the tree.
                        For Each uObj As Object In Me.cmbProjects.Items
                            If uProject.ID = mPunch.ProjectMasterID And Me.cmbProjects.Items.IndexOf(uObj) = mProjectList.IndexOf(uProject) Then
                                Me.cmbProjects.SelectedItem = uObj
                            End If
                        Next
                    Next

                    'SELECT CURRENT CUSTOMER IN THE COMBOBOX
                    Me.cmbCustomers.SelectedIndex = -1
                    For Each uCust As hCustomers In Me.mCustomerList
                        For Each uObj As Object In Me.cmbCustomers.Items
                            ' The customer comes from the punch, not from the project. The
                            ' programmatic change does not reload projects, because the customer
                            ' handler acts only while the combo has focus.
                            If mPunch.CustomerID = uCust.ID And Me.cmbCustomers.Items.IndexOf(uObj) = mCustomerList.IndexOf(uCust) Then
                                Me.cmbCustomers.SelectedItem = uObj
                            End If
                        Next
                    Next

                End If

            Else
                Me.txtDetails.Text = ""
            End If


        Catch ex As Exception
            ErrorDb()
        End Try

    End Sub

    ''' <summary>
    ''' Paused state: selectors are locked and only the punch-in button stays, to resume work.
    ''' </summary>
    Private Sub SetState_InPause()
        Me.pnlIn.Visible = False
        Me.btnPunchIN.Visible = True
        Me.cmbCustomers.Enabled = False
        Me.cmbProjects.Enabled = False
        Me.treProjectContent.Enabled = False
        Me.lblCinfo.Text = "Vous êtes en pause. Cliquez sur le bouton 'Entrer' afin de continuer votre travail"
        Me.btnSwitchProject.Visible = False
        Me.lblBreak.Visible = True
        Me.lblOut.Visible = False
        Me.lblIN.Visible = False
    End Sub

    ''' <summary>
    ''' Needs mPunch to be set, because it reads TimeIN and Details from it.
    ''' </summary>
    Private Sub SetState_In()

        Me.pnlIn.Visible = True
        Me.lblTimeInBold.Text = mPunch.TimeIN.ToShortTimeString()
        Me.txtDetails.Text = mPunch.Details
        Me.btnPunchIN.Visible = False
        Me.grpForm.Text = "En cours de travail"

        Me.btnSwitchProject.Visible = True

        Me.cmbCustomers.Enabled = False
        Me.cmbProjects.Enabled = False
        Me.treProjectContent.Enabled = False

        Me.lblOut.Visible = False
        Me.lblIN.Visible = True
        Me.lblBreak.Visible = False

    End Sub

    ''' <summary>
    ''' Clears the selections and unlocks them for a new punch-in. It also sets mPunch and mproject
    ''' to Nothing, so code that needs them afterwards must create new ones, as GetEmployeeData and
    ''' btnPunchIN_Click do.
    ''' </summary>
    Private Sub SetState_Out()

        Me.cmbCustomers.SelectedIndex = -1
        Me.cmbProjects.SelectedIndex = -1
        Me.treProjectContent.Nodes.Clear()
        Me.cmbCustomers.Enabled = True
        Me.cmbProjects.Enabled = True
        Me.treProjectContent.Enabled = True

        Me.btnPunchIN.Visible = True
        Me.pnlIn.Visible = False


        Me.lblTimeInBold.Text = ""
        Me.grpForm.Text = "Nouvelle Validation"
        Me.txtDetails.Text = ""
        mPunch = Nothing
        mproject = Nothing
        Me.lblCinfo.Text = "Vous n'êtes pas en cours de travail. Veuillez valider les informations requises et cliquez sur Entrer"

        Me.btnSwitchProject.Visible = False

        Me.lblBreak.Visible = False
        Me.lblOut.Visible = True
        Me.lblIN.Visible = False

    End Sub

    ''' <summary>
    ''' The root node's text and tag come from mproject, while the child nodes and the check come
    ''' from uProject; every caller passes mproject for both. Exceptions are swallowed, so a failure
    ''' can leave the tree empty.
    ''' </summary>
    Private Sub ShowProjectExpandedInTreeView(ByVal uProject As cProject, ByVal ListLevels As List(Of cProjectType))

        Dim nodeProject As New TreeNode
        Dim nodeStruct As New TreeNode
        Try
            nodeProject.Text = mproject.Title
            nodeProject.Tag = mproject.ID

            ' Builds the project structure under a temporary node, and its children are then
            ' placed under the root.
            mproject.GenerateNodes(nodeStruct, uProject, ListLevels)
            Me.treProjectContent.Nodes.Clear()

            For Each node As TreeNode In nodeStruct.Nodes
                nodeProject.Nodes.Add(node)
            Next

            SearchNodesAndChecked(nodeProject, uProject.ID)
            Me.treProjectContent.Nodes.Add(nodeProject)

            Me.treProjectContent.ExpandAll()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Walks the tree depth first. It checks every node whose tag equals ID and unchecks all
    ''' others, and each change raises AfterCheck, which updates mCheckedID.
    ''' </summary>
    Private Sub SearchNodesAndChecked(ByRef Node As TreeNode, ByVal ID As Integer)
        For Each uNode As TreeNode In Node.Nodes
            If uNode.Tag = ID Then
                uNode.Checked = True
            Else
                uNode.Checked = False
            End If
            If Node.Nodes.Count > 0 Then SearchNodesAndChecked(uNode, ID)
        Next
    End Sub

    ''' <summary>
    ''' Lets only leaf nodes be checked. Each level handles the children of its nodes and then
    ''' recurses one level down, and the IDs of checked leaves are reported through GotID. Example:
    ''' root &gt; A(5, leaf), B(6) &gt; C(7, leaf) with ID 7 unchecks A and B, checks C, and sets
    ''' GotID to 7. The top-level nodes themselves are never changed.
    ''' </summary>
    Private Function UnCheck(ByVal uTreeNode As TreeNodeCollection, ByVal ID As Integer, ByRef GotID As Integer) As Boolean
        Try
            For Each TN As TreeNode In uTreeNode
                If TN.Nodes.Count > 0 Then
                    For Each S As TreeNode In TN.Nodes
                        If S.Tag = ID And S.Nodes.Count = 0 Then
                            GotID = ID
                            S.Checked = True
                        Else
                            S.Checked = False
                        End If
                    Next
                End If
                Call UnCheck(TN.Nodes, ID, GotID)
            Next
        Catch ex As Exception
            Me.ErrorDb()
        End Try
    End Function


    Private Sub treProjectContent_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treProjectContent.AfterCheck
        ' Records every check change, including those made by code in SearchNodesAndChecked and
        ' UnCheck. MouseUp uses only the value present after a user click.
        mCheckedID = CInt(e.Node.Tag)
    End Sub

    Private Sub treProjectContent_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treProjectContent.MouseUp
        Dim ID As Integer
        Try
            ' Nothing to apply unless a check changed since the last mouse-up.
            If mCheckedID = -1 Then Exit Sub
            ID = -1
            ' Enforces a single checked leaf. If the clicked node has children, ID stays -1 and
            ' the current project is kept.
            UnCheck(Me.treProjectContent.Nodes, mCheckedID, ID)

            If ID > 0 Then mproject = mproject.GetProject(ID)
            mCheckedID = -1

        Catch ex As Exception
            Me.ErrorDb()
        End Try

    End Sub

    Private Sub treProjectContent_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treProjectContent.AfterSelect
        Dim ID As Integer = -1
        ' Selecting a node by its label acts like checking it: a leaf is checked and becomes the
        ' current project.
        UnCheck(Me.treProjectContent.Nodes, CInt(e.Node.Tag), ID)
        Try

            If ID > 0 Then
                mproject = mproject.GetProject(ID)
            End If

        Catch ex As Exception
            Me.ErrorDb()
        End Try
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''          PUNCH IN
    Private Sub btnPunchIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPunchIN.Click

        Dim DatePunch As New Date

        ' SetState_Out may have cleared mPunch, so one is created before its fields are set.
        If mPunch Is Nothing Then
            mPunch = New cPunch
        End If

        Try
            If mProjectSwitch = True Then

                ' Switching closes the running punch first. Because mProjectSwitch is True,
                ' PunchOut does not reset the UI, so the newly chosen project and customer survive
                ' for the punch-in below.
                Me.PunchOut()
                If mPunch Is Nothing Then mPunch = New cPunch
                mPunch = mPunch.GetLastPunchInfo(mEmployee.ID)
                ' The new punch starts exactly at the time the previous one was closed, so no gap
                ' appears between the two projects.
                DatePunch = mPunch.TimeOUT

            Else
                ' Stops if another terminal has already punched this employee in; the helper has
                ' already updated the screen to match.
                If IsPunchStateSameAsRequested(cPunch.PunchState._IN) = True Then Exit Sub
                DatePunch = Now
            End If
            If Me.cmbCustomers.SelectedIndex >= 0 Then
                ' Combo index maps directly into mCustomerList, because LoadCustomers filled both
                ' in the same order.
                mPunch.CustomerID = Me.mCustomerList.Item(Me.cmbCustomers.SelectedIndex).ID
            Else
                mPunch.CustomerID = 0
            End If

            If Not mproject Is Nothing Then
                ' Cleared first, so a project with no positive ID sends zeros rather than IDs left
                ' from an earlier punch.
                mPunch.ProjectID = 0
                mPunch.ProjectMasterID = 0
                If mproject.ID > 0 Then

                    mPunch.ProjectID = mproject.ID
                    mPunch.ProjectMasterID = mproject.GetMasterID(mproject.ID)
                    If mPunch.CustomerID = 0 Then
                        ' An explicitly chosen customer wins; otherwise the project's own customer
                        ' is used.
                        mPunch.CustomerID = mproject.CustomerID
                    End If
                End If
            End If

            mPunch.Details = Me.txtDetails.Text
            Dim CurrentState As cPunch.PunchState
            ' Only punch-ins carry the terminal ID; the punch-out and break calls omit it.
            CurrentState = mPunch.Punch(mEmployee.ID, DatePunch, mPunch.ProjectID, mPunch.ProjectMasterID, False, mTerminal.ID)

            If CurrentState = cPunch.PunchState._IN Then
                SetState_In()
                Me.lblTimeInBold.Text = DatePunch.ToShortTimeString
            ElseIf CurrentState = cPunch.PunchState._InPause Then
                ' A paused result is still shown as working, using the same display as a normal
                ' punch-in.
                SetState_In()
                Me.lblTimeInBold.Text = DatePunch.ToShortTimeString
            End If

            mProjectSwitch = False
        Catch ex As Exception
            ErrorDb()
        End Try

        ' Runs after the Try block, so saving is enabled even when the punch failed.
        Me.btnSaveDetails.Enabled = True
    End Sub

    Private Sub btnPunchOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPunchOut.Click
        Me.PunchOut()
        Me.btnSaveDetails.Enabled = False
    End Sub

    ''' <summary>
    ''' Punches out with the currently selected project and details. It starts from a new cPunch, so
    ''' fields of the previous punch are not carried over.
    ''' </summary>
    Private Sub PunchOut()
        mPunch = New cPunch
        Dim CurrentState As cPunch.PunchState
        Try
            'Test if not the same state
            If IsPunchStateSameAsRequested(cPunch.PunchState._Out) Then Exit Sub

            If Not mproject Is Nothing Then
                mPunch.ProjectID = 0
                mPunch.ProjectMasterID = 0
                If mproject.ID > 0 Then

                    mPunch.ProjectID = mproject.ID
                    mPunch.ProjectMasterID = mproject.GetMasterID(mproject.ID)

                End If
            End If

            mPunch.Details = Me.txtDetails.Text
            CurrentState = mPunch.Punch(mEmployee.ID, Now, mPunch.ProjectID, mPunch.ProjectMasterID, False)
            ' During a project switch the Out result is expected, and the UI stays as it is for
            ' the punch-in that follows.
            If CurrentState = cPunch.PunchState._Out And mProjectSwitch = False Then
                SetState_Out()
            End If
        Catch ex As Exception
            Me.ErrorDb()
        End Try
    End Sub

    ''' <summary>
    ''' Checks the stored state first so two terminals cannot record the same transition twice. When
    ''' the employee is already in the requested state, it warns, syncs the screen, and returns True
    ''' so the caller aborts.
    ''' </summary>
    Private Function IsPunchStateSameAsRequested(ByVal StateRequested As cPunch.PunchState) As Boolean
        Dim State As cPunch.PunchState
        Dim LastPunch As New cPunch
        ' SetState_In reads mPunch, and btnBreak_Click uses mPunch after this check, so it must
        ' not be Nothing.
        If mPunch Is Nothing Then mPunch = New cPunch
        Try
            LastPunch.GetEmployeeCurrentState(mEmployee.ID, State, LastPunch)
            If State = StateRequested Then
                MsgBox("Cet opération a déjà été effectué depuis un autre emplacement.", MsgBoxStyle.Information, "Conflit")
                If State = cPunch.PunchState._IN Then
                    SetState_In()
                ElseIf State = cPunch.PunchState._InPause Then
                    SetState_InPause()
                ElseIf State = cPunch.PunchState._Out Then
                    SetState_Out()
                End If

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Me.ErrorDb()
            ' A failed state check also makes the caller abort rather than punch blindly.
            Return True
        End Try
    End Function

    Private Sub btnSaveDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDetails.Click
        Try
            If Not mPunch Is Nothing Then
                mPunch.Details = Me.txtDetails.Text
                mPunch.AlterPunch(mPunch)

            End If
            Me.btnSaveDetails.Enabled = False
        Catch ex As Exception
            MsgBox("Erreur survenue. La modification demandée n'a pas pu être apportée. Message: " + ex.Message, MsgBoxStyle.Critical, "Erreur")
        End Try
    End Sub

    Private Sub txtDetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDetails.KeyPress
        If mPunch Is Nothing = False Then
            ' Saving is offered only for a punch that already exists in storage (positive ID).
            If mPunch.ID > 0 Then
                Me.btnSaveDetails.Enabled = True
            End If
        End If
    End Sub

    Private Sub cmbProjects_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProjects.Click
        Me.cmbProjects.Focus()
    End Sub

    Private Sub cmbProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProjects.SelectedIndexChanged

        If mproject Is Nothing Then mproject = New cProject
        Dim listType As New List(Of cProjectType)
        Dim ProjectTypes As New cProjectType
        listType = ProjectTypes.GetLevels(mproject.ProjectTypeID)
        ' Enabled doubles as a guard: the combo is disabled while it is being processed and in the
        ' In and paused states. Selections made by code then exit here instead of rebuilding the
        ' tree.
        If Not cmbProjects.Enabled = True Then Exit Sub
        Try

            Me.cmbProjects.Enabled = False
            'ADD OBJECT PROJECT TO WATCH
            For Each uProject As cProject In mProjectList
                For Each uObj As Object In Me.cmbProjects.Items
                    ' Matches the selected item to the project at the same position in
                    ' mProjectList, then loads that project fresh and redraws its tree.
                    If mProjectList.IndexOf(uProject) = cmbProjects.Items.IndexOf(uObj) And _
                    cmbProjects.SelectedItem = uObj Then
                        mproject = mproject.GetProject(uProject.ID)
                        listType = ProjectTypes.GetLevels(mproject.ProjectTypeID)
                        ShowProjectExpandedInTreeView(mproject, listType)
                    End If
                Next

            Next
            Me.cmbProjects.Enabled = True
            'SELECT CURRENT CUSTOMER IN THE COMBOBOX
            Me.cmbCustomers.SelectedIndex = -1
            For Each uCust As hCustomers In Me.mCustomerList
                If uCust.ID = mproject.CustomerID Then
                    ' Selects the project's customer by list index. The customer combo is not
                    ' focused here, so its handler does not reload the project list.
                    Me.cmbCustomers.SelectedIndex = Me.mCustomerList.IndexOf(uCust)
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            ErrorDb()
        End Try

    End Sub

    Private Sub btnBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBreak.Click

        Dim CurrentState As cPunch.PunchState

        Try
            'Test if not the same state
            If IsPunchStateSameAsRequested(cPunch.PunchState._InPause) Then Exit Sub

            If Not mproject Is Nothing Then
                mPunch.ProjectID = 0
                mPunch.ProjectMasterID = 0
                If mproject.ID > 0 Then

                    mPunch.ProjectID = mproject.ID
                    mPunch.ProjectMasterID = mproject.GetMasterID(mproject.ID)

                End If
            End If

            ' The pause punch is sent with zero project IDs and the pause flag set; the project
            ' IDs assigned above stay only on mPunch.
            CurrentState = mPunch.Punch(mEmployee.ID, Now, 0, 0, True)

            SetState_InPause()
            Me.txtDetails.Text = ""
            mProjectSwitch = False
        Catch ex As Exception
            Me.ErrorDb()
        End Try

    End Sub

    ''' <summary>
    ''' Unlocks the project selectors while the employee is still punched in. The next punch-in then
    ''' closes the current punch and opens one on the new selection.
    ''' </summary>
    Private Sub btnSwitchProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwitchProject.Click

        mProjectSwitch = True
        Me.cmbCustomers.Enabled = True
        Me.cmbProjects.Enabled = True
        Me.treProjectContent.Enabled = True
        Me.btnPunchIN.Visible = True
        Me.txtDetails.Text = ""
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Me.LaunchSettings()
    End Sub

    ''' <summary>
    ''' Shows usrSettings, locked for terminal use, in a maximised topmost modal window, then
    ''' reloads the settings once the dialog closes.
    ''' </summary>
    Private Sub LaunchSettings()
        Dim uForm As New Form
        mCtlSettings = New usrSettings
        uForm.WindowState = FormWindowState.Maximized
        uForm.TopMost = True
        uForm.BringToFront()
        uForm.Text = "Paramètres"
        Application.DoEvents()
        mCtlSettings.Width = uForm.Width
        mCtlSettings.Height = uForm.Height
        mCtlSettings.Top = 0
        mCtlSettings.Left = 0
        mCtlSettings.Anchor = AnchorStyles.Left + AnchorStyles.Top + AnchorStyles.Right + AnchorStyles.Bottom
        mCtlSettings.IsLockedForTerminal = True
        mCtlSettings.Visible = True
        uForm.Controls.Clear()
        uForm.Controls.Add(mCtlSettings)
        mCtlSettings.RefForm = uForm
        mCtlSettings.Visible = True

        uForm.ShowDialog()



        Try
            mSettings.LoadSettings(Nothing)
        Catch ex As Exception
            Me.ErrorDb()
        End Try

        uForm.Dispose()
    End Sub

    Private Sub btnShowSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowSchedule.Click

        Dim DateSelected As Date = Nothing
        If cmbMonths.SelectedIndex = -1 Or cmbYears.SelectedIndex = -1 Then
            MsgBox("Vous devez sélectionner l'année et le mois", MsgBoxStyle.Information, sender.text)
        Else
            ' Builds a "year-month" string from the selections. For example, year Y with the third
            ' month (index 2) gives "Y-3", which parses to the first day of that month.
            DateSelected = Date.Parse(CStr(Me.cmbYears.Items.Item(Me.cmbYears.SelectedIndex) & "-" & Me.cmbMonths.SelectedIndex + 1))
            Dim tmpSchedule As New cScheduleReport(mEmployee, DateSelected, False)
            tmpSchedule.ShowSchedule()

        End If
    End Sub

    Private Sub btnShowHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowHistory.Click
        Me.ShowHistory()
    End Sub

    Private Sub ShowHistory()
        Dim tmpPunch As New cPunch
        Dim tmpDay As String = String.Empty
        Dim Timespan As New Date
        Me.grpAlter.Visible = True
        Me.grpAlter.Enabled = False
        If Me.optLastWeek.Checked = True Then
            ' Goes back to the Sunday of the current week at the current clock time; on a
            ' Wednesday (DayOfWeek 3) that is three days back. The last-week option moves 7 more
            ' days back, and the range covers 7 days.
            Timespan = Now.AddDays(0 - Now.DayOfWeek)
            Timespan = Timespan.AddDays(-7)
        Else
            Timespan = Now.AddDays(0 - Now.DayOfWeek)
        End If

        mHistory = New List(Of cPunch)
        Try
            mHistory = tmpPunch.GetPunchHistory(mEmployee.ID, Timespan, Timespan.AddDays(7), -1, Nothing, cPunch.ShowPaidStatus.All)
            dtgRegister.Rows.Clear()
            For Each uPunch As cPunch In mHistory
                dtgRegister.Rows.Add()
                tmpDay = WeekdayName(Weekday(uPunch.TimeIN, FirstDayOfWeek.Sunday), False, FirstDayOfWeek.Sunday)

                ' Shows the capitalised weekday, the day number and a three-letter month.
                Me.dtgRegister.Rows(Me.dtgRegister.Rows.Count - 1).Cells(0).Value = tmpDay.Replace(tmpDay.Substring(0, 1), tmpDay.Substring(0, 1).ToUpper) + " " + CStr(uPunch.TimeIN.Day) + " " + MonthName(uPunch.TimeIN.Month, False).Substring(0, 3)
                Me.dtgRegister.Rows(Me.dtgRegister.Rows.Count - 1).Cells(1).Value = uPunch.TimeIN.ToShortTimeString
                Me.dtgRegister.Rows(Me.dtgRegister.Rows.Count - 1).Cells(2).Value = uPunch.TimeOUT.ToShortTimeString
                ' Hours are not padded and minutes and seconds take two digits, so 1 h 5 min 9 s
                ' shows as 1:05:09.
                Me.dtgRegister.Rows(Me.dtgRegister.Rows.Count - 1).Cells(3).Value = uPunch.TimeWorked.Hours.ToString.PadLeft(1, CChar("0")) + ":" + uPunch.TimeWorked.Minutes.ToString.PadLeft(2, CChar("0")) + ":" + uPunch.TimeWorked.Seconds.ToString.PadLeft(2, CChar("0"))
                Me.dtgRegister.Rows(Me.dtgRegister.Rows.Count - 1).Cells(4).Value = uPunch.Details
                ' The punch ID in the row tag is what dtgRegister_CellClick uses to load the punch
                ' for editing.
                Me.dtgRegister.Rows(Me.dtgRegister.Rows.Count - 1).Tag = uPunch.ID             'SET THE ID IN THE TAG FIELD
            Next

        Catch ex As Exception
            Me.ErrorDb()
        End Try

    End Sub

    Private Sub dtgRegister_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgRegister.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            If Me.dtgRegister.Rows(e.RowIndex).Tag > 0 Then
                mHistoryPunch = New cPunch
                ' Loads the clicked row's punch from storage, so the edit box shows its stored
                ' details rather than the grid text.
                mHistoryPunch = mHistoryPunch.GetPunch(CInt(Me.dtgRegister.Rows(e.RowIndex).Tag))
            End If
            If Not mHistoryPunch Is Nothing Then

                Me.txtAlterDetails.Text = mHistoryPunch.Details
                Me.grpAlter.Visible = True
                Me.grpAlter.Enabled = True
            Else
                Me.txtAlterDetails.Text = ""
                Me.grpAlter.Enabled = False
            End If
        Catch ex As Exception
            Me.ErrorDb()
        End Try
    End Sub

    Private Sub btnAlterDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterDetails.Click

        If mHistoryPunch Is Nothing Then Exit Sub
        Try

            mHistoryPunch.Details = Me.txtAlterDetails.Text

            mHistoryPunch.AlterPunch(Nothing)
        Catch ex As Exception
            MsgBox("Erreur survenue. La modification demandée n'a pas pu être apportée. Message: " + ex.Message, MsgBoxStyle.Critical, "Erreur")
        End Try
        ' Reloads the grid whether or not the save worked. ShowHistory disables the edit group
        ' again, so another row must be clicked before the next edit.
        Me.ShowHistory()

    End Sub

    Private Sub txtPsw_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMat.KeyUp, txtPsw.KeyUp
        ' Enter in either the badge or the password box submits the login.
        If e.KeyCode = Keys.Enter Then btnValidate_Click(sender, Nothing)
    End Sub

    Private Sub txtMat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMat.TextChanged
        ' Any change to the badge, including the value restored from the registry at load, clears
        ' the password.
        Me.txtPsw.Text = ""
    End Sub

    Private Sub cmbCustomers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCustomers.SelectedIndexChanged
        ' Acts only on changes made by the user. Selections set by code while the combo has no
        ' focus do not reload projects.
        If Me.cmbCustomers.Focused Then
            Dim tmpID As Integer = mCustomerID
            If Me.cmbCustomers.SelectedIndex < 0 Then
                mCustomerID = -1
            Else
                mCustomerID = mCustomerList.Item(Me.cmbCustomers.SelectedIndex).ID
            End If

            ' The project list and tree are rebuilt only when the filter actually changed. A
            ' cleared selection gives -1, which lists every active project.
            If Not tmpID = mCustomerID Then
                treProjectContent.Nodes.Clear()
                LoadProjects()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the customer filter and reloads every active project.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        Me.cmbCustomers.SelectedIndex = -1
        mCustomerID = -1
        treProjectContent.Nodes.Clear()
        LoadProjects()
    End Sub
End Class
