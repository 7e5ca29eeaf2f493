' Runs a manual time-entry panel that records work punches (in and out times) for an employee,
' optionally against a customer and a project. The load handler fills the employee, customer and
' project combo boxes, and each combo index matches the position in its backing list, which later
' code relies on. Picking a project rebuilds a tree of its sub-levels, where checking or selecting
' a leaf node replaces the shared mProject. btnCommit_Click reads the date fields, mProject and
' the customer choice into the shared mpunch and saves it once, plus once per additional day
' requested.
Imports Elrovo.DLL

Public Class usrManualTimeEntry

    Private mListEmp As New List(Of cEmployee)
    Private mCustomerList As New List(Of hCustomers)
    Private mProjectList As New List(Of cProject)
    ''' <summary>
    ''' Project the punch is saved against; a fresh instance with an ID of zero or less is saved as
    ''' "no project".
    ''' </summary>
    Private mProject As New cProject
    ''' <summary>
    ''' Reused for every save: btnCommit_Click resets its ID and overwrites its fields each time,
    ''' and ShowProjectExpandedInTreeView reads its ProjectID.
    ''' </summary>
    Private mpunch As New cPunch
    ''' <summary>
    ''' Tag of the node last checked in the tree, held until MouseUp applies it; -1 means nothing is
    ''' pending.
    ''' </summary>
    Private mCheckedID As Integer = -1

    Private Sub picTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint

        Dim mTools As New cTools
        mTools.DrawText(e, "Validation manuelle de temps", 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold Or FontStyle.Italic)

    End Sub

    ''' <summary>
    ''' Each combo entry reads "First Last {Badge}", and its index equals the employee's position in
    ''' mListEmp.
    ''' </summary>
    Private Sub LoadEmployees()
        Dim mEmployee As New cEmployee

        mListEmp = mEmployee.LoadEmployees(True, True, True, String.Empty, String.Empty)

        cmbEmployee.Items.Clear()

        For Each mEmployee In mListEmp
            cmbEmployee.Items.Add(mEmployee.FirstName & " " & mEmployee.LastName & " {" & mEmployee.Badge & "}")
        Next
    End Sub

    Private Sub LoadCustomers()
        Dim mCustomers As New hCustomers

        'Récupération de la liste des clients
        mCustomerList = mCustomers.GetList

        cmbCustomers.Items.Clear()

        For Each mCustomers In mCustomerList
            cmbCustomers.Items.Add(mCustomers.Info_Name)
        Next
    End Sub

    ''' <summary>
    ''' Entries read "#JobNumber  /Title"; cmbProjects_SelectedIndexChanged maps the selected index
    ''' back to mProjectList.
    ''' </summary>
    Private Sub LoadProjects()
        Dim mCompany As New cProject

        mProjectList = mCompany.GetListProjects(cProject.ProjectActive.Active, False)

        cmbProjects.Items.Clear()

        For Each mProj As cProject In mProjectList
            cmbProjects.Items.Add("#" & mProj.JobNumber & "  /" & mProj.Title)
        Next
    End Sub

    Private Sub usrManualTimeEntry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LoadCustomers()
        LoadEmployees()
        LoadProjects()

        'Gestion des icones dans les treeview
        Dim mLevelIconIndex As New cProjectType
        treProjectContent.ImageList = mLevelIconIndex.GetImageList

    End Sub

    ''' <summary>
    ''' Fills both dates with today, giving a default 08:00 to 12:00 entry.
    ''' </summary>
    Private Sub btnToday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnToday.Click
        txtInYear.Text = Now.Year.ToString
        txtInMonth.Text = Now.Month.ToString
        txtInDay.Text = Now.Day.ToString
        txtInHH.Text = "08"
        txtInMM.Text = "00"
        txtInSS.Text = "00"

        txtOutYear.Text = Now.Year.ToString
        txtOutMonth.Text = Now.Month.ToString
        txtOutDay.Text = Now.Day.ToString
        txtOutHH.Text = "12"
        txtOutMM.Text = "00"
        txtOutSS.Text = "00"
    End Sub

    Private Sub btnCommit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCommit.Click
        Dim mDate As DateTime
        Dim mName As String = String.Empty
        Dim mRenName As String = String.Empty
        Dim mDays As Integer = 0

        Dim mAddDays As Integer = 0
        ' Non-numeric or empty text leaves mAddDays at 0, so only one punch is saved.
        Integer.TryParse(txtAddDays.Text, mAddDays)

        txtOutHH.BackColor = Color.White
        txtOutHH.ForeColor = Color.Black

        txtOutMM.BackColor = Color.White
        txtOutMM.ForeColor = Color.Black

        ' Caps the batch at seven days: one base punch plus up to six copies.
        If mAddDays > 6 Then
            MsgBox("Vous ne pouvez pas inscrire plus de 7 jours à la fois, soit 6 jours additionnels.", MsgBoxStyle.Exclamation, "Inscription manuelle")
            Return
        End If

        'Prise en note dans la BD
        Try

            mpunch.ID = -1

            ' With no employee selected, SelectedIndex is -1 and Item throws; the Catch below
            ' shows the message and nothing is saved.
            mpunch.EmployeeID = mListEmp.Item(cmbEmployee.SelectedIndex).ID

            ' The text fields are converted to integers implicitly; empty or invalid text, or an
            ' impossible date, throws into the Catch.
            mDate = New DateTime(txtInYear.Text, txtInMonth.Text, txtInDay.Text, txtInHH.Text, txtInMM.Text, txtInSS.Text)
            mpunch.TimeIN = mDate

            mDate = New DateTime(txtOutYear.Text, txtOutMonth.Text, txtOutDay.Text, txtOutHH.Text, txtOutMM.Text, txtOutSS.Text)
            mpunch.TimeOUT = mDate

            'Contrôle de cohérence de l'heure de sortie
            If mpunch.TimeIN <= mpunch.TimeOUT = False Then
                txtOutHH.BackColor = Color.Red
                txtOutHH.ForeColor = Color.White

                txtOutMM.BackColor = Color.Red
                txtOutMM.ForeColor = Color.White

                MsgBox("L'heure d'entrée ne peut pas être supérieure à l'heure de sortie", MsgBoxStyle.Critical, "Erreur")

                Return
            End If


            ' Without a chosen project, both project IDs are stored as 0; otherwise the master ID
            ' is looked up from the project.
            If mProject.ID <= 0 Then
                mpunch.ProjectID = 0
                mpunch.ProjectMasterID = 0
            Else
                mpunch.ProjectID = mProject.ID
                mpunch.ProjectMasterID = mProject.GetMasterID(mProject.ID)
            End If

            mpunch.BilledYN = chkBilled.Checked
            mpunch.PaidYN = chkPaid.Checked
            mpunch.Details = txtDetails.Text

            If cmbCustomers.SelectedIndex >= 0 Then
                mpunch.CustomerID = mCustomerList.Item(cmbCustomers.SelectedIndex).ID
                mName = mCustomerList.Item(cmbCustomers.SelectedIndex).Info_Name
            Else
                mpunch.CustomerID = 0
            End If

            ' Looks up the project's customer name for the warning below; if several entries
            ' match, the last one wins.
            For Each mCustom As hCustomers In mCustomerList
                If mCustom.ID = mProject.CustomerID Then
                    mRenName = mCustom.Info_Name
                End If
            Next

            'Contrôle de cohésion
            If mpunch.CustomerID <> mProject.CustomerID And mProject.CustomerID > 0 Then
                Dim mDlg As MsgBoxResult = _
                MsgBox("Le client inscrit au projet (" & mRenName & ") et le client sélectionné manuellement (" & mName & ") ne concordent pas." & vbCrLf & vbCrLf & _
                        "Voulez-vous continuer malgré l'incohérence?", _
                        MsgBoxStyle.Question Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel, "Modification")
                ' Returns without saving on No or Cancel; any other answer goes on to save.
                If mDlg = MsgBoxResult.No Or mDlg = MsgBoxResult.Cancel Then
                    Return
                End If
            End If

            mpunch.AlterPunch(mpunch)

            'Boucle d'ajout
            While mDays < mAddDays

                mDays = mDays + 1

                mpunch.TimeIN = mpunch.TimeIN.AddDays(1)
                mpunch.TimeOUT = mpunch.TimeOUT.AddDays(1)

                mpunch.AlterPunch(mpunch)

            End While

            ' Reached only after every save succeeds; btnAdd must enable the group again before
            ' the next entry.
            grpAlter.Enabled = False

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Erreur")
        End Try
    End Sub

    Private Sub treProjectContent_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treProjectContent.AfterCheck
        mCheckedID = e.Node.Tag
    End Sub

    ''' <summary>
    ''' Selecting a node works like checking it: a matching leaf becomes the only checked node and
    ''' its project is loaded.
    ''' </summary>
    Private Sub treProjectContent_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treProjectContent.AfterSelect
        Dim mID As Integer = -1
        UnCheck(treProjectContent.Nodes, e.Node.Tag, mID)

        If mID > 0 Then
            mProject = mProject.GetProject(mID)
        End If
    End Sub

    ''' <summary>
    ''' Walks the tree recursively and, under each parent, checks the child whose Tag equals ID when
    ''' it has no children, setting GotID, and unchecks every other child. Top-level nodes are never
    ''' examined themselves, and any exception stops the walk silently.
    ''' </summary>
    Private Overloads Function UnCheck(ByVal uTreeNode As TreeNodeCollection, ByVal ID As Integer, ByRef GotID As Integer) As Boolean

        Try
            For Each mNode As TreeNode In uTreeNode
                If mNode.Nodes.Count > 0 Then
                    For Each mSubNode As TreeNode In mNode.Nodes
                        If mSubNode.Tag = ID And mSubNode.Nodes.Count = 0 Then
                            GotID = ID
                            mSubNode.Checked = True
                        Else
                            mSubNode.Checked = False
                        End If
                    Next
                End If
                UnCheck(mNode.Nodes, ID, GotID)
            Next
        Catch ex As Exception
        End Try
    End Function

    Private Sub cmbEmployee_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbEmployee.SelectedIndexChanged
    End Sub

    Private Sub cmbProjects_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProjects.SelectedIndexChanged
        Dim mProjectType As List(Of cProjectType)
        Dim mLevels As cProjectType

        ' The Enabled flag is cleared while the tree is rebuilt, and the handler exits at once
        ' while it is cleared.
        If cmbProjects.Enabled = False Then
            Exit Sub
        End If

        mProjectType = New List(Of cProjectType)
        mLevels = New cProjectType
        ' Sub-levels of the selected project's type are used for node generation and icons.
        mProjectType = mLevels.GetLevels(mProjectList.Item(cmbProjects.SelectedIndex).ProjectTypeID)

        cmbProjects.Enabled = False

        For Each mProjet In mProjectList

            ' Finds the project whose list position matches the selected entry's position, which
            ' holds because LoadProjects fills both in the same order.
            For Each Item In cmbProjects.Items
                If mProjectList.IndexOf(mProjet) = cmbProjects.Items.IndexOf(Item) _
                And cmbProjects.SelectedItem = Item Then
                    mProject = mProject.GetProject(mProjet.ID)
                    ShowProjectExpandedInTreeView(mProject, mProjectType)
                End If
            Next
        Next

        cmbProjects.Enabled = True


        'Réinitialisation de Client associé
        cmbCustomers.SelectedIndex = -1

        For Each mCust As hCustomers In mCustomerList
            If mCust.ID = mProject.CustomerID Then
                cmbCustomers.SelectedIndex = mCustomerList.IndexOf(mCust)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Root title, tag and icon come from mProject and the child nodes from uProject; the callers
    ''' pass mProject as uProject.
    ''' </summary>
    Private Sub ShowProjectExpandedInTreeView(ByVal uProject As cProject, ByVal ListLevels As List(Of cProjectType))

        Dim ParentNode As New TreeNode
        Dim mNodeSchem As New TreeNode

        ParentNode.Text = mProject.Title
        ParentNode.Tag = mProject.ID

        mProject.GenerateNodes(mNodeSchem, uProject, ListLevels)

        'Affichage
        treProjectContent.Nodes.Clear()

        ' Level indexes ListLevels directly, so it must be a valid position in the list returned
        ' by GetLevels.
        ParentNode.ImageIndex = ListLevels.Item(mProject.Level).IconIndex
        ParentNode.SelectedImageIndex = ParentNode.ImageIndex

        For Each mNode As TreeNode In mNodeSchem.Nodes
            ParentNode.Nodes.Add(mNode)
        Next

        ' Pre-checks any node tagged with the current punch's project ID before the root is added
        ' to the tree.
        SearchNodesAndChecked(ParentNode, mpunch.ProjectID)

        treProjectContent.Nodes.Add(ParentNode)

        treProjectContent.ExpandAll()
    End Sub

    ''' <summary>
    ''' Checks each node in the subtree whose Tag equals ID and unchecks the rest, recursing into
    ''' every child so the whole depth is visited.
    ''' </summary>
    Private Sub SearchNodesAndChecked(ByRef Node As TreeNode, ByVal ID As Integer)
        Dim mNode As TreeNode

        For Each mNode In Node.Nodes
            If mNode.Tag = ID Then
                mNode.Checked = True
            Else
                mNode.Checked = False
            End If

            If Node.Nodes.Count > 0 Then
                SearchNodesAndChecked(mNode, ID)
            End If
        Next

    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        grpAlter.Enabled = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        grpAlter.Enabled = False
    End Sub

    ''' <summary>
    ''' Applies the check recorded by AfterCheck once the mouse is released, keeping at most one
    ''' checked leaf.
    ''' </summary>
    Private Sub treProjectContent_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles treProjectContent.MouseUp

        If mCheckedID = -1 Then
            Exit Sub
        End If

        Dim mID As Integer = -1

        UnCheck(treProjectContent.Nodes, mCheckedID, mID)

        If mID > 0 Then
            mProject = mProject.GetProject(mID)
        End If

        ' Reset after UnCheck, since each Checked assignment it makes can raise AfterCheck again
        ' and overwrite mCheckedID.
        mCheckedID = -1

    End Sub

    ''' <summary>
    ''' Selects the employee with this ID in the combo, using the shared list order; with no match,
    ''' the selection is left unchanged.
    ''' </summary>
    Public Sub SetNewEmployee(ByVal ID As Integer)
        For Each mEmp As cEmployee In mListEmp
            If mEmp.ID = ID Then
                cmbEmployee.SelectedIndex = mListEmp.IndexOf(mEmp)
            End If
        Next
    End Sub

    Private Sub btnSelectByBadge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelectByBadge.Click
    End Sub

    Private Overloads Sub txtInDay_KeyPress(ByVal sender As TextBox, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInDay.KeyPress

      
    End Sub

    ''' <summary>
    ''' Shared by all twelve date and time fields: it strips separators, recomputes the total and
    ''' lets the keypad decimal key move to the next field.
    ''' </summary>
    Private Sub txtInMonth_KeyUp(ByVal sender As TextBox, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInDay.KeyUp, txtInHH.KeyUp, txtInMM.KeyUp, txtInMonth.KeyUp, txtInSS.KeyUp, txtInYear.KeyUp, txtOutDay.KeyUp, txtOutHH.KeyUp, txtOutMM.KeyUp, txtOutMonth.KeyUp, txtOutSS.KeyUp, txtOutYear.KeyUp

        Dim mDateInc As DateTime
        Dim mDateOut As DateTime
        Dim mCalcul As TimeSpan

        ' Removes ".", " ", ":" and "-" so that typed separators don't break the integer
        ' conversions below.
        sender.Text = sender.Text.Replace(".", String.Empty).Replace(" ", String.Empty).Replace(":", String.Empty).Replace("-", String.Empty)

        Application.DoEvents()

        Try
            mDateOut = New DateTime(txtOutYear.Text, txtOutMonth.Text, txtOutDay.Text, txtOutHH.Text, txtOutMM.Text, txtOutSS.Text)
            mDateInc = New DateTime(txtInYear.Text, txtInMonth.Text, txtInDay.Text, txtInHH.Text, txtInMM.Text, txtInSS.Text)
            ' Whole days are folded into hours: 1 day 2 hours 5 minutes shows "=26:05", and 08:00
            ' to 12:30 shows "=4:30".
            mCalcul = New TimeSpan(mDateOut.Ticks - mDateInc.Ticks)
            lblTotalTime.Text = "=" & (mCalcul.Days * 24 + mCalcul.Hours).ToString & ":" & mCalcul.Minutes.ToString.PadLeft(2, "0")
        Catch ex As Exception
            ' Any incomplete or invalid field blanks the total instead of raising an error.
            lblTotalTime.Text = ""
        End Try

        'Passage manuel du curseur
        If e.KeyData = Keys.Decimal Then
            'Déplacement/ sauter au champ de texte suivant
            For Each mControl As Control In grpAlter.Controls
                If TypeOf mControl Is TextBox Then
                    If mControl.TabIndex = sender.TabIndex + 1 Then
                        mControl.Focus()
                        Exit For
                    End If
                End If
            Next
        End If

    End Sub

  

    Private Sub txtInHH_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInHH.TextChanged

    End Sub



    
    Private Overloads Sub txtInDay_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInDay.KeyPress, txtInHH.KeyPress, txtInMM.KeyPress, txtInMonth.KeyPress, txtInSS.KeyPress, txtInYear.KeyPress, txtOutDay.KeyPress, txtOutHH.KeyPress, txtOutMM.KeyPress, txtOutMonth.KeyPress, txtOutSS.KeyPress, txtOutYear.KeyPress

    End Sub
End Class
