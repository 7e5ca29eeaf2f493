' Provides a user control for correcting an employee's punches. It loads employees, active
' projects and customers into lists, shows one employee's punch history for a date range in a
' grid, and lets the user edit, add or delete a punch. Clicking a grid row copies that punch into
' the edit fields, the combo boxes and the project tree, and the tree and combo handlers keep
' mProject pointing at the chosen project. Commit writes mPunch back with AlterPunch, logs the
' time change and reloads. The combo boxes are filled in the same order as mProjectList and
' mCustomerList, so a combo index is also a list index, and mListPunch acts as a cache that
' LoadPunchList fetches only when it is empty.
Option Explicit On


Public Class usrPunchAlter

#Region "Declarations"
    ''' <summary>
    ''' Raised only by the close button, so the host can react when the user leaves the control.
    ''' </summary>
    Event DoneCommit()

    ''' <summary>
    ''' Punches shown in the grid; callers clear it before LoadPunchList so a fresh history is
    ''' fetched.
    ''' </summary>
    Private mListPunch As New List(Of cPunch)
    Private mListEmp As New List(Of cEmployee)

    ''' <summary>
    ''' Punch being edited; replaced by a grid click or by Add, then written back on commit.
    ''' </summary>
    Private mPunch As New cPunch
    Private mProjectList As New List(Of cProject)
    ''' <summary>
    ''' Project that commit stores on the punch; its ID becomes ProjectID and its master ID becomes
    ''' ProjectMasterID.
    ''' </summary>
    Private mProject As New cProject
    Private mCustomerList As New List(Of hCustomers)

    Private mEmployeeID As Integer

    ''' <summary>
    ''' Tag of the last checked tree node, or -1 when no check is pending; AfterCheck sets it and
    ''' MouseUp consumes and resets it.
    ''' </summary>
    Private mCheckedID As Integer = -1

    ''' <summary>
    ''' When True, LoadPunchList hides the filters and selects the first punch automatically.
    ''' </summary>
    Private mIsExternal As Boolean

    ''' <summary>
    ''' May stay Nothing; commit then logs user ID 0.
    ''' </summary>
    Private mUser As cUser

#End Region

#Region "Properties"
    Public Property ListPunch() As List(Of cPunch)
        Get
            Return mListPunch
        End Get
        Set(ByVal value As List(Of cPunch))
            mListPunch = value
            ' Refresh keeps a non-empty assigned list, because LoadPunchList fetches history only
            ' when mListPunch is empty.
            Me.Refresh()
        End Set
    End Property

    Public Property IsExternal() As Boolean
        Get
            Return mIsExternal
        End Get
        Set(ByVal value As Boolean)
            mIsExternal = value
        End Set
    End Property

    Public Property EmployeeID() As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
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

#End Region

#Region "User Control"
    Private Sub picTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim mTools As New cTools
        mTools.DrawText(e, "Corrections", 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold + FontStyle.Italic)
    End Sub

    Private Sub usrPunchAlter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The punch list loads before the dates are set; setting them below raises ValueChanged,
        ' which reloads only when an employee ID is set and nothing is checked.
        Me.Refresh()

        Dim mProjectType As New cProjectType
        treProjectContent.ImageList = mProjectType.GetImageList

        dtpFrom.Value = Now.AddDays(-7)
        dtpTo.Value = Now
    End Sub

    Public Overrides Sub Refresh()
        LoadEmployeeList()
        LoadProjects()
        LoadCustomers()

        LoadPunchList(False)
    End Sub

    Private Sub LoadEmployeeList()
        Dim mEmp As New cEmployee
        Dim i As Integer = 0

        ' The checked list is filled in mListEmp order, so item index equals list index, which
        ' LoadPunchList relies on to map checked items back to employees.
        mListEmp = mEmp.LoadEmployees(False, True, False, "", "")

        lstchkEmployees.Items.Clear()

        For Each Employee In mListEmp
            lstchkEmployees.Items.Add(Employee.FirstName + " " + Employee.LastName + " #" + Employee.Badge)
        Next
    End Sub

    Private Sub LoadProjects()
        Dim mProject As New cProject

        ' Only active projects are listed, so a punch on any other project shows an empty project
        ' column and no combo selection.
        mProjectList = mProject.GetListProjects(cProject.ProjectActive.Active, False)

        cmbProjects.Items.Clear()

        For Each Project In mProjectList
            cmbProjects.Items.Add("#" + Project.JobNumber + " /" + Project.Title)
        Next
    End Sub

    Private Sub LoadCustomers()
        Dim mCustomer As New hCustomers
        mCustomerList = mCustomer.GetList()

        cmbCustomers.Items.Clear()

        For Each Customer In mCustomerList
            cmbCustomers.Items.Add(Customer.Info_Name)
        Next
    End Sub
#End Region

#Region "Show Data"


    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        mListPunch.Clear()
        LoadPunchList(False)
    End Sub


    ''' <summary>
    ''' With UsingContextMenu True the checked list is ignored and mEmployeeID keeps the value the
    ''' caller set.
    ''' </summary>
    Private Sub LoadPunchList(ByVal UsingContextMenu As Boolean)
        Dim Punch As New cPunch

        Dim Project, Customer As String

        Project = String.Empty
        Customer = String.Empty

        If Not UsingContextMenu Then
            ' Each checked item overwrites mEmployeeID, so with several employees checked the last
            ' one in list order is shown.
            For Each [object] In lstchkEmployees.CheckedItems

                For Each _Employee In mListEmp
                    If lstchkEmployees.Items.IndexOf([object]) = mListEmp.IndexOf(_Employee) Then
                        mEmployeeID = _Employee.ID
                        Exit For
                    End If
                Next

            Next
        End If


        For Each _Employee In mListEmp
            If _Employee.ID = mEmployeeID Then
                lblEmployeeName.Text = _Employee.FirstName + " " + _Employee.LastName + "  #" + _Employee.Badge
                Exit For
            End If
        Next

        ' History is fetched only when the cache is empty; otherwise the existing punches are
        ' displayed again.
        If mListPunch.Count = 0 Then
            mListPunch = Punch.GetPunchHistory(mEmployeeID, dtpFrom.Value, dtpTo.Value, 0, Nothing, cPunch.ShowPaidStatus.All)
        End If


        dtgPunchList.Rows.Clear()

        For Each _Punch In mListPunch
            ' Reset per punch so an unmatched project or customer ID shows blank rather than the
            ' previous row's value.
            Project = String.Empty
            Customer = String.Empty

            For Each _Project In mProjectList
                If _Project.ID = _Punch.ProjectMasterID Then
                    Project = "#" + _Project.JobNumber
                    Exit For
                End If
            Next

            For Each _Customer In mCustomerList
                If _Customer.ID = _Punch.CustomerID Then
                    Customer = _Customer.Info_Name
                    Exit For
                End If
            Next

            dtgPunchList.Rows.Add()

            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(0).Value = _Punch.ID
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(1).Value = _Punch.TimeIN
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(2).Value = _Punch.TimeOUT
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(3).Value = Customer
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(4).Value = Project
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(5).Value = _Punch.PaidYN
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(6).Value = _Punch.BilledYN

            ' The row Tag carries the punch ID that CellClick uses to find the punch.
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Tag = _Punch.ID
        Next

        ' The edit area is cleared after every reload, and Delete stays disabled until a row is
        ' picked.
        ClearForm()
        btnDelete.Enabled = False
        If mIsExternal Then
            grpFilters.Visible = False
            pnlGrid.Left = grpFilters.Left
            grpAlter.Left = pnlGrid.Left

            ' Passing Nothing makes the click handler load the first punch in mListPunch instead
            ' of a clicked row.
            dtgPunchList_CellClick(Nothing, Nothing)

        Else
            grpFilters.Visible = True
            ' In normal mode the grid and edit group sit to the right of the filter group.
            pnlGrid.Left = grpFilters.Left + grpFilters.Width + 12
            grpAlter.Left = pnlGrid.Left
        End If
    End Sub

    Private Sub ClearForm()
        ' Only text boxes directly inside grpAlter are cleared.
        For Each Control As Control In grpAlter.Controls
            If TypeOf Control Is TextBox Then
                Control.Text = String.Empty
            End If
        Next

        chkBilled.Checked = False
        chkPaid.Checked = False
        cmbCustomers.SelectedIndex = -1

        ' With Freeze checked the project selection and tree are kept and the edit group stays
        ' enabled, so several punches can receive the same project.
        If Not chkFreeze.Checked Then
            treProjectContent.Nodes.Clear()
            cmbProjects.SelectedIndex = -1

            grpAlter.Enabled = False
        Else
            grpAlter.Enabled = True
        End If
    End Sub

    Private Sub dtgPunchList_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgPunchList.CellClick
        ' A Nothing argument comes from LoadPunchList in external mode; an empty list leaves the
        ' form untouched.
        If e Is Nothing Then
            If mListPunch.Count = 0 Then
                Exit Sub
            End If
            mPunch = mListPunch(0)
        Else
            If e.RowIndex < 0 Then
                Exit Sub
            End If
            ' The row Tag holds the punch ID, so the punch is found even after the grid is sorted.
            Dim RowID As Integer = CInt(dtgPunchList.Rows(e.RowIndex).Tag)
            Dim Found As cPunch = mListPunch.Find(Function(p) p.ID = RowID)
            If Found Is Nothing Then
                Exit Sub
            End If
            mPunch = Found
        End If

        If mPunch IsNot Nothing Then
            btnDelete.Enabled = True
        End If

        'TimeIN
        txtInYear.Text = mPunch.TimeIN.Year.ToString
        txtInMonth.Text = mPunch.TimeIN.Month.ToString
        txtInDay.Text = mPunch.TimeIN.Day.ToString

        txtInHH.Text = mPunch.TimeIN.Hour.ToString
        txtInMM.Text = mPunch.TimeIN.Minute.ToString
        txtInSS.Text = mPunch.TimeIN.Second.ToString


        'TimeOUT
        txtOutYear.Text = mPunch.TimeOUT.Year.ToString
        txtOutMonth.Text = mPunch.TimeOUT.Month.ToString
        txtOutDay.Text = mPunch.TimeOUT.Day.ToString

        txtOutHH.Text = mPunch.TimeOUT.Hour.ToString
        txtOutMM.Text = mPunch.TimeOUT.Minute.ToString
        txtOutSS.Text = mPunch.TimeOUT.Second.ToString

        chkBilled.Checked = mPunch.BilledYN
        chkPaid.Checked = mPunch.PaidYN

        txtDetails.Text = mPunch.Details

        If Not chkFreeze.Checked Then
            ' Disabling the combo makes cmbProjects_SelectedIndexChanged return early, so choosing
            ' the item here does not rebuild the tree or reset the customer; setting index -1
            ' still clears the tree, since that check comes first.
            cmbProjects.Enabled = False

            cmbProjects.SelectedIndex = -1
            For Each Project In mProjectList
                For Each Combo In cmbProjects.Items
                    ' Relies on combo and list order matching: if the punch's ProjectMasterID is
                    ' project 12 at list position 3, combo item 3 is selected.
                    If Project.ID = mPunch.ProjectMasterID And cmbProjects.Items.IndexOf(Combo) = mProjectList.IndexOf(Project) Then
                        cmbProjects.SelectedItem = Combo
                    End If
                Next
            Next
            ' The tree is built from the master project and the levels of its project type.
            mProject = mProject.GetProject(mPunch.ProjectMasterID)

            Dim mListLevels As New List(Of cProjectType)
            Dim mProjectType As New cProjectType

            mListLevels = mProjectType.GetLevels(mProject.ProjectTypeID)
            ShowProjectExpandedInTreeView(mProject, mListLevels)

            'Customer
            cmbCustomers.SelectedIndex = -1

            For Each Customer In mCustomerList
                For Each Combo In cmbCustomers.Items
                    If mPunch.CustomerID = Customer.ID And cmbCustomers.Items.IndexOf(Combo) = mCustomerList.IndexOf(Customer) Then
                        cmbCustomers.SelectedItem = Combo
                    End If
                Next
            Next
            cmbProjects.Enabled = True
            grpAlter.Enabled = True

            ' Only the ID is replaced with the punch's own ProjectID, which can be a sub-level, so
            ' commit stores that level while the other fields stay the master's.
            mProject.ID = mPunch.ProjectID
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the tree with the current project as root and its generated child nodes below it,
    ''' then checks the node matching the punch's ProjectID.
    ''' </summary>
    Private Sub ShowProjectExpandedInTreeView(ByVal uProject As cProject, ByVal ListLevels As List(Of cProjectType))
        Dim mCurrentNode As New TreeNode
        Dim mStepNode As New TreeNode

        mCurrentNode.Text = mProject.Title
        mCurrentNode.Tag = mProject.ID


        ' Returns before the tree is cleared, so an ID of -1 leaves the previous tree on screen.
        If mProject.ID = -1 Then
            Exit Sub
        End If


        mProject.GenerateNodes(mStepNode, uProject, ListLevels)

        treProjectContent.Nodes.Clear()
        ' The root icon comes from the level list entry at the project's Level.
        mCurrentNode.ImageIndex = ListLevels.Item(mProject.Level).IconIndex
        mCurrentNode.SelectedImageIndex = mCurrentNode.ImageIndex

        For Each Node As TreeNode In mStepNode.Nodes
            mCurrentNode.Nodes.Add(Node)
        Next
        SearchNodesAndChecked(mCurrentNode, mPunch.ProjectID)
        treProjectContent.Nodes.Add(mCurrentNode)
        treProjectContent.ExpandAll()
    End Sub

    'Project Check Searching
    Private Sub SearchNodesAndChecked(ByRef Node As TreeNode, ByVal ID As Integer)
        For Each SubNode As TreeNode In Node.Nodes
            ' Each node under Node is checked when its Tag equals ID and unchecked otherwise, so
            ' at most the matching nodes end up checked.
            If SubNode.Tag = ID Then
                SubNode.Checked = True
            Else
                SubNode.Checked = False
            End If

            If Node.Nodes.Count > 0 Then
                Call SearchNodesAndChecked(SubNode, ID)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks the tree so only one leaf stays checked: among the children of each node that has
    ''' children, the leaf whose Tag equals ID is checked and GotID is set, and every other child is
    ''' unchecked. Top-level nodes themselves are not changed, and GotID keeps its input value when
    ''' ID belongs to a node with children. Exceptions are swallowed.
    ''' </summary>
    Private Function UnCheck(ByVal uTreeNode As TreeNodeCollection, ByVal ID As Integer, ByRef GotID As Integer) As Boolean
        Try
            For Each Node As TreeNode In uTreeNode
                If Node.Nodes.Count > 0 Then
                    For Each ChildNode As TreeNode In Node.Nodes
                        ' Only a leaf can match: if ID 40 is a node with its own children, it is
                        ' unchecked and GotID stays -1.
                        If ChildNode.Tag = ID And ChildNode.Nodes.Count = 0 Then
                            GotID = ID
                            ChildNode.Checked = True
                        Else
                            ChildNode.Checked = False
                        End If
                    Next
                End If
                ' Recursion reaches every level, so a leaf deep in the tree is also handled.
                UnCheck(Node.Nodes, ID, GotID)
            Next
        Catch ex As Exception

        End Try
    End Function

#End Region

#Region "Control Project"
    Private Sub treProjectContent_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treProjectContent.AfterCheck
        ' AfterCheck is also raised when code sets Checked, so SearchNodesAndChecked and UnCheck
        ' update this field too.
        mCheckedID = CInt(e.Node.Tag)
    End Sub

    Private Sub treProjectContent_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treProjectContent.AfterSelect
        Dim GotID As Integer = -1

        ' Selecting a node makes it the single checked leaf and, when it is one, loads that
        ' project into mProject.
        UnCheck(treProjectContent.Nodes, CInt(e.Node.Tag), GotID)

        If GotID > 0 Then mProject = mProject.GetProject(GotID)
    End Sub

    Private Sub treProjectContent_BeforeCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treProjectContent.BeforeCheck

    End Sub

    Private Sub cmbProjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProjects.SelectedIndexChanged

        ' Clearing the selection clears the tree even while the combo is disabled.
        If cmbProjects.SelectedIndex = -1 Then
            treProjectContent.Nodes.Clear()
            Exit Sub
        End If

        ' A disabled combo means another handler is setting the selection and has already built
        ' the tree.
        If Not cmbProjects.Enabled Then
            Exit Sub
        End If

        Dim mProjectType As New cProjectType
        Dim mListLevels As New List(Of cProjectType)

        ' Combo index equals list index, so the selected project's type gives the tree levels.
        mListLevels = mProjectType.GetLevels(mProjectList.Item(cmbProjects.SelectedIndex).ProjectTypeID)
        ' Disabled while the tree is built so nested selection changes return at the guard above.
        cmbProjects.Enabled = False
        For Each Project In mProjectList
            For Each Combo In cmbProjects.Items
                If mProjectList.IndexOf(Project) = cmbProjects.Items.IndexOf(Combo) And cmbProjects.SelectedItem = Combo Then
                    mProject = mProject.GetProject(Project.ID)
                    ShowProjectExpandedInTreeView(mProject, mListLevels)
                End If
            Next
        Next
        cmbProjects.Enabled = True

        ' The customer combo follows the project's customer and stays empty when no customer in
        ' the list matches.
        cmbCustomers.SelectedIndex = -1

        For Each Customer In mCustomerList
            If Customer.ID = mProject.CustomerID Then
                cmbCustomers.SelectedIndex = mCustomerList.IndexOf(Customer)
            End If
        Next

    End Sub

#End Region

#Region "Button"

    Private Sub btnCommit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCommit.Click
        Dim TimeStartOLD As DateTime
        Dim TimeFinishOLD As DateTime
        Dim CorrectionLog As New cCorrectionLog
        Dim TimeStart, TimeFinish As DateTime
        Dim CustomerOnProject As String = String.Empty
        Dim CustomerOnComboCustomer As String = String.Empty
        Dim Answer As MsgBoxResult

        ' The original times are copied before the fields overwrite mPunch, for the correction
        ' log.
        TimeStartOLD = New Date(mPunch.TimeIN.Ticks)
        TimeFinishOLD = New Date(mPunch.TimeOUT.Ticks)

        Try
            ' CInt throws on non-numeric text and New Date throws on an invalid date; the catch
            ' below shows the message and nothing is saved, though mPunch may already hold an
            ' edited TimeIN.
            TimeStart = New Date(CInt(txtInYear.Text), CInt(txtInMonth.Text), CInt(txtInDay.Text), CInt(txtInHH.Text), CInt(txtInMM.Text), CInt(txtInSS.Text))
            mPunch.TimeIN = TimeStart


            TimeFinish = New Date(CInt(txtOutYear.Text), CInt(txtOutMonth.Text), CInt(txtOutDay.Text), CInt(txtOutHH.Text), CInt(txtOutMM.Text), CInt(txtOutSS.Text))
            mPunch.TimeOUT = TimeFinish


            ' Zero or negative means no project was chosen, so both project IDs are stored as 0.
            If mProject.ID <= 0 Then
                mPunch.ProjectID = 0
                mPunch.ProjectMasterID = 0
            Else
                mPunch.ProjectID = mProject.ID
                mPunch.ProjectMasterID = mProject.GetMasterID(mProject.ID)
            End If

            mPunch.BilledYN = chkBilled.Checked
            mPunch.PaidYN = chkPaid.Checked
            mPunch.Details = txtDetails.Text


            If cmbCustomers.SelectedIndex >= 0 Then
                ' Combo index equals list index, so the selected position gives the customer.
                mPunch.CustomerID = mCustomerList.Item(cmbCustomers.SelectedIndex).ID
                CustomerOnComboCustomer = mCustomerList.Item(cmbCustomers.SelectedIndex).Info_Name
            Else
                mPunch.CustomerID = 0
            End If

            'On verifie la coherence
            For Each Customer In mCustomerList
                If Customer.ID = mProject.CustomerID Then
                    CustomerOnProject = Customer.Info_Name
                    Exit For
                End If
            Next

            ' Prompts only when the project has a customer: project customer 5 with customer 0 or
            ' 7 chosen asks, while a project customer of 0 never asks.
            If Not mPunch.CustomerID = mProject.CustomerID And mProject.CustomerID > 0 Then
                Answer = MsgBox("Le client inscrit au projet (" + CustomerOnProject + ") et le client sélectionné manuellement (" + CustomerOnComboCustomer + ") ne concordent pas." + vbNewLine + vbNewLine + "Voulez-vous continuer malgré l'incohérence?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, "Modification")
                ' Only Yes continues; mPunch keeps the edited values in memory even when the user
                ' stops here.
                If Answer = MsgBoxResult.No Or Answer = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If


            ' The punch is saved before the log entry is written, so a failed save writes no log.
            mPunch.AlterPunch(mPunch)

            'Log Correction
            CorrectionLog.EmployeeID = mEmployeeID

            If mUser Is Nothing Then
                CorrectionLog.UserID = 0
            Else
                CorrectionLog.UserID = mUser.ID
            End If


            CorrectionLog.LogDate = Now

            ' The log records only the time changes, old and new, not project, customer or flag
            ' edits.
            CorrectionLog.Details = "Original Time IN: " + TimeStartOLD.ToString + " Altered As " + mPunch.TimeIN.ToString + " /// Original Time OUT: " + TimeFinishOLD.ToString + " Altered As " + mPunch.TimeOUT.ToString + " //At: " + Now.ToString

            CorrectionLog.SaveCorrectionLog()

            ' Clearing the cache makes the reload fetch the saved data again.
            mListPunch.Clear()
            LoadPunchList(False)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Erreur")
        End Try

    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim Answer As MsgBoxResult

        Answer = MsgBox("Voulez-vous supprimer la séquence dont le numéro unique est : " + mPunch.ID.ToString, MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Supprimer")

        If Answer = MsgBoxResult.Yes Then
            ' The same deleted punch stays in mPunch until the list reload clears the form.
            mPunch.Delete(mPunch)
            mListPunch.Clear()
            LoadPunchList(False)
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' A new punch needs an employee, which comes from the checked list or SetNewEmployee.
        If mEmployeeID < 1 Then
            MsgBox("Vous devez sélectionner un employé", MsgBoxStyle.Information, "Ajouter")
        Else
            mPunch = New cPunch
            ' A new punch gets ID -1 and the current employee; commit then passes it to AlterPunch
            ' like any edited punch.
            mPunch.ID = -1
            mPunch.EmployeeID = mEmployeeID
            ClearForm()
            grpAlter.Enabled = True

            ' Only year and month are prefilled; the other time fields stay empty, so commit fails
            ' CInt until they are entered.
            txtInYear.Text = Now.Year.ToString
            txtOutYear.Text = Now.Year.ToString

            txtInMonth.Text = Now.Month.ToString
            txtOutMonth.Text = Now.Month.ToString

            btnDelete.Enabled = False
        End If
    End Sub

#End Region

    Private Sub treProjectContent_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treProjectContent.MouseUp

        ' No check happened since the last mouse release.
        If mCheckedID = -1 Then
            Exit Sub
        End If

        Dim ID As Integer

        ID = -1

        ' Makes the checked node the single checked leaf and loads its project when it is one.
        UnCheck(treProjectContent.Nodes, mCheckedID, ID)

        If ID > 0 Then
            mProject = mProject.GetProject(ID)
        End If

        mCheckedID = -1

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        RaiseEvent DoneCommit()
    End Sub

    Private Sub cmbCustomers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCustomers.SelectedIndexChanged

    End Sub

    Private Sub dtgPunchList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgPunchList.CellContentClick

    End Sub

    Private Sub lnkReset_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkReset.LinkClicked
        ' Resetting the combo also clears the tree through cmbProjects_SelectedIndexChanged.
        mProject = New cProject
        cmbProjects.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Lets the host show one employee's punches without the checked list; mEmployeeID is set
    ''' before loading, since LoadPunchList keeps it when called with True.
    ''' </summary>
    Public Sub SetNewEmployee(ByVal EmployeeID As Integer)
        mListPunch.Clear()
        mEmployeeID = EmployeeID

        LoadPunchList(True)
    End Sub

    Private Sub dtpTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTo.ValueChanged, dtpFrom.ValueChanged
        'Refresh Punch List After a DTP VALUE CHANGE
        Try
            ' Reloads only when the employee came from SetNewEmployee, that is with nothing
            ' checked and an ID already set; otherwise the Show button reloads.
            If lstchkEmployees.CheckedItems.Count = 0 And mEmployeeID > 0 Then
                mListPunch.Clear()
                LoadPunchList(True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Erreur")
        End Try

    End Sub

    Private Sub picTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTitle.Click

    End Sub

    Private Sub lnkNoCustomer_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkNoCustomer.LinkClicked
        ' With no customer selected, commit stores customer ID 0.
        cmbCustomers.SelectedIndex = -1
    End Sub

End Class
