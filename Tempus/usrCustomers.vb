''' <summary>
''' Edits one customer record and lists that customer's projects inside a user control. A customer
''' reaches the form through the CustomerID property or the search dialog. Both paths load the
''' record into mCustomerInfo and then copy its fields into the text boxes. Save copies the boxes
''' back and switches to a blank record. The heading lives in mTitle and is drawn only by
''' picTitle_Paint, so each change to it is followed by a refresh, and a parent handling LoadProject
''' can read the public ProjectID that the project grid sets.
''' </summary>
Public Class usrCustomers

    Public Event LoadProject()

    ''' <summary>
    ''' Rebuilt on each Find click; its CloseCtl event is wired by hand in btnFind_Click.
    ''' </summary>
    Private WithEvents lCtl As New usrFind
    Private lFrm As New Form
    Private mTitle As String = "Gestion des clients"
    Private mID As Integer
    Private mCustomerInfo As New hCustomers
    Private mProjectList As New List(Of cProject)

    ''' <summary>
    ''' 0 means no project is selected, -1 asks for a new project, and a positive value is a chosen
    ''' project.
    ''' </summary>
    Private mProjectID As Integer
    Private mCustomerID As Integer


    Public Property ProjectID() As Integer
        Get
            Return mProjectID
        End Get
        Set(ByVal value As Integer)
            mProjectID = value
        End Set
    End Property

    Public Property CustomerID() As Integer
        Get
            Return mCustomerID
        End Get
        Set(ByVal value As Integer)
            ' Setting the ID also reloads and redisplays the record; with -1 the boxes are cleared
            ' whatever was loaded.
            mCustomerID = value
            LoadCustomer(mCustomerID)
        End Set
    End Property

    Private Sub picTitle_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint

        Dim oTools As New cTools

        oTools.DrawText(e, _
                        mTitle, _
                        1, _
                        5, _
                        "Arial", _
                        22, _
                        Brushes.White, _
                        FontStyle.Bold Or FontStyle.Italic)

    End Sub

    Private Sub usrCustomers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub


    ''' <summary>
    ''' Leaves mCustomerID unchanged, so the clear-or-fill choice in FillFormFromCustomerInfo still
    ''' follows the previous ID.
    ''' </summary>
    Public Sub LoadCustomer(ByVal ID As Integer)
        mCustomerInfo.LoadCustomerInfo(ID)
        FillFormFromCustomerInfo()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim FieldOk As Boolean = True

        Me.lblError.Visible = False

        ' FieldOk ends True only when every TextBox directly inside grpInfo is empty; one
        ' non-empty box lets the save go ahead.
        For Each oCtl In Me.grpInfo.Controls
            If TypeOf oCtl Is TextBox And oCtl.text <> "" Then
                FieldOk = False
            End If
        Next

        If FieldOk Then
            Me.lblError.Visible = True
        Else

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
            mCustomerInfo.Info_Country = txtClientCountry.Text
            mCustomerInfo.SaveCustomerInfo()

            ' After saving, the form switches to a fresh record, and the title is set after the
            ' fill so it overrides the one the fill chose.
            mCustomerInfo = New hCustomers
            FillFormFromCustomerInfo()
            mTitle = "Nouveau client "
            picTitle.Refresh()
        End If

    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click

        ' Unhooks and disposes the previous search control before building a new one, so an old
        ' instance cannot call CloseCustomerFinder again.
        If lCtl IsNot Nothing Then
            RemoveHandler lCtl.CloseCtl, AddressOf CloseCustomerFinder
            lCtl.Dispose()
        End If
        lCtl = New usrFind
        AddHandler lCtl.CloseCtl, AddressOf CloseCustomerFinder
        lCtl.Table = "hCustomers"
        lCtl.Title = "Rechercher un client"

        lFrm.Controls.Clear()
        lFrm.Controls.Add(lCtl)
        lFrm.Width = lCtl.Width
        lFrm.Height = lCtl.Height

        ' ShowDialog blocks until CloseCustomerFinder closes the host form.
        lFrm.ShowDialog()

    End Sub

    Public Sub CloseCustomerFinder()

        lFrm.Close()
        ' A SelectedID of zero or less keeps the current record. The field is set directly rather
        ' than through CustomerID, so the record is loaded only once.
        If lCtl.SelectedID > 0 Then
            mCustomerID = lCtl.SelectedID
            mCustomerInfo.LoadCustomerInfo(lCtl.SelectedID)
            FillFormFromCustomerInfo()
        End If
    End Sub

    Private Sub FillFormFromCustomerInfo()

        ' Branches on mCustomerID, not on mCustomerInfo. -1 clears every box and replaces the
        ' record, and any other ID copies whatever mCustomerInfo holds, even a fresh instance.
        If mCustomerID = -1 Then
            mCustomerInfo = New hCustomers
            txtClientAddress.Text = ""
            txtClientResp.Text = ""
            txtClientEmail.Text = ""
            txtClientExt.Text = ""
            txtClientFax.Text = ""
            txtClientName.Text = ""
            txtClientPhone.Text = ""
            txtClientState.Text = ""
            txtClientTown.Text = ""
            txtClientCountry.Text = ""
            txtClientPostalCode.Text = ""
            txtAs.Text = ""
            mTitle = "Nouveau Client"
        Else
            txtClientAddress.Text = mCustomerInfo.Info_Address
            txtClientResp.Text = mCustomerInfo.Info_Contact
            txtClientEmail.Text = mCustomerInfo.Info_Email
            txtClientExt.Text = mCustomerInfo.Info_Ext
            txtClientFax.Text = mCustomerInfo.Info_Fax
            txtClientName.Text = mCustomerInfo.Info_Name
            txtClientPhone.Text = mCustomerInfo.Info_Phone
            txtClientState.Text = mCustomerInfo.Info_State
            txtClientTown.Text = mCustomerInfo.Info_Town
            txtClientCountry.Text = mCustomerInfo.Info_Country
            txtClientPostalCode.Text = mCustomerInfo.Info_Zip
            ' txtAs starts with the contact name and is the text that btnPrintAS passes to the
            ' label print.
            txtAs.Text = mCustomerInfo.Info_Contact
            mTitle = "Gestion du client : " & mCustomerInfo.Info_Name
        End If

        picTitle.Refresh()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' mCustomerID is left as is, so the boxes show the fresh object's values instead of being
        ' cleared by the -1 branch.
        mCustomerInfo = New hCustomers
        FillFormFromCustomerInfo()
        mTitle = "Nouveau client "
        picTitle.Refresh()
    End Sub

    Private Sub btnShowProjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowProjects.Click
        Dim oProject As New cProject
        Dim oProjectStatus As cProject.ProjectActive

        If Me.chkActiveProjects.Checked Then
            oProjectStatus = cProject.ProjectActive.Active
        Else
            oProjectStatus = cProject.ProjectActive.Both
        End If

        mProjectList = oProject.GetListProjects(oProjectStatus, _
                                                   mCustomerInfo.ID)

        dtgProjects.Rows.Clear()
        ' Resetting to 0 keeps Open inactive until a row is clicked, unless the list holds a
        ' single project, which is selected below.
        Me.ProjectID = 0

        Dim oPunch As New cPunch

        For Each oProjectInfo As cProject In mProjectList

            Dim oProjectHistory As New List(Of cPunch)

            ' Gets punch history from a fixed start date up to now, with the project ID given for
            ' both ID arguments. GetFirstIn then takes its date from that history for the third
            ' column.
            oProjectHistory = oPunch.GetProjectHistory(New Date(1980, 1, 1), _
                                                       Now, _
                                                       oProjectInfo.ID, _
                                                       oProjectInfo.ID, _
                                                       Nothing)

            dtgProjects.Rows.Add()
            dtgProjects.Rows(dtgProjects.Rows.Count - 1).Cells(0).Value = oProjectInfo.JobNumber
            dtgProjects.Rows(dtgProjects.Rows.Count - 1).Cells(1).Value = oProjectInfo.Title
            dtgProjects.Rows(dtgProjects.Rows.Count - 1).Cells(2).Value = oProjectInfo.GetFirstIn(oProjectInfo.ID, oProjectHistory).ToShortDateString
            ' The Tag keeps the project ID so that dtgProjects_CellClick can match a row back to
            ' mProjectList.
            dtgProjects.Rows(dtgProjects.Rows.Count - 1).Tag = oProjectInfo.ID

            If mProjectList.Count = 1 Then
                Me.ProjectID = oProjectInfo.ID
            End If

        Next

    End Sub

    Private Sub dtgProjects_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgProjects.CellClick

        ' Header clicks report a row index of -1.
        If e.RowIndex < 0 Then Exit Sub

        For Each oProjectInfo As cProject In mProjectList
            ' Tag is an Object, so this comparison with the Integer ID is late-bound. A row whose
            ' ID is not in mProjectList leaves ProjectID unchanged.
            If oProjectInfo.ID = dtgProjects.Rows(e.RowIndex).Tag Then
                Me.ProjectID = oProjectInfo.ID
            End If
        Next

    End Sub


    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' Only a positive ID raises the event, so a handler never sees 0 from this button.
        If ProjectID > 0 Then
            RaiseEvent LoadProject()
        End If
    End Sub

    Private Sub btnNewProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewProject.Click
        ' The event carries no data, so ProjectID is set to -1 first for any handler that reads
        ' it.
        ProjectID = -1
        RaiseEvent LoadProject()
    End Sub

    Private Sub btnPrintShipping811_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintShipping811.Click
        ' Passes Nothing for both arguments, where btnPrintAS passes the txtAs text as the first.
        mCustomerInfo.PrintShippingLabel(Nothing, Nothing)

    End Sub


    Private Sub btnPrintAS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAS.Click
        mCustomerInfo.PrintShippingLabel(Me.txtAs.Text, Nothing)

    End Sub

    Private Sub picTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTitle.Click

    End Sub
End Class
