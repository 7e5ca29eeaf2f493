' Drives the project editor: choosing a type and creating a project, loading a project into the
' form and two trees, editing its child elements and default sub-levels, saving the main record
' with its customer and shipping records, and building HTML analysis reports in new tabs.
' SelectProject is the hub, and most save, delete, cancel and heritance handlers end by calling it
' again, so the trees, fields and enabled group boxes are rebuilt from freshly loaded data. Shared
' fields such as mProject, mChildProject, mProjectLevels, mListLevels and mHeritanceList carry
' state between handlers, so LoadProjectTypes must fill mListLevels before project creation or
' selection reads it. Customer and shipping lookups reuse one finder control and one host form,
' and their close callbacks copy the picked record into the form.
Imports System.Xml.Serialization
Imports System.Drawing.Printing
Imports Tempus.PrintDocument.Project
Imports Tempus.CGlobal

Partial Public Class usrProject
    Inherits System.Windows.Forms.UserControl

#Region "Handles"
    ''' <summary>
    ''' Fills the default-level checklist with the levels one below the current child element, for
    ''' that element's project type. mHeritanceList keeps the full result so btnDefault_Click can
    ''' match checked text back to its cProjectType. Entries with no DefaultLevel stay in the list
    ''' but are not shown, and mProjectLevels must hold an entry at index Level + 1 for the icon
    ''' lookup.
    ''' </summary>
    Private Sub ListHeritances()
        Dim lProject As New cProjectType
        mHeritanceList = lProject.GetDefaultLevels(mChildProject.ProjectTypeID, mChildProject.Level + 1)
        cklDefault.Items.Clear()

        For Each lType As cProjectType In mHeritanceList
            If lType.DefaultLevel Is Nothing = False Then
                cklDefault.Items.Add(lType.DefaultLevel)
                ' The item just added sits at Count - 1, so it gets the icon of the level below
                ' the element.
                cklDefault.Items.Item(cklDefault.Items.Count - 1).ImageIndex = mProjectLevels(mChildProject.Level + 1).IconIndex
            End If
        Next
    End Sub

    Private Sub treProjectContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles treProjectContent.Click

    End Sub
    ''' <summary>
    ''' Starts a new, unsaved project whose ID is -1, the same marker SelectProject treats as no
    ''' stored project. Only the info group is enabled, so the main fields are filled and saved
    ''' before elements can be added.
    ''' </summary>
    Private Sub btnCreateProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateProject.Click
        mProject = New cProject
        mProject.ID = -1
        ' The customer shown (preset from the customer screen) stays the project's own.
        mProject.CustomerID = mCustomerInfo.ID
        grpElement.Enabled = False
        grpProjectContain.Enabled = False
        grpProjectInfo.Enabled = True
        btnCreateProject.Enabled = False
        cboTypeProject.Enabled = False
        ' The combo index is used directly against mListLevels, which LoadProjectTypes filled in
        ' the same order as the combo items; a type must be selected, since index -1 has no entry.
        mProject.ProjectTypeID = mListLevels.Item(cboTypeProject.SelectedIndex).LevelID
    End Sub
#End Region

#Region "Projects"

    ''' <summary>
    ''' Loads every project type into mListLevels and mirrors their names into the type combo, so
    ''' combo index i and mListLevels(i) name the same type; SelectProject and
    ''' btnCreateProject_Click rely on this pairing.
    ''' </summary>
    Private Sub LoadProjectTypes()
        Dim lProject As New cProjectType
        mListLevels = lProject.GetList
        cboTypeProject.Items.Clear()
        For Each LProj As cProjectType In mListLevels
            cboTypeProject.Items.Add(LProj.Name)
        Next
    End Sub

    ''' <summary>
    ''' Resets the form and reloads it for ID. With -1 the form goes to the pick-a-type state, with
    ''' only the type combo and job number button usable. Otherwise it loads the project, rebuilds
    ''' both trees, fills the main, shipping and customer fields, and leaves element editing enabled
    ''' only while mChildProject is set.
    ''' </summary>
    Public Sub SelectProject(ByVal ID As Integer, Optional ByVal Sender As Button = Nothing)
        ClearTextboxes(tabProject)
        ClearTextboxes(TabClient)
        ClearTextboxes(TabShipping)
        ClearTextboxes(grpElement)

        If ID = -1 Then
            cboTypeProject.Enabled = True
            grpElement.Enabled = False
            grpProjectContain.Enabled = False
            grpProjectInfo.Enabled = False
            btnCreateProject.Enabled = False
            treProjectContent.Nodes.Clear()
            treAnlProjectContent.Nodes.Clear()
            btnGetJobNumber.Enabled = True
            tabProjectContent.Enabled = False
            lblProjectNumber.Text = ""
            txtProductionOrder.Text = ""
            chkActive.Checked = True
        Else
            treProjectContent.ImageList = mImageList
            treAnlProjectContent.ImageList = mImageList
            btnAddItem.ImageList = mImageList
            btnDelete.ImageList = mImageList
            cklDefault.SmallImageList = mImageList

            cboTypeProject.Enabled = False
            grpElement.Enabled = True
            grpProjectContain.Enabled = True
            grpProjectInfo.Enabled = True
            btnCreateProject.Enabled = False

            ' On the first tab, or with automatic time chosen, the whole project is loaded and the
            ' analysis date range is reset to its first and last recorded entries; otherwise the
            ' user's range and the on-only filter limit the loaded times.
            If optTimeAuto.Checked = True Or TabControl.SelectedIndex = 0 Then
                mProject = mProject.GetProject(ID, True)
                mProject.SetFirstIn(ID)
                mProject.SetLastIn(ID)
                ' A zero tick count means no entry was found: with no first entry both pickers
                ' show now, and with a first entry but no last one the range runs up to now.
                If mProject.FirstIN.Ticks > 0 Then
                    dtpAnlStart.Value = mProject.FirstIN
                    If mProject.LastIN.Ticks = 0 Then
                        dtpAnlEnd.Value = Now
                    Else
                        dtpAnlEnd.Value = mProject.LastIN
                    End If
                Else
                    dtpAnlEnd.Value = Now
                    dtpAnlStart.Value = Now
                End If
            Else
                mProject = mProject.GetProject(ID, True, dtpAnlStart.Value, dtpAnlEnd.Value, Nothing, chkTimeOnOnly.Checked)
            End If
            picTitle.Refresh()

            ' A negative ID after loading means no project came back for the requested ID; the
            ' form falls back to the empty state and DoRefresh is raised for listeners.
            If mProject.ID < 0 Then
                SelectProject(-1)
                RaiseEvent DoRefresh()
                Exit Sub
            Else

                ' The levels list is indexed by a project's Level to get its icon, and its first
                ' entry becomes mProjectType, which btnGetJobNumber_Click uses.
                mProjectLevels = mProjectType.GetLevels(mProject.ProjectTypeID)
                If mProjectLevels.Count > 0 Then
                    mProjectType = mProjectLevels(0)
                End If

                ' ChildNode is only a scratch root: GenerateNodes fills it and its children are
                ' then moved under ParentNode, which carries the project's title and its ID in
                ' Tag.
                Dim ParentNode, ChildNode As New TreeNode
                Dim NewNode As TreeNode
                ParentNode.Text = mProject.Title
                ParentNode.Tag = mProject.ID
                ParentNode.ImageIndex = mProjectLevels(mProject.Level).IconIndex
                ParentNode.SelectedImageIndex = ParentNode.ImageIndex

                mProject.GenerateNodes(ChildNode, mProject, mProjectLevels)

                treProjectContent.Nodes.Clear()
                treAnlProjectContent.Nodes.Clear()
                For Each NewNode In ChildNode.Nodes
                    ParentNode.Nodes.Add(NewNode)
                Next

                treProjectContent.Nodes.Add(ParentNode)

                ' The analysis tree gets a clone so the two TreeViews do not share nodes; a cloned
                ' node keeps its Tag, so RetrieveCheckedID reads project IDs from it.
                Dim NewAnlNode As New TreeNode
                NewAnlNode = ParentNode.Clone
                treAnlProjectContent.Nodes.Add(NewAnlNode)
                ' Selects the combo entry whose type matches the project so the type is shown,
                ' while the combo stays disabled.
                For Each LLevel As cProjectType In mListLevels
                    If LLevel.LevelID = mProject.ProjectTypeID Then
                        cboTypeProject.SelectedIndex = mListLevels.IndexOf(LLevel)
                    End If
                Next

                txtJobNumber.Text = mProject.JobNumber
                lblProjectNumber.Text = "Projet # : " & mProject.JobNumber
                ' The job-number button is only offered while the project has no number yet.
                If mProject.JobNumber <> "" Then
                    btnGetJobNumber.Enabled = False
                Else
                    btnGetJobNumber.Enabled = True
                End If
                txtAnlJobnumber.Text = mProject.JobNumber
                txtAnlProjectTitle.Text = mProject.Title
                txtTimeReqMain.Text = mProject.TimeReqTostring
                txtTimeWorkedMain.Text = mProject.TimeWorkedToString
                txtProjectTitle.Text = mProject.Title
                txtDetailsMain.Text = mProject.Details
                dtpStartMain.Value = mProject.TimeStart
                dtpEndMain.Value = mProject.DateRequired
                cboTypeProject.Enabled = False

                chkActive.Checked = mProject.Active
                chkCompleted.Checked = mProject.Completed
                chkDelivered.Checked = mProject.Delivered
                txtProductionOrder.Text = mProject.ProductionOrder.ToString
                ' A zero DateDelivered is not pushed to the picker, which then keeps whatever
                ' value it already had.
                If mProject.DateDelivered.Ticks = 0 Then
                Else
                    dtpDelivered.Value = mProject.DateDelivered
                End If

                ' A fresh hShipping is loaded each time so the shipping fields show the record
                ' linked by ShippingID, which btnMainSave_Click later writes back.
                mShippingInfo = New hShipping
                mShippingInfo.LoadShippingInfo(mProject.ShippingID)
                FillFormFromShippingInfo()

                tabProjectContent.Enabled = True

            End If

        End If

        ' The customer comes from mCustomerID only while a customer is preset and the project is
        ' unsaved (ID below 1); a stored project shows its own CustomerID. The fields are filled
        ' after either load.
        mCustomerInfo = New hCustomers
        If mCustomerID > 0 And mProject.ID < 1 Then
            mCustomerInfo.LoadCustomerInfo(mCustomerID)
        Else
            mCustomerInfo.LoadCustomerInfo(mProject.CustomerID)
        End If
        FillFormFromCustomerInfo()
        ' Add and delete stay off until a node is chosen; element editing stays enabled only while
        ' a child element is still held.
        btnAddItem.Enabled = False
        btnDelete.Enabled = False


        If mChildProject Is Nothing = False Then
            grpElement.Enabled = True
        Else
            grpElement.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Copies the shipping record into the shipping tab; btnMainSave_Click copies the same boxes
    ''' back in the other direction.
    ''' </summary>
    Private Sub FillFormFromShippingInfo()
        txtShipAddress.Text = mShippingInfo.Info_Address
        txtShipResp.Text = mShippingInfo.Info_Contact
        txtShipEmail.Text = mShippingInfo.Info_Email
        txtShipExt.Text = mShippingInfo.Info_Ext
        txtShipFax.Text = mShippingInfo.Info_Fax
        txtShipName.Text = mShippingInfo.Info_Name
        txtShipPhone.Text = mShippingInfo.Info_Phone
        txtShipState.Text = mShippingInfo.Info_State
        txtShipTown.Text = mShippingInfo.Info_Town
        txtShipPostalCode.Text = mShippingInfo.Info_Zip
    End Sub
    ''' <summary>
    ''' Copies the customer record into the client tab; btnMainSave_Click copies the same boxes back
    ''' before saving.
    ''' </summary>
    Private Sub FillFormFromCustomerInfo()
        txtClientAddress.Text = mCustomerInfo.Info_Address
        txtClientResp.Text = mCustomerInfo.Info_Contact
        txtClientEmail.Text = mCustomerInfo.Info_Email
        txtClientExt.Text = mCustomerInfo.Info_Ext
        txtClientFax.Text = mCustomerInfo.Info_Fax
        txtClientName.Text = mCustomerInfo.Info_Name
        txtClientPhone.Text = mCustomerInfo.Info_Phone
        txtClientState.Text = mCustomerInfo.Info_State
        txtClientTown.Text = mCustomerInfo.Info_Town
        txtClientPostalCode.Text = mCustomerInfo.Info_Zip
    End Sub

    ''' <summary>
    ''' Blanks only TextBox controls that are direct children of Container; text boxes inside nested
    ''' panels or group boxes, and other control types, keep their values.
    ''' </summary>
    Private Sub ClearTextboxes(ByVal Container As Control)
        For Each Ctl As Control In Container.Controls
            If TypeOf Ctl Is TextBox Then
                Ctl.Text = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the element being edited, then reloads the project so the tree shows the change; the
    ''' element group is disabled last because SelectProject re-enables it while mChildProject is
    ''' still set.
    ''' </summary>
    Private Sub btnSaveProject_Click(ByVal sender As System.Windows.Forms.Button, ByVal e As System.EventArgs) Handles btnSaveProject.Click
        SaveCurrentChildProject()

        SelectProject(mProject.ID, sender)
        treProjectContent.ExpandAll()
        grpElement.Enabled = False
    End Sub
    ''' <summary>
    ''' Copies the element fields into mChildProject and stores it according to mTask: AddNew
    ''' creates a record under mSelectedProjectID inside the current master project and keeps the ID
    ''' SaveProject returns, Modify saves in place, and Delete writes nothing. mChildProject must be
    ''' set before this is called.
    ''' </summary>
    Private Sub SaveCurrentChildProject()
        mChildProject.TimeStart = dtpElementStart.Value
        ' A completed element keeps its stored required time instead of taking the time editor's
        ' value.
        If chkElementCompleted.Checked = False Then
            mChildProject.TimeReq = UsrTimeReq.Value
        End If
        mChildProject.Title = txtElementTitle.Text
        mChildProject.Details = txtDetails.Text
        mChildProject.Completed = chkElementCompleted.Checked
        ' An empty production order is written back as 0 first, so the assignment below receives 0
        ' rather than an empty string.
        If txtProductionOrder.Text = "" Then
            txtProductionOrder.Text = "0"
        End If
        mChildProject.ProductionOrder = txtProductionOrder.Text
        mChildProject.DateDelivered = Now

        If mTask = Task.AddNew Then
            ' ID -1 marks a new record; ParentProject puts it under mSelectedProjectID, and
            ' ProjectMasterID ties it to the top project, whose type it also takes.
            mChildProject.ID = -1
            mChildProject.ParentProject = mSelectedProjectID

            mChildProject.TimeStart = dtpElementStart.Value
            mChildProject.DateRequired = dtpElementEnd.Value
            mChildProject.ProjectTypeID = mProject.ProjectTypeID
            mChildProject.ProjectMasterID = mProject.ID
            mChildProject.ID = mChildProject.SaveProject(mChildProject, True)

        ElseIf mTask = Task.Modify Then
            mChildProject.TimeStart = dtpElementStart.Value

            mChildProject.SaveProject(mChildProject, True)
        ElseIf mTask = Task.Delete Then

        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then deletes the current element (the prompt names its sub-elements
    ''' too) and reloads the project with no element held, which leaves element editing disabled.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim mbClickedButton As MsgBoxResult = MsgBox("Voulez vous supprimer le projet '" & mChildProject.Title & "' et ses sous-dérivés?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, "Suppression")
        If mbClickedButton = MsgBoxResult.Yes Then
            mChildProject.DeleteProject(mChildProject.ID)
            mChildProject = Nothing
            SelectProject(mProject.ID)
        End If
    End Sub

    ''' <summary>
    ''' Applies the checked default sub-levels to the current element. Each checked item is matched
    ''' to its cProjectType by DefaultLevel text; a sub-element already titled that way gets its
    ''' required time recomputed, otherwise the level is collected for creation. New levels are
    ''' generated after the element is saved; when only times changed, the element alone is saved.
    ''' The project is reloaded in every case.
    ''' </summary>
    Private Sub btnDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefault.Click
        Dim mSelectedNode As New List(Of cProjectType)
        Dim Exists As Boolean = False
        Dim modified As Boolean = False

        For Each mDefaultNode In cklDefault.CheckedItems
            For Each lHeritance As cProjectType In mHeritanceList
                If lHeritance.DefaultLevel Is Nothing = False Then
                    If lHeritance.DefaultLevel = mDefaultNode.text Then
                        ' Exists is reset for each matching heritance so one found title does not
                        ' hide later ones.
                        Exists = False
                        For Each lProject In mChildProject.SubProjects
                            If lProject.Title = mDefaultNode.text Then
                                ' Worked example: a 120-minute element with PcTime 25 gives 120 *
                                ' 25 / 100 = 30 minutes, rounded to a whole minute by the Integer
                                ' conversion. When either value is zero the time is cleared, and
                                ' since modified is not set, that case alone triggers no save.
                                If UsrTimeReq.Value.TotalMinutes > 0 And lHeritance.PcTime > 0 Then
                                    lProject.TimeReq = New TimeSpan(0, UsrTimeReq.Value.TotalMinutes * lHeritance.PcTime / 100, 0)
                                    modified = True
                                Else
                                    lProject.TimeReq = New TimeSpan(0, 0, 0)
                                End If
                                Exists = True
                            End If
                        Next
                        If Exists = False Then
                            mSelectedNode.Add(lHeritance)
                        End If
                    End If
                End If
            Next
        Next

        If mSelectedNode.Count > 0 Then
            ' The element is saved before GenerateHeritances builds the new sub-elements from it.
            SaveCurrentChildProject()
            mChildProject.GenerateHeritances(mChildProject, mSelectedNode)
        Else
            If modified = True Then
                SaveCurrentChildProject()
            End If
        End If

        SelectProject(mProject.ID)
        treProjectContent.ExpandAll()

    End Sub

    ''' <summary>
    ''' Saves the main project with its customer and shipping records. Start and required-date
    ''' shifts are measured before the fields are overwritten: moving the start picker from the 1st
    ''' to the 3rd gives a two-day lTimeStart for AlterTimeStart. A stored date of zero ticks
    ''' measures no shift, so a new project is not shifted.
    ''' </summary>
    Private Sub btnMainSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainSave.Click
        Dim lTimeStart As TimeSpan
        Dim lTimeEnd As TimeSpan
        If mProject.TimeStart.Ticks > 0 Then
            lTimeStart = New TimeSpan(dtpStartMain.Value.Ticks - mProject.TimeStart.Ticks)
        End If
        If mProject.DateRequired.Ticks > 0 Then
            lTimeEnd = New TimeSpan(dtpEndMain.Value.Ticks - mProject.DateRequired.Ticks)
        End If
        grpElement.Enabled = True
        grpProjectContain.Enabled = True
        grpProjectInfo.Enabled = True
        btnCreateProject.Enabled = False
        cboTypeProject.Enabled = False

        mProject.JobNumber = txtJobNumber.Text
        lblProjectNumber.Text = mProject.JobNumber
        mProject.Title = txtProjectTitle.Text
        mProject.TimeStart = dtpStartMain.Value
        mProject.DateRequired = dtpEndMain.Value
        mProject.Active = chkActive.Checked
        mProject.Completed = chkCompleted.Checked
        mProject.Delivered = chkDelivered.Checked
        ' Without the delivered check, the stored delivery date is set to the current time.
        If chkDelivered.Checked = True Then
            mProject.DateDelivered = dtpDelivered.Value
        Else
            mProject.DateDelivered = Now
        End If

        mCustomerInfo.Info_Address = txtClientAddress.Text
        mCustomerInfo.Info_Contact = txtClientResp.Text
        mCustomerInfo.Info_Email = txtClientEmail.Text
        mCustomerInfo.Info_Ext = txtClientExt.Text
        mCustomerInfo.Info_Fax = txtClientFax.Text
        mCustomerInfo.Info_Name = txtClientName.Text
        mCustomerInfo.Info_Phone = txtClientPhone.Text
        mCustomerInfo.Info_State = txtClientState.Text
        mCustomerInfo.Info_Town = txtClientTown.Text
        mCustomerInfo.Info_Zip = txtClientPostalCode.Text
        mCustomerInfo.Info_Country = ""

        mShippingInfo.Info_Address = txtShipAddress.Text
        mShippingInfo.Info_Contact = txtShipResp.Text
        mShippingInfo.Info_Email = txtShipEmail.Text
        mShippingInfo.Info_Ext = txtShipExt.Text
        mShippingInfo.Info_Fax = txtShipFax.Text
        mShippingInfo.Info_Name = txtShipName.Text
        mShippingInfo.Info_Phone = txtShipPhone.Text
        mShippingInfo.Info_State = txtShipState.Text
        mShippingInfo.Info_Town = txtShipTown.Text
        mShippingInfo.Info_Zip = txtShipPostalCode.Text

        ' A project with no linked customer or shipping record gets ID -1 on that record before
        ' saving, and the IDs returned by the two saves become the project's links.
        If mProject.CustomerID <= 0 Then
            mCustomerInfo.ID = -1
        End If
        If mProject.ShippingID <= 0 Then
            mShippingInfo.ID = -1
        End If
        mProject.CustomerID = mCustomerInfo.SaveCustomerInfo()
        mProject.ShippingID = mShippingInfo.SaveShippingInfo()


        mProject.Details = txtDetailsMain.Text

        If lTimeStart.Ticks <> 0 Then
            mProject.AlterTimeStart(mProject, lTimeStart)
        End If
        If lTimeEnd.Ticks <> 0 Then
            mProject.AlterDateRequired(mProject, lTimeEnd)
        End If
        ' The project is saved twice: the first save yields its ID, which is copied into
        ' ProjectMasterID so the top project names itself as master, then saved again.
        ' GenerateAnalysis reloads reports through ProjectMasterID.
        mProject.ID = mProject.SaveProject(mProject, chkActive.Checked)

        RaiseEvent DoRefresh()

        mProject.ProjectMasterID = mProject.ID
        mProject.SaveProject(mProject, chkActive.Checked)
        SelectProject(mProject.ID)

    End Sub
    Private Sub grpProjectInfo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpProjectInfo.Enter

    End Sub

#End Region

#Region "FindShipping"

    ''' <summary>
    ''' Replaces the shared finder with a new one bound to the customer table and shows it modally
    ''' in lFrm, sized to the finder; CloseCustomerFinder runs when the finder raises CloseCtl. mCtl
    ''' must already exist, since it is disposed first.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        mCtl.Dispose()
        mCtl = New usrFind
        AddHandler mCtl.CloseCtl, AddressOf CloseCustomerFinder

        mCtl.Table = "hCustomers"
        mCtl.Title = "Rechercher un client"
        lFrm.Controls.Clear()

        lFrm.Controls.Add(mCtl)
        lFrm.Width = mCtl.Width
        lFrm.Height = mCtl.Height

        lFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Closes the host form and, when a positive ID was picked, reloads mCustomerInfo from it and
    ''' refreshes the client fields; the project's CustomerID changes only when btnMainSave_Click
    ''' saves.
    ''' </summary>
    Public Sub CloseCustomerFinder()
        lFrm.Close()
        If mCtl.SelectedID > 0 Then
            mCustomerInfo.LoadCustomerInfo(mCtl.SelectedID)
            FillFormFromCustomerInfo()
        End If
    End Sub
    ''' <summary>
    ''' Same as CloseCustomerFinder, but reloads mShippingInfo and the shipping fields.
    ''' </summary>
    Public Sub CloseShippingFinder()
        lFrm.Close()
        If mCtl.SelectedID > 0 Then
            mShippingInfo.LoadShippingInfo(mCtl.SelectedID)
            FillFormFromShippingInfo()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as btnFind_Click, bound to the shipping table and closed through
    ''' CloseShippingFinder.
    ''' </summary>
    Private Sub btnShFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShFind.Click
        mCtl.Dispose()
        mCtl = New usrFind
        AddHandler mCtl.CloseCtl, AddressOf CloseShippingFinder
        mCtl.Title = "Rechercher un emplacement (Livraison)"
        mCtl.Table = "hShipping"
        lFrm.Controls.Clear()

        lFrm.Controls.Add(mCtl)

        lFrm.Width = mCtl.Width
        lFrm.Height = mCtl.Height

        lFrm.ShowDialog()
    End Sub

#End Region

    Private Sub picTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTitle.Click

    End Sub


    Private Sub tabConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabConfig.Click

    End Sub

    ''' <summary>
    ''' Any check change on a child node, including an uncheck, marks its parent checked; each pass
    ''' of the loop sets the same parent. Setting Checked can raise AfterCheck again for that
    ''' parent, so the check can climb toward the root.
    ''' </summary>
    Private Sub treAnlProjectContent_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treAnlProjectContent.AfterCheck
        If e.Node.Parent Is Nothing = False Then
            For Each NewNode As TreeNode In e.Node.Parent.Nodes
                NewNode.Parent().Checked = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Walks UsingTree depth-first and appends the Tag (project ID) of each checked descendant to
    ''' ListID; UsingTree itself is not tested, so GenerateAnalysis adds the root separately.
    ''' </summary>
    Private Sub RetrieveCheckedID(ByVal UsingTree As TreeNode, ByRef ListID As List(Of Integer))
        For Each lNode As TreeNode In UsingTree.Nodes
            If lNode.Checked = True Then
                ListID.Add(lNode.Tag)
            End If
            If lNode.Nodes.Count > 0 Then
                RetrieveCheckedID(lNode, ListID)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Checks Node itself, and only when it has a parent; a root node is left as it is.
    ''' </summary>
    Private Sub CheckParentNode(ByRef Node As TreeNode)
        If Node.Parent Is Nothing Then
            Exit Sub
        End If
        Node.Checked = True
    End Sub

    ''' <summary>
    ''' Loads the selected analysis node's project, limited to the analysis date range in
    ''' time-triggered mode, and lists each employee with recorded time on it. mEmployeesWithTime is
    ''' filled in the same order as the checklist items, so GenerateAnalysis maps a checked item's
    ''' position back to its employee.
    ''' </summary>
    Private Sub treAnlProjectContent_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treAnlProjectContent.AfterSelect
        Dim lProject As New cProject
        If optTimeTrigged.Checked = True Then
            lProject = lProject.GetProject(treAnlProjectContent.SelectedNode.Tag, True, dtpAnlStart.Value, dtpAnlEnd.Value, Nothing)
        Else

            lProject = lProject.GetProject(treAnlProjectContent.SelectedNode.Tag, True)

        End If

        GroupBox4.Text = treAnlProjectContent.SelectedNode.Text
        cklAnlEmployees.Items.Clear()
        mEmployeesWithTime.Clear()

        For Each NewTime As cEmpTime In lProject.EmployeesDetails
            For Each LEmp As cEmployee In mEmployees
                If LEmp.ID = NewTime.EmployeeID Then
                    cklAnlEmployees.Items.Add(LEmp.FirstName & " " & LEmp.LastName & " (" & NewTime.TimeToString & ")", False)
                    mEmployeesWithTime.Add(LEmp)
                End If
            Next
        Next
    End Sub

    Private Sub btnBasicAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBasicAnalysis.Click
        GenerateAnalysis(False, False)
    End Sub

    ''' <summary>
    ''' Builds a report tab: collects checked project IDs from the analysis tree and checked
    ''' employee IDs, reloads the master project filtered by them (and by date in time-triggered
    ''' mode), and shows cProjectReport's HTML in a WebBrowser with close and print buttons.
    ''' IncludeTimeReq and Cost set the report's IncludeTimeRequired and RealCost.
    ''' </summary>
    Private Sub GenerateAnalysis(ByVal IncludeTimeReq As Boolean, ByVal Cost As Boolean)
        Dim lTabPage As New TabPage(mProject.Title)
        Dim lWebBrowser As New WebBrowser

        Dim btnClose As New Button
        Dim btnPrint As New Button

        With btnClose
            .Height = 35
            .Text = "Fermer"
            .Width = 120
            .Image = My.Resources.ResShared.IconClose
            .TextImageRelation = TextImageRelation.ImageBeforeText
        End With

        With btnPrint
            .Height = 35
            .Text = "Imprimer"
            .Width = 120
            .Image = My.Resources.ResShared.imgPrintSmall
            ' Print sits 5 pixels to the right of Close.
            .Left = btnClose.Left + btnClose.Width + 5
            .TextImageRelation = TextImageRelation.ImageBeforeText
        End With

        Dim LEmployees As New List(Of Integer)
        Dim mNodes As New List(Of Integer)

        RetrieveCheckedID(treAnlProjectContent.Nodes(0), mNodes)
        If treAnlProjectContent.Nodes(0).Checked = True Then
            mNodes.Add(treAnlProjectContent.Nodes(0).Tag)
        End If

        ' With no checked node, Nothing is passed on instead of an empty list.
        If mNodes.Count = 0 Then
            mNodes = Nothing
        End If


        For Each lEmp In cklAnlEmployees.CheckedItems
            ' The checked item's position in the list indexes mEmployeesWithTime, which
            ' AfterSelect filled in the same order.
            LEmployees.Add(mEmployeesWithTime(cklAnlEmployees.Items.IndexOf(lEmp)).ID)
        Next
        Dim lReport As New cProjectReport
        lReport.IncludeTimeRequired = IncludeTimeReq
        lReport.RealCost = Cost

        lTabPage.Controls.Add(btnClose)
        lTabPage.Controls.Add(btnPrint)
        lTabPage.ImageIndex = mProjectLevels(mProject.Level).IconIndex
        AddHandler btnClose.Click, AddressOf CloseTab
        AddHandler btnPrint.Click, AddressOf Print

        lWebBrowser.Top = btnClose.Top + btnClose.Height
        lWebBrowser.ScrollBarsEnabled = True
        lWebBrowser.Height = Me.Height - 180

        If optTimeTrigged.Checked = True Then

            ' The master project is reloaded through ProjectMasterID, so the report covers the
            ' whole project filtered to the chosen nodes and employees, and mProject now holds
            ' this filtered copy.
            mProject = mProject.GetProject(mProject.ProjectMasterID, True, dtpAnlStart.Value, dtpAnlEnd.Value, LEmployees, chkTimeOnOnly.Checked, mNodes)

        Else
            If mNodes Is Nothing = False Then
                mProject = mProject.GetProject(mProject.ProjectMasterID, True, Nothing, Nothing, LEmployees, False, mNodes)
            Else
                mProject = mProject.GetProject(mProject.ProjectMasterID, True, Nothing, Nothing, LEmployees, False, mNodes)
            End If
        End If
        lWebBrowser.DocumentText = lReport.GetHtmlReport(mProject, mProject.ID)
        lWebBrowser.Width = Me.Width - 60
        lWebBrowser.Visible = True
        lTabPage.Controls.Add(lWebBrowser)
        lWebBrowser.ScriptErrorsSuppressed = True
        TabControl.TabPages.Add(lTabPage)
        Application.DoEvents()
        lWebBrowser.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

    End Sub
    ''' <summary>
    ''' Prints from whichever tab is selected, opening the print dialog of each WebBrowser on it
    ''' through a late-bound call; report tabs built by GenerateAnalysis hold one.
    ''' </summary>
    Private Sub Print()
        For Each lCtl In TabControl.SelectedTab.Controls
            If TypeOf lCtl Is WebBrowser Then
                lCtl.ShowPrintDialog()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes the selected tab, which is the report tab whose Close button was clicked.
    ''' </summary>
    Private Sub CloseTab()
        TabControl.TabPages.Remove(TabControl.SelectedTab)
    End Sub


#Region "NewBtns"
    ''' <summary>
    ''' Discards edits by reloading mProjectID into the form.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        SelectProject(mProjectID)
    End Sub

    Private Sub btnGetJobNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetJobNumber.Click
        ' GetNextJobNumber gives the number with the prefix of the project's own type.
        txtJobNumber.Text = mProjectType.GetNextJobNumber(mProject.ProjectTypeID)
        lblProjectNumber.Text = "Projet # : " & txtJobNumber.Text
        ' The button stays off once a number is drawn; SelectProject enables it again only while
        ' the project has no job number.
        btnGetJobNumber.Enabled = False
    End Sub

#End Region

    ''' <summary>
    ''' Full analysis: includes required time, without real cost.
    ''' </summary>
    Private Sub btnPrintProjectReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeneralAnalysis.Click
        GenerateAnalysis(True, False)
    End Sub

    ''' <summary>
    ''' Hands the current project to its own PrintReport.
    ''' </summary>
    Private Sub PrintProjectReport()
        mProject.PrintReport(mProject)
    End Sub
End Class
