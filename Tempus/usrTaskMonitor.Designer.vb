<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrTaskMonitor
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrTaskMonitor))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dtgProject = New System.Windows.Forms.DataGridView()
        Me.Description = New System.Windows.Forms.DataGridViewImageColumn()
        Me.État = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Avancement = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Assignations = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Priority = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReqDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Started = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ended = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeWorked = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeReq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ActionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuAddSubProject = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AppliquerLÉtatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripElementDONE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripElementShipped = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AfficherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterCompleteALL = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterCompleteOnly = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterCompleteNOT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FilterInProduction = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterProductionALL = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.FilterEmployees = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnalyserLeTempsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfficherLeGraphiqueTemporelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropriétésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlProjectProperties = New System.Windows.Forms.Panel()
        Me.lblProdOrder = New System.Windows.Forms.Label()
        Me.txtProdOrder = New System.Windows.Forms.TextBox()
        Me.imgCloseProperties = New System.Windows.Forms.PictureBox()
        Me.grpHeritances = New System.Windows.Forms.GroupBox()
        Me.cklDefault = New System.Windows.Forms.ListView()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.btnSaveProject = New System.Windows.Forms.Button()
        Me.lblTitleProperties = New System.Windows.Forms.Label()
        Me.UsrTimeReq = New Elrovo.DLL.usrTimeSpan()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtElementDetails = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpElementEnd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpElementStart = New System.Windows.Forms.DateTimePicker()
        Me.txtElementTitle = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkToday = New System.Windows.Forms.CheckBox()
        Me.pnlTagInfo = New System.Windows.Forms.Panel()
        Me.lblTagInfo = New System.Windows.Forms.Label()
        Me.lblGraphicTemp = New System.Windows.Forms.Label()
        Me.chkMonitorSpanAuto = New System.Windows.Forms.CheckBox()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.dtpMonitorStart = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpMonitorEnd = New System.Windows.Forms.DateTimePicker()
        Me.chkFullSpan = New System.Windows.Forms.CheckBox()
        Me.dtgMonitor = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.prtGridview = New System.Drawing.Printing.PrintDocument()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.dtgProject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlProjectProperties.SuspendLayout()
        CType(Me.imgCloseProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpHeritances.SuspendLayout()
        Me.pnlTagInfo.SuspendLayout()
        CType(Me.dtgMonitor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtgProject
        '
        Me.dtgProject.AllowUserToAddRows = False
        Me.dtgProject.AllowUserToDeleteRows = False
        Me.dtgProject.AllowUserToResizeColumns = False
        Me.dtgProject.AllowUserToResizeRows = False
        Me.dtgProject.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgProject.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dtgProject.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Sunken]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgProject.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgProject.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dtgProject.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Description, Me.État, Me.Avancement, Me.Assignations, Me.Priority, Me.ReqDate, Me.Started, Me.Ended, Me.TimeWorked, Me.TimeReq})
        Me.dtgProject.ContextMenuStrip = Me.ContextMenuStrip1
        Me.dtgProject.Location = New System.Drawing.Point(-1, 1)
        Me.dtgProject.Name = "dtgProject"
        Me.dtgProject.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgProject.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dtgProject.RowHeadersVisible = False
        Me.dtgProject.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dtgProject.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgProject.Size = New System.Drawing.Size(747, 325)
        Me.dtgProject.TabIndex = 0
        '
        'Description
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.NullValue = CType(resources.GetObject("DataGridViewCellStyle2.NullValue"), Object)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.Description.DefaultCellStyle = DataGridViewCellStyle2
        Me.Description.Frozen = True
        Me.Description.HeaderText = "Description"
        Me.Description.MinimumWidth = 220
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Description.Width = 220
        '
        'État
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.NullValue = CType(resources.GetObject("DataGridViewCellStyle3.NullValue"), Object)
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.État.DefaultCellStyle = DataGridViewCellStyle3
        Me.État.Frozen = True
        Me.État.HeaderText = "État"
        Me.État.MinimumWidth = 65
        Me.État.Name = "État"
        Me.État.ReadOnly = True
        Me.État.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.État.Width = 65
        '
        'Avancement
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.NullValue = CType(resources.GetObject("DataGridViewCellStyle4.NullValue"), Object)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.Avancement.DefaultCellStyle = DataGridViewCellStyle4
        Me.Avancement.Frozen = True
        Me.Avancement.HeaderText = "Avancement"
        Me.Avancement.MinimumWidth = 80
        Me.Avancement.Name = "Avancement"
        Me.Avancement.ReadOnly = True
        Me.Avancement.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Avancement.Width = 80
        '
        'Assignations
        '
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Gray
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Assignations.DefaultCellStyle = DataGridViewCellStyle5
        Me.Assignations.HeaderText = "Assignation(s)"
        Me.Assignations.MinimumWidth = 100
        Me.Assignations.Name = "Assignations"
        Me.Assignations.ReadOnly = True
        Me.Assignations.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Assignations.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Priority
        '
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.Priority.DefaultCellStyle = DataGridViewCellStyle6
        Me.Priority.HeaderText = "Priorité"
        Me.Priority.MinimumWidth = 50
        Me.Priority.Name = "Priority"
        Me.Priority.ReadOnly = True
        Me.Priority.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Priority.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Priority.Width = 50
        '
        'ReqDate
        '
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Gray
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.ReqDate.DefaultCellStyle = DataGridViewCellStyle7
        Me.ReqDate.HeaderText = "Date requise"
        Me.ReqDate.MinimumWidth = 90
        Me.ReqDate.Name = "ReqDate"
        Me.ReqDate.ReadOnly = True
        Me.ReqDate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ReqDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ReqDate.Width = 90
        '
        'Started
        '
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Gray
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Started.DefaultCellStyle = DataGridViewCellStyle8
        Me.Started.HeaderText = "Débuté le"
        Me.Started.MinimumWidth = 95
        Me.Started.Name = "Started"
        Me.Started.ReadOnly = True
        Me.Started.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Started.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Started.Width = 95
        '
        'Ended
        '
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Gray
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.Ended.DefaultCellStyle = DataGridViewCellStyle9
        Me.Ended.HeaderText = "Activité récente"
        Me.Ended.MinimumWidth = 95
        Me.Ended.Name = "Ended"
        Me.Ended.ReadOnly = True
        Me.Ended.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Ended.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Ended.Width = 95
        '
        'TimeWorked
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.TimeWorked.DefaultCellStyle = DataGridViewCellStyle10
        Me.TimeWorked.HeaderText = "Temps effectué"
        Me.TimeWorked.MinimumWidth = 90
        Me.TimeWorked.Name = "TimeWorked"
        Me.TimeWorked.ReadOnly = True
        Me.TimeWorked.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TimeWorked.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TimeWorked.Width = 90
        '
        'TimeReq
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.TimeReq.DefaultCellStyle = DataGridViewCellStyle11
        Me.TimeReq.HeaderText = "Temps requis"
        Me.TimeReq.MinimumWidth = 90
        Me.TimeReq.Name = "TimeReq"
        Me.TimeReq.ReadOnly = True
        Me.TimeReq.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.TimeReq.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TimeReq.Width = 90
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActionsToolStripMenuItem, Me.tsmenuAddSubProject, Me.ToolStripSeparator3, Me.AppliquerLÉtatToolStripMenuItem, Me.ToolStripSeparator2, Me.AfficherToolStripMenuItem, Me.FilterCompleteALL, Me.FilterCompleteOnly, Me.FilterCompleteNOT, Me.ToolStripSeparator1, Me.FilterInProduction, Me.FilterProductionALL, Me.ToolStripSeparator4, Me.FilterEmployees, Me.ToolStripSeparator5, Me.AnalyserLeTempsToolStripMenuItem, Me.AfficherLeGraphiqueTemporelToolStripMenuItem, Me.PropriétésToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(231, 320)
        Me.ContextMenuStrip1.Text = "Filtres"
        '
        'ActionsToolStripMenuItem
        '
        Me.ActionsToolStripMenuItem.BackColor = System.Drawing.Color.Transparent
        Me.ActionsToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActionsToolStripMenuItem.Name = "ActionsToolStripMenuItem"
        Me.ActionsToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ActionsToolStripMenuItem.Text = "Actions"
        '
        'tsmenuAddSubProject
        '
        Me.tsmenuAddSubProject.Name = "tsmenuAddSubProject"
        Me.tsmenuAddSubProject.Size = New System.Drawing.Size(230, 22)
        Me.tsmenuAddSubProject.Text = "Ajouté un dérivé"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(227, 6)
        '
        'AppliquerLÉtatToolStripMenuItem
        '
        Me.AppliquerLÉtatToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.AppliquerLÉtatToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripElementDONE, Me.ToolStripElementShipped})
        Me.AppliquerLÉtatToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AppliquerLÉtatToolStripMenuItem.ForeColor = System.Drawing.Color.Black
        Me.AppliquerLÉtatToolStripMenuItem.Name = "AppliquerLÉtatToolStripMenuItem"
        Me.AppliquerLÉtatToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AppliquerLÉtatToolStripMenuItem.Text = "Appliquer l'État"
        '
        'ToolStripElementDONE
        '
        Me.ToolStripElementDONE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripElementDONE.Image = My.Resources.ResShared.IconProjectCompleted
        Me.ToolStripElementDONE.Name = "ToolStripElementDONE"
        Me.ToolStripElementDONE.Size = New System.Drawing.Size(123, 22)
        Me.ToolStripElementDONE.Text = "Terminé"
        '
        'ToolStripElementShipped
        '
        Me.ToolStripElementShipped.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripElementShipped.Image = My.Resources.ResShared.IconShipped
        Me.ToolStripElementShipped.Name = "ToolStripElementShipped"
        Me.ToolStripElementShipped.Size = New System.Drawing.Size(123, 22)
        Me.ToolStripElementShipped.Text = "Livré"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(227, 6)
        '
        'AfficherToolStripMenuItem
        '
        Me.AfficherToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AfficherToolStripMenuItem.Name = "AfficherToolStripMenuItem"
        Me.AfficherToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AfficherToolStripMenuItem.Text = "Afficher"
        '
        'FilterCompleteALL
        '
        Me.FilterCompleteALL.Checked = True
        Me.FilterCompleteALL.CheckOnClick = True
        Me.FilterCompleteALL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FilterCompleteALL.Name = "FilterCompleteALL"
        Me.FilterCompleteALL.Size = New System.Drawing.Size(230, 22)
        Me.FilterCompleteALL.Text = "Tous"
        '
        'FilterCompleteOnly
        '
        Me.FilterCompleteOnly.CheckOnClick = True
        Me.FilterCompleteOnly.Name = "FilterCompleteOnly"
        Me.FilterCompleteOnly.Size = New System.Drawing.Size(230, 22)
        Me.FilterCompleteOnly.Text = "Complété"
        '
        'FilterCompleteNOT
        '
        Me.FilterCompleteNOT.CheckOnClick = True
        Me.FilterCompleteNOT.Name = "FilterCompleteNOT"
        Me.FilterCompleteNOT.Size = New System.Drawing.Size(230, 22)
        Me.FilterCompleteNOT.Text = "Non-Complété"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(227, 6)
        '
        'FilterInProduction
        '
        Me.FilterInProduction.CheckOnClick = True
        Me.FilterInProduction.Name = "FilterInProduction"
        Me.FilterInProduction.Size = New System.Drawing.Size(230, 22)
        Me.FilterInProduction.Text = "En production (live)"
        '
        'FilterProductionALL
        '
        Me.FilterProductionALL.Checked = True
        Me.FilterProductionALL.CheckOnClick = True
        Me.FilterProductionALL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FilterProductionALL.Name = "FilterProductionALL"
        Me.FilterProductionALL.Size = New System.Drawing.Size(230, 22)
        Me.FilterProductionALL.Text = "Tous"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(227, 6)
        '
        'FilterEmployees
        '
        Me.FilterEmployees.CheckOnClick = True
        Me.FilterEmployees.Name = "FilterEmployees"
        Me.FilterEmployees.Size = New System.Drawing.Size(230, 22)
        Me.FilterEmployees.Text = "Afficher les employés"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(227, 6)
        '
        'AnalyserLeTempsToolStripMenuItem
        '
        Me.AnalyserLeTempsToolStripMenuItem.Image = My.Resources.ResShared.IconProject
        Me.AnalyserLeTempsToolStripMenuItem.Name = "AnalyserLeTempsToolStripMenuItem"
        Me.AnalyserLeTempsToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AnalyserLeTempsToolStripMenuItem.Text = "Analyser le temps"
        '
        'AfficherLeGraphiqueTemporelToolStripMenuItem
        '
        Me.AfficherLeGraphiqueTemporelToolStripMenuItem.Image = My.Resources.ResShared.IconGraph
        Me.AfficherLeGraphiqueTemporelToolStripMenuItem.Name = "AfficherLeGraphiqueTemporelToolStripMenuItem"
        Me.AfficherLeGraphiqueTemporelToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AfficherLeGraphiqueTemporelToolStripMenuItem.Text = "Afficher le graphique temporel"
        '
        'PropriétésToolStripMenuItem
        '
        Me.PropriétésToolStripMenuItem.Image = My.Resources.ResShared.imgProperties
        Me.PropriétésToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.PropriétésToolStripMenuItem.Name = "PropriétésToolStripMenuItem"
        Me.PropriétésToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.PropriétésToolStripMenuItem.Text = "Propriétés"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 56)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlProjectProperties)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dtgProject)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkToday)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlTagInfo)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblGraphicTemp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkMonitorSpanAuto)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnRefresh)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtpMonitorStart)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtpMonitorEnd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkFullSpan)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dtgMonitor)
        Me.SplitContainer1.Size = New System.Drawing.Size(962, 683)
        Me.SplitContainer1.SplitterDistance = 327
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 6
        '
        'pnlProjectProperties
        '
        Me.pnlProjectProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlProjectProperties.AutoScroll = True
        Me.pnlProjectProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProjectProperties.Controls.Add(Me.lblProdOrder)
        Me.pnlProjectProperties.Controls.Add(Me.txtProdOrder)
        Me.pnlProjectProperties.Controls.Add(Me.imgCloseProperties)
        Me.pnlProjectProperties.Controls.Add(Me.grpHeritances)
        Me.pnlProjectProperties.Controls.Add(Me.btnSaveProject)
        Me.pnlProjectProperties.Controls.Add(Me.lblTitleProperties)
        Me.pnlProjectProperties.Controls.Add(Me.UsrTimeReq)
        Me.pnlProjectProperties.Controls.Add(Me.Label6)
        Me.pnlProjectProperties.Controls.Add(Me.txtElementDetails)
        Me.pnlProjectProperties.Controls.Add(Me.Label5)
        Me.pnlProjectProperties.Controls.Add(Me.Label3)
        Me.pnlProjectProperties.Controls.Add(Me.dtpElementEnd)
        Me.pnlProjectProperties.Controls.Add(Me.Label2)
        Me.pnlProjectProperties.Controls.Add(Me.dtpElementStart)
        Me.pnlProjectProperties.Controls.Add(Me.txtElementTitle)
        Me.pnlProjectProperties.Controls.Add(Me.Label1)
        Me.pnlProjectProperties.Location = New System.Drawing.Point(753, 3)
        Me.pnlProjectProperties.Name = "pnlProjectProperties"
        Me.pnlProjectProperties.Size = New System.Drawing.Size(204, 319)
        Me.pnlProjectProperties.TabIndex = 0
        Me.pnlProjectProperties.Visible = False
        '
        'lblProdOrder
        '
        Me.lblProdOrder.AutoSize = True
        Me.lblProdOrder.ForeColor = System.Drawing.Color.Black
        Me.lblProdOrder.Location = New System.Drawing.Point(0, 183)
        Me.lblProdOrder.Name = "lblProdOrder"
        Me.lblProdOrder.Size = New System.Drawing.Size(59, 13)
        Me.lblProdOrder.TabIndex = 33
        Me.lblProdOrder.Text = "Séquence:"
        '
        'txtProdOrder
        '
        Me.txtProdOrder.Location = New System.Drawing.Point(61, 180)
        Me.txtProdOrder.Name = "txtProdOrder"
        Me.txtProdOrder.Size = New System.Drawing.Size(30, 20)
        Me.txtProdOrder.TabIndex = 32
        '
        'imgCloseProperties
        '
        Me.imgCloseProperties.BackColor = System.Drawing.Color.Transparent
        Me.imgCloseProperties.Image = My.Resources.ResShared.imgBtnClose
        Me.imgCloseProperties.Location = New System.Drawing.Point(186, -1)
        Me.imgCloseProperties.Name = "imgCloseProperties"
        Me.imgCloseProperties.Size = New System.Drawing.Size(15, 16)
        Me.imgCloseProperties.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgCloseProperties.TabIndex = 31
        Me.imgCloseProperties.TabStop = False
        '
        'grpHeritances
        '
        Me.grpHeritances.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpHeritances.Controls.Add(Me.cklDefault)
        Me.grpHeritances.Controls.Add(Me.btnDefault)
        Me.grpHeritances.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpHeritances.Location = New System.Drawing.Point(6, 210)
        Me.grpHeritances.Name = "grpHeritances"
        Me.grpHeritances.Size = New System.Drawing.Size(183, 104)
        Me.grpHeritances.TabIndex = 30
        Me.grpHeritances.TabStop = False
        Me.grpHeritances.Text = "Héritances"
        '
        'cklDefault
        '
        Me.cklDefault.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cklDefault.CheckBoxes = True
        Me.cklDefault.Location = New System.Drawing.Point(6, 23)
        Me.cklDefault.Name = "cklDefault"
        Me.cklDefault.Size = New System.Drawing.Size(171, 46)
        Me.cklDefault.TabIndex = 7
        Me.cklDefault.UseCompatibleStateImageBehavior = False
        Me.cklDefault.View = System.Windows.Forms.View.List
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDefault.ForeColor = System.Drawing.Color.Black
        Me.btnDefault.Location = New System.Drawing.Point(37, 75)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(139, 24)
        Me.btnDefault.TabIndex = 12
        Me.btnDefault.Text = "Enregistrer et générer"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'btnSaveProject
        '
        Me.btnSaveProject.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnSaveProject.ForeColor = System.Drawing.Color.Black
        Me.btnSaveProject.Location = New System.Drawing.Point(116, 178)
        Me.btnSaveProject.Name = "btnSaveProject"
        Me.btnSaveProject.Size = New System.Drawing.Size(73, 22)
        Me.btnSaveProject.TabIndex = 29
        Me.btnSaveProject.Text = "Enregistrer"
        Me.btnSaveProject.UseVisualStyleBackColor = True
        '
        'lblTitleProperties
        '
        Me.lblTitleProperties.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblTitleProperties.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitleProperties.ForeColor = System.Drawing.Color.White
        Me.lblTitleProperties.Location = New System.Drawing.Point(0, 0)
        Me.lblTitleProperties.Name = "lblTitleProperties"
        Me.lblTitleProperties.Size = New System.Drawing.Size(202, 16)
        Me.lblTitleProperties.TabIndex = 28
        Me.lblTitleProperties.Text = "Propriétés"
        Me.lblTitleProperties.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsrTimeReq
        '
        Me.UsrTimeReq.Location = New System.Drawing.Point(84, 86)
        Me.UsrTimeReq.Margin = New System.Windows.Forms.Padding(4)
        Me.UsrTimeReq.Name = "UsrTimeReq"
        Me.UsrTimeReq.Size = New System.Drawing.Size(105, 21)
        Me.UsrTimeReq.TabIndex = 27
        Me.UsrTimeReq.Value = System.TimeSpan.Parse("00:00:00")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Temps requis :"
        '
        'txtElementDetails
        '
        Me.txtElementDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtElementDetails.Location = New System.Drawing.Point(44, 109)
        Me.txtElementDetails.Multiline = True
        Me.txtElementDetails.Name = "txtElementDetails"
        Me.txtElementDetails.Size = New System.Drawing.Size(145, 67)
        Me.txtElementDetails.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(1, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Détails :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(1, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Fin :"
        '
        'dtpElementEnd
        '
        Me.dtpElementEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpElementEnd.Location = New System.Drawing.Point(61, 63)
        Me.dtpElementEnd.Name = "dtpElementEnd"
        Me.dtpElementEnd.Size = New System.Drawing.Size(128, 21)
        Me.dtpElementEnd.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(1, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Début :"
        '
        'dtpElementStart
        '
        Me.dtpElementStart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpElementStart.Location = New System.Drawing.Point(61, 40)
        Me.dtpElementStart.Name = "dtpElementStart"
        Me.dtpElementStart.Size = New System.Drawing.Size(128, 21)
        Me.dtpElementStart.TabIndex = 20
        '
        'txtElementTitle
        '
        Me.txtElementTitle.Location = New System.Drawing.Point(43, 18)
        Me.txtElementTitle.Name = "txtElementTitle"
        Me.txtElementTitle.Size = New System.Drawing.Size(146, 20)
        Me.txtElementTitle.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(1, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Titre :"
        '
        'chkToday
        '
        Me.chkToday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkToday.AutoSize = True
        Me.chkToday.Location = New System.Drawing.Point(459, 9)
        Me.chkToday.Name = "chkToday"
        Me.chkToday.Size = New System.Drawing.Size(78, 17)
        Me.chkToday.TabIndex = 34
        Me.chkToday.Text = "Aujourd'hui"
        Me.chkToday.UseVisualStyleBackColor = True
        '
        'pnlTagInfo
        '
        Me.pnlTagInfo.Controls.Add(Me.lblTagInfo)
        Me.pnlTagInfo.Location = New System.Drawing.Point(165, 0)
        Me.pnlTagInfo.Name = "pnlTagInfo"
        Me.pnlTagInfo.Size = New System.Drawing.Size(229, 30)
        Me.pnlTagInfo.TabIndex = 33
        Me.pnlTagInfo.Visible = False
        '
        'lblTagInfo
        '
        Me.lblTagInfo.AutoSize = True
        Me.lblTagInfo.BackColor = System.Drawing.Color.BlueViolet
        Me.lblTagInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTagInfo.ForeColor = System.Drawing.Color.White
        Me.lblTagInfo.Location = New System.Drawing.Point(0, 9)
        Me.lblTagInfo.Name = "lblTagInfo"
        Me.lblTagInfo.Size = New System.Drawing.Size(38, 13)
        Me.lblTagInfo.TabIndex = 0
        Me.lblTagInfo.Text = "Label7"
        '
        'lblGraphicTemp
        '
        Me.lblGraphicTemp.AutoSize = True
        Me.lblGraphicTemp.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphicTemp.ForeColor = System.Drawing.Color.Black
        Me.lblGraphicTemp.Location = New System.Drawing.Point(3, 6)
        Me.lblGraphicTemp.Name = "lblGraphicTemp"
        Me.lblGraphicTemp.Size = New System.Drawing.Size(156, 18)
        Me.lblGraphicTemp.TabIndex = 32
        Me.lblGraphicTemp.Text = "Graphique temporel"
        '
        'chkMonitorSpanAuto
        '
        Me.chkMonitorSpanAuto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMonitorSpanAuto.AutoSize = True
        Me.chkMonitorSpanAuto.Location = New System.Drawing.Point(543, 9)
        Me.chkMonitorSpanAuto.Name = "chkMonitorSpanAuto"
        Me.chkMonitorSpanAuto.Size = New System.Drawing.Size(58, 17)
        Me.chkMonitorSpanAuto.TabIndex = 31
        Me.chkMonitorSpanAuto.Text = "Début:"
        Me.chkMonitorSpanAuto.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.ForeColor = System.Drawing.Color.Black
        Me.btnRefresh.Location = New System.Drawing.Point(892, 5)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(61, 22)
        Me.btnRefresh.TabIndex = 30
        Me.btnRefresh.Text = "Appliquer"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'dtpMonitorStart
        '
        Me.dtpMonitorStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpMonitorStart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMonitorStart.Location = New System.Drawing.Point(607, 6)
        Me.dtpMonitorStart.Name = "dtpMonitorStart"
        Me.dtpMonitorStart.Size = New System.Drawing.Size(120, 21)
        Me.dtpMonitorStart.TabIndex = 25
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(733, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Fin :"
        '
        'dtpMonitorEnd
        '
        Me.dtpMonitorEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpMonitorEnd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpMonitorEnd.Location = New System.Drawing.Point(766, 6)
        Me.dtpMonitorEnd.Name = "dtpMonitorEnd"
        Me.dtpMonitorEnd.Size = New System.Drawing.Size(120, 21)
        Me.dtpMonitorEnd.TabIndex = 21
        '
        'chkFullSpan
        '
        Me.chkFullSpan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFullSpan.AutoSize = True
        Me.chkFullSpan.Location = New System.Drawing.Point(400, 9)
        Me.chkFullSpan.Name = "chkFullSpan"
        Me.chkFullSpan.Size = New System.Drawing.Size(53, 17)
        Me.chkFullSpan.TabIndex = 2
        Me.chkFullSpan.Text = "Zoom"
        Me.chkFullSpan.UseVisualStyleBackColor = True
        '
        'dtgMonitor
        '
        Me.dtgMonitor.AllowUserToAddRows = False
        Me.dtgMonitor.AllowUserToDeleteRows = False
        Me.dtgMonitor.AllowUserToResizeColumns = False
        Me.dtgMonitor.AllowUserToResizeRows = False
        Me.dtgMonitor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgMonitor.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dtgMonitor.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Sunken]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgMonitor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dtgMonitor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dtgMonitor.ColumnHeadersVisible = False
        Me.dtgMonitor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewImageColumn1, Me.DataGridViewImageColumn2, Me.DataGridViewImageColumn3})
        Me.dtgMonitor.Location = New System.Drawing.Point(-1, 32)
        Me.dtgMonitor.Name = "dtgMonitor"
        Me.dtgMonitor.ReadOnly = True
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgMonitor.RowHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dtgMonitor.RowHeadersVisible = False
        Me.dtgMonitor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dtgMonitor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgMonitor.Size = New System.Drawing.Size(962, 318)
        Me.dtgMonitor.TabIndex = 1
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.NullValue = CType(resources.GetObject("DataGridViewCellStyle14.NullValue"), Object)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewImageColumn1.HeaderText = "Description"
        Me.DataGridViewImageColumn1.MinimumWidth = 220
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.Width = 220
        '
        'DataGridViewImageColumn2
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.NullValue = CType(resources.GetObject("DataGridViewCellStyle15.NullValue"), Object)
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewImageColumn2.HeaderText = "État"
        Me.DataGridViewImageColumn2.MinimumWidth = 65
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.Width = 65
        '
        'DataGridViewImageColumn3
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.NullValue = CType(resources.GetObject("DataGridViewCellStyle16.NullValue"), Object)
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(132, Byte), Integer))
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewImageColumn3.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewImageColumn3.HeaderText = "Séquences"
        Me.DataGridViewImageColumn3.MinimumWidth = 650
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        Me.DataGridViewImageColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn3.Width = 650
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(962, 56)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 5
        Me.picTitle.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 300000
        '
        'usrTaskMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrTaskMonitor"
        Me.Size = New System.Drawing.Size(962, 739)
        CType(Me.dtgProject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlProjectProperties.ResumeLayout(False)
        Me.pnlProjectProperties.PerformLayout()
        CType(Me.imgCloseProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpHeritances.ResumeLayout(False)
        Me.pnlTagInfo.ResumeLayout(False)
        Me.pnlTagInfo.PerformLayout()
        CType(Me.dtgMonitor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dtgProject As System.Windows.Forms.DataGridView
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents prtGridview As System.Drawing.Printing.PrintDocument
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents FilterCompleteALL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterCompleteOnly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterCompleteNOT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FilterInProduction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterProductionALL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AfficherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AppliquerLÉtatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmenuAddSubProject As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Description As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents État As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Avancement As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Assignations As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Priority As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReqDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Started As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ended As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeWorked As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeReq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlProjectProperties As System.Windows.Forms.Panel
    Friend WithEvents UsrTimeReq As Elrovo.DLL.usrTimeSpan
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtElementDetails As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpElementEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpElementStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtElementTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTitleProperties As System.Windows.Forms.Label
    Friend WithEvents btnSaveProject As System.Windows.Forms.Button
    Friend WithEvents grpHeritances As System.Windows.Forms.GroupBox
    Friend WithEvents cklDefault As System.Windows.Forms.ListView
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PropriétésToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgCloseProperties As System.Windows.Forms.PictureBox
    Friend WithEvents AnalyserLeTempsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripElementDONE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripElementShipped As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilterEmployees As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dtgMonitor As System.Windows.Forms.DataGridView
    Friend WithEvents chkFullSpan As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dtpMonitorStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpMonitorEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents chkMonitorSpanAuto As System.Windows.Forms.CheckBox
    Friend WithEvents AfficherLeGraphiqueTemporelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblGraphicTemp As System.Windows.Forms.Label
    Friend WithEvents pnlTagInfo As System.Windows.Forms.Panel
    Friend WithEvents lblTagInfo As System.Windows.Forms.Label
    Friend WithEvents chkToday As System.Windows.Forms.CheckBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblProdOrder As System.Windows.Forms.Label
    Friend WithEvents txtProdOrder As System.Windows.Forms.TextBox

End Class
