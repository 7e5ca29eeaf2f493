''' <summary>
''' A tile that shows one project, or a customer slot, inside a flow view. Assigning Project or
''' MasterProject refills the labels through SetProject and redraws the progress bar through
''' AdjustProgressBar. The customer properties go through SetCustomer, which fills the labels only
''' while no master project is set. InProduction recolours the labels. Callers use the FitInSection
''' functions to pick the section this tile belongs in. A double-click raises ShowDetails with the
''' parent project's ID, or the master project's ID if there is no parent.
''' </summary>
Public Class usrFlowProject

    Private mProject As cProject
    Private mMasterProject As cProject
    Private mTerminalID As Integer

    Private mCustomerID As Integer
    Private mCustomerName As String
    Private mDetails As String

    Private mInProduction As Boolean

    ''' <summary>
    ''' Loaded in SetProject from mProject.ParentProject. Once set, it takes priority over the
    ''' master project in the ID that a double-click reports.
    ''' </summary>
    Private mParentProject As Tempus.cProject
    Public Event ShowDetails(ByVal Sender As Object, ByVal ID As Integer)
    Public Property Project() As cProject
        Get
            ' Reading Project while nothing is assigned stores a new empty cProject. After that,
            ' FitInSection and any later AdjustProgressBar call see a non-null project.
            If mProject Is Nothing Then mProject = New cProject
            Return mProject
        End Get
        Set(ByVal value As cProject)
            mProject = value
            SetProject()
            AdjustProgressBar()
        End Set
    End Property
    Public Property MasterProject() As cProject
        Get
            Return mMasterProject
        End Get
        Set(ByVal value As cProject)
            mMasterProject = value
            ' When both projects are set, the bar is drawn from mProject, not from the master.
            SetProject()
            AdjustProgressBar()
        End Set
    End Property
    Public Property InProduction() As Boolean
        Get
            Return mInProduction
        End Get
        Set(ByVal value As Boolean)
            mInProduction = value
            SetProductionStatus()
        End Set
    End Property

    Public Property TerminalID() As Integer
        Get
            Return mTerminalID
        End Get
        Set(ByVal value As Integer)
            mTerminalID = value
        End Set
    End Property
    Public Property CustomerID() As Integer
        Get
            Return mCustomerID
        End Get
        Set(ByVal value As Integer)
            mCustomerID = value
            ' Each customer setter reruns SetCustomer, so the labels reflect whichever value was
            ' set last.
            SetCustomer()
        End Set
    End Property
    Public Property CustomerName() As String
        Get
            Return mCustomerName
        End Get
        Set(ByVal value As String)
            mCustomerName = value
            SetCustomer()
        End Set
    End Property
    Public Property Details() As String
        Get
            Return mDetails
        End Get
        Set(ByVal value As String)
            mDetails = value
            SetCustomer()
        End Set
    End Property

    ''' <summary>
    ''' The job number always comes from the master project. The info text comes from the
    ''' sub-project and its parent, or from mDetails when there is no sub-project.
    ''' </summary>
    Private Sub SetProject()
        If mMasterProject IsNot Nothing Then
            lblJobNumber.Text = mMasterProject.JobNumber
        End If
        If mProject IsNot Nothing Then

            mParentProject = New Tempus.cProject
            ' Replaces the freshly created instance with the parent project looked up by
            ' mProject.ParentProject.
            mParentProject = mParentProject.GetProject(mProject.ParentProject, False)

            ' Two lines: the parent title, then the sub-project title under a tree-corner glyph.
            lblInfo.Text = mParentProject.Title & vbCrLf & "└" & mProject.Title
        End If
        If mProject Is Nothing Then
            lblInfo.Text = mDetails

        End If
    End Sub
    Private Sub SetProductionStatus()
        If mInProduction Then
            lblJobNumber.BackColor = Color.Gold
            lblInfo.BackColor = Color.SteelBlue
        Else
            lblJobNumber.BackColor = Color.LemonChiffon
            lblInfo.BackColor = Color.LightGray
        End If
    End Sub
    Private Sub SetCustomer()
        If mMasterProject Is Nothing Then
            ' A positive customer ID shows the name and details. Zero or a negative ID blanks both
            ' labels.
            If Me.CustomerID > 0 Then
                lblJobNumber.Text = mCustomerName
                lblInfo.Text = mDetails
            Else
                lblJobNumber.Text = ""
                lblInfo.Text = ""
            End If
            ' Without a master project the tile is a customer slot, so the progress label is
            ' hidden.
            lblProgress.Visible = False
        Else
            lblProgress.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Converts required and worked time to decimal hours. The label width is then scaled to the
    ''' fraction of the control width already worked.
    ''' </summary>
    Private Sub AdjustProgressBar()
        Dim aProject As New cProject
        Dim timReq, timReqWorked As Double
        Try
            If mProject IsNot Nothing Then
                ' Seconds are dropped. For example, 1 day 2 h 30 min gives 24 + 2 + 0.5 = 26.5
                ' hours.
                timReq = (mProject.TimeReq.Days * 24 + mProject.TimeReq.Hours) + (mProject.TimeReq.Minutes / 60)
                timReqWorked = (mProject.TimeWorked.Days * 24 + mProject.TimeWorked.Hours) + (mProject.TimeWorked.Minutes / 60)
                aProject = mProject
            ElseIf mMasterProject IsNot Nothing Then
                timReq = (mMasterProject.TimeReq.Days * 24 + mMasterProject.TimeReq.Hours) + (mMasterProject.TimeReq.Minutes / 60)
                timReqWorked = (mMasterProject.TimeWorked.Days * 24 + mMasterProject.TimeWorked.Hours) + (mMasterProject.TimeWorked.Minutes / 60)
                aProject = mMasterProject
            Else
                ' With neither project set, these placeholder values give 1 %.
                timReq = 100
                timReqWorked = 1
            End If
            ' VB's And evaluates both sides. For example, 30 h worked against 26.5 h required is
            ' about 113 %, which gives a full-width red bar reading "Retard".
            If timReqWorked * 100 / timReq > 100 And aProject.TimeReq.TotalMinutes > 0 Then
                lblProgress.Width = Me.Width
                lblProgress.Text = "Retard"
                lblProgress.BackColor = Color.Red
                lblProgress.ForeColor = Color.White
            ElseIf aProject.TimeReq.TotalMinutes > 0 Then
                ' For example, a 200 px wide control with 13.25 of 26.5 h worked gives a 100 px
                ' bar labelled "50 %".
                lblProgress.Width = timReqWorked * Me.Width / timReq
                lblProgress.Text = CInt(timReqWorked * 100 / timReq).ToString & " %"
                ' Green marks progress of a sub-project; gray marks progress of a master project.
                If mProject IsNot Nothing Then
                    lblProgress.BackColor = Color.LimeGreen
                    lblProgress.ForeColor = Color.White
                Else
                    lblProgress.BackColor = Color.Gray
                    lblProgress.ForeColor = Color.White

                End If
            Else
                ' With no required time there is no ratio, so the bar spans the full width and
                ' shows the worked time as text.
                lblProgress.Width = Me.Width
                lblProgress.Text = aProject.TimeWorkedToString
                lblProgress.BackColor = Color.White
                lblProgress.ForeColor = Color.Black
            End If
            aProject = Nothing
        Catch ex As Exception
            ' Any failure collapses the bar to zero width instead of propagating.
            lblProgress.Width = 0
        End Try
    End Sub

    ''' <summary>
    ''' True only when this tile's project title is in the section's title list and, if
    ''' ForceTerminal is requested, the section's forced terminal matches TerminalID. Because And
    ''' and Or evaluate both sides, Section.ForceTerminal must be non-null even when ForceTerminal
    ''' is False.
    ''' </summary>
    Public Function FitInSection(ByVal Section As usrFlowSection, ByVal ForceTerminal As Boolean) As Boolean

        ' if project exists    
        If mProject Is Nothing Then Return False
        ' Check if the titles
        If Section.ListTitle.Contains(mProject.Title) And (Section.ForceTerminal.ID = TerminalID Or Not ForceTerminal) Then
            Return True
        Else
            Return False
        End If

    End Function
    Public Function FitInSectionWithTerminal(ByVal section As usrFlowSection) As Boolean
        ' user forct and good terminal
        If section.ForceTerminal.ID = Me.mTerminalID And section.ForceTerminal.ID > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub usrFlowProject_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        ' Each click moves the tile 25 px left, with no lower bound.
        Me.Left = Me.Left - 25
    End Sub

    Private Sub usrFlowProject_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblInfo.MouseDoubleClick, lblJobNumber.MouseDoubleClick, Me.MouseDoubleClick
        ' If neither a parent nor a master project is set, no event is raised.
        If mParentProject Is Nothing Then
            If mMasterProject IsNot Nothing Then RaiseEvent ShowDetails(Me, Me.mMasterProject.ID)
        Else
            RaiseEvent ShowDetails(Me, mParentProject.ID)
        End If
    End Sub

    Private Sub lblInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.Click

    End Sub

    Private Sub usrFlowProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
