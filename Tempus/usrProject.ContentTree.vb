' A project editing control: setting ProjectID resets the time options to automatic and loads that
' project, and the Load handler fills the image list, employees and project types, plus customer
' fields if a customer ID was preset. Selecting a tree node loads that child project into the
' element panel and switches to modify mode. The add button prepares a new child one level below
' the last selected node. mChildProject, mProjectLevel and mTask carry the current element between
' these handlers.
Partial Public Class usrProject
    Inherits System.Windows.Forms.UserControl

    Public Event DoRefresh As DoRefreshEventHandler
    Public Property ProjectID() As Integer
        Get
            Return mProjectID
        End Get
        Set(ByVal value As Integer)
            mProjectID = value
            ' Time options are reset to automatic before SelectProject runs, so choices made for
            ' the previous project do not carry over.
            optTimeAuto.Checked = True
            optTimeTrigged.Checked = False
            chkTimeOnOnly.Checked = False
            SelectProject(value, Nothing)
        End Set
    End Property
    Public Property CustomerID() As Integer
        Get
            Return mCustomerID
        End Get
        Set(ByVal value As Integer)
            ' The value is only stored here and is read in the Load handler, so it must be set
            ' before the control loads for customer info to be prefilled.
            mCustomerID = value
        End Set
    End Property
    Private Sub picTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim mt As New cTools
        ' -1 marks a new, unsaved project, so the title avoids reading mProject's fields.
        If mProjectID = -1 Then
            mt.DrawText(e, "Nouveau projet", 1.0F, 5.0F, "Arial", 22, System.Drawing.Brushes.White, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        Else
            mt.DrawText(e, "Projet: " & mProject.Title & " [" & mProject.JobNumber & "]", 1.0F, 5.0F, "Arial", 22, System.Drawing.Brushes.White, System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic)
        End If
    End Sub
    Private Sub usrProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mImageList = mProjectType.GetImageList
        TabControl.ImageList = mImageList
        mEmployees = New cEmployee().LoadEmployees(True)
        LoadProjectTypes()
        ' Only a positive customer ID triggers loading and filling customer info; zero or negative
        ' leaves the form blank.
        If mCustomerID > 0 Then
            mProject.CustomerID = mCustomerID
            mCustomerInfo.LoadCustomerInfo(mCustomerID)
            FillFormFromCustomerInfo()
        End If
    End Sub
    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        ' AddNew tells later code that the element panel describes a new child, not the selected
        ' one.
        mTask = Task.AddNew
        UsrTimeReq.Value = Nothing
        txtTimeWorked.Text = ""
        txtDetails.Text = ""
        txtElementTitle.Text = "Nouveau"
        txtElementTitle.SelectionStart = 0
        txtElementTitle.SelectionLength = txtElementTitle.Text.Length
        txtElementTitle.Focus()
        mChildProject = New cProject
        ' The child sits one level below mProjectLevel, the level of the last selected node; e.g.
        ' selected level 1 gives a child at level 2 with mProjectLevels(2)'s icon.
        mChildProject.Level = mProjectLevel + 1
        mChildProject.ProjectTypeID = mProject.ProjectTypeID
        picIcon.Image = mImageList.Images(mProjectLevels(mChildProject.Level).IconIndex)
        ListHeritances()
    End Sub
    Private Sub cboTypeProject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeProject.SelectedIndexChanged
        ' The combo index is mapped to mListLevels by position, so both lists must stay in the
        ' same order.
        mLevelID = mListLevels(cboTypeProject.SelectedIndex).LevelID
        btnCreateProject.Enabled = True
    End Sub
    Private Sub treProjectContent_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles treProjectContent.AfterSelect
        ' This instance only serves to call GetProject, whose result replaces it.
        mChildProject = New cProject
        mChildProject = mChildProject.GetProject(CInt(treProjectContent.SelectedNode.Tag), True)
        dtpElementStart.Value = mChildProject.TimeStart
        dtpElementEnd.Value = mChildProject.DateRequired
        Dim ChildLvlTitle As String = mProjectType.GetChildLevelName(mLevelID, mProject.GetLevel(CInt(treProjectContent.SelectedNode.Tag)))
        ' An empty child level name means the selected level has no sub-level, so the add button
        ' is hidden and the Level + 1 lookups are skipped.
        If ChildLvlTitle = "" Then
            btnAddItem.Visible = False
        Else
            btnAddItem.Text = "Ajouter " & ChildLvlTitle
            btnAddItem.Visible = True
            btnAddItem.Enabled = True
            btnDelete.Enabled = True
            btnAddItem.ImageIndex = mProjectLevels(mChildProject.Level + 1).IconIndex
            grpHeritances.Text = mProjectLevels(mChildProject.Level + 1).NamePlurial & "(Sous-dérivés)"
            btnDefault.Text = "Générer les " & mProjectLevels(mChildProject.Level + 1).NamePlurial
        End If
        picIcon.Image = mImageList.Images(mProjectLevels(mChildProject.Level).IconIndex)
        btnDelete.Text = "Supprimer '" & mChildProject.Title & "'"
        btnDelete.ImageIndex = mProjectLevels(mChildProject.Level).IconIndex
        txtElementTitle.Text = mChildProject.Title
        grpElement.Text = mProjectLevels(mChildProject.Level).Name
        UsrTimeReq.Value = mChildProject.TimeReq
        txtTimeWorked.Text = mChildProject.TimeWorkedToString
        mSelectedProjectID = mChildProject.ID
        txtDetails.Text = mChildProject.Details
        chkElementCompleted.Checked = mChildProject.Completed
        ' Keeping the selected node's level here makes a following add create its child one level
        ' below.
        mProjectLevel = mChildProject.Level
        txtProductionOrder.Text = mChildProject.ProductionOrder.ToString
        ListHeritances()
        ' Modify mode means edits apply to the selected node, and default generation stays off
        ' while a node is selected.
        mTask = Task.Modify
        btnDefault.Enabled = False
        grpElement.Enabled = True
    End Sub
End Class
