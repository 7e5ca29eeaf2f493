<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrPunchAlter
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Projet")
        Me.grpFilters = New System.Windows.Forms.GroupBox
        Me.btnShow = New System.Windows.Forms.Button
        Me.lblEmployee = New System.Windows.Forms.Label
        Me.lblTimeSpan = New System.Windows.Forms.Label
        Me.lstchkEmployees = New System.Windows.Forms.CheckedListBox
        Me.lblTo = New System.Windows.Forms.Label
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.lblFrom = New System.Windows.Forms.Label
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.dtgPunchList = New System.Windows.Forms.DataGridView
        Me.colID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colIN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colOut = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCustomer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colProject = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPaid = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colBilled = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.grpAlter = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblDetails = New System.Windows.Forms.Label
        Me.txtDetails = New System.Windows.Forms.TextBox
        Me.grpProject = New System.Windows.Forms.GroupBox
        Me.lnkReset = New System.Windows.Forms.LinkLabel
        Me.chkFreeze = New System.Windows.Forms.CheckBox
        Me.treProjectContent = New System.Windows.Forms.TreeView
        Me.lblProject = New System.Windows.Forms.Label
        Me.cmbProjects = New System.Windows.Forms.ComboBox
        Me.btnCommit = New System.Windows.Forms.Button
        Me.chkBilled = New System.Windows.Forms.CheckBox
        Me.chkPaid = New System.Windows.Forms.CheckBox
        Me.lblClient = New System.Windows.Forms.Label
        Me.cmbCustomers = New System.Windows.Forms.ComboBox
        Me.lblOut = New System.Windows.Forms.Label
        Me.txtOutSS = New System.Windows.Forms.TextBox
        Me.txtOutMM = New System.Windows.Forms.TextBox
        Me.txtOutHH = New System.Windows.Forms.TextBox
        Me.txtOutDay = New System.Windows.Forms.TextBox
        Me.txtOutMonth = New System.Windows.Forms.TextBox
        Me.txtOutYear = New System.Windows.Forms.TextBox
        Me.lblHeaderTime = New System.Windows.Forms.Label
        Me.lblHeaderDate = New System.Windows.Forms.Label
        Me.lblIn = New System.Windows.Forms.Label
        Me.txtInSS = New System.Windows.Forms.TextBox
        Me.txtInMM = New System.Windows.Forms.TextBox
        Me.txtInHH = New System.Windows.Forms.TextBox
        Me.txtInDay = New System.Windows.Forms.TextBox
        Me.txtInMonth = New System.Windows.Forms.TextBox
        Me.txtInYear = New System.Windows.Forms.TextBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.lblEmployeeName = New System.Windows.Forms.Label
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.lnkNoCustomer = New System.Windows.Forms.LinkLabel
        Me.grpFilters.SuspendLayout()
        CType(Me.dtgPunchList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAlter.SuspendLayout()
        Me.grpProject.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpFilters
        '
        Me.grpFilters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpFilters.Controls.Add(Me.btnShow)
        Me.grpFilters.Controls.Add(Me.lblEmployee)
        Me.grpFilters.Controls.Add(Me.lblTimeSpan)
        Me.grpFilters.Controls.Add(Me.lstchkEmployees)
        Me.grpFilters.Controls.Add(Me.lblTo)
        Me.grpFilters.Controls.Add(Me.dtpTo)
        Me.grpFilters.Controls.Add(Me.lblFrom)
        Me.grpFilters.Controls.Add(Me.dtpFrom)
        Me.grpFilters.Location = New System.Drawing.Point(3, 74)
        Me.grpFilters.Name = "grpFilters"
        Me.grpFilters.Size = New System.Drawing.Size(284, 573)
        Me.grpFilters.TabIndex = 4
        Me.grpFilters.TabStop = False
        Me.grpFilters.Text = "Filtres"
        '
        'btnShow
        '
        Me.btnShow.ForeColor = System.Drawing.Color.Black
        Me.btnShow.Location = New System.Drawing.Point(149, 372)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(112, 24)
        Me.btnShow.TabIndex = 46
        Me.btnShow.Text = "Afficher"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'lblEmployee
        '
        Me.lblEmployee.AutoSize = True
        Me.lblEmployee.ForeColor = System.Drawing.Color.Black
        Me.lblEmployee.Location = New System.Drawing.Point(6, 133)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(58, 13)
        Me.lblEmployee.TabIndex = 45
        Me.lblEmployee.Text = "Employés :"
        '
        'lblTimeSpan
        '
        Me.lblTimeSpan.AutoSize = True
        Me.lblTimeSpan.ForeColor = System.Drawing.Color.Black
        Me.lblTimeSpan.Location = New System.Drawing.Point(6, 28)
        Me.lblTimeSpan.Name = "lblTimeSpan"
        Me.lblTimeSpan.Size = New System.Drawing.Size(49, 13)
        Me.lblTimeSpan.TabIndex = 44
        Me.lblTimeSpan.Text = "Période :"
        '
        'lstchkEmployees
        '
        Me.lstchkEmployees.CheckOnClick = True
        Me.lstchkEmployees.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstchkEmployees.FormattingEnabled = True
        Me.lstchkEmployees.Location = New System.Drawing.Point(70, 133)
        Me.lstchkEmployees.Name = "lstchkEmployees"
        Me.lstchkEmployees.Size = New System.Drawing.Size(191, 220)
        Me.lstchkEmployees.TabIndex = 43
        '
        'lblTo
        '
        Me.lblTo.Enabled = False
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.Color.Black
        Me.lblTo.Location = New System.Drawing.Point(33, 83)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTo.Size = New System.Drawing.Size(31, 23)
        Me.lblTo.TabIndex = 42
        Me.lblTo.Text = "Au:"
        '
        'dtpTo
        '
        Me.dtpTo.Location = New System.Drawing.Point(70, 80)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(156, 20)
        Me.dtpTo.TabIndex = 41
        '
        'lblFrom
        '
        Me.lblFrom.Enabled = False
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColor = System.Drawing.Color.Black
        Me.lblFrom.Location = New System.Drawing.Point(33, 57)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFrom.Size = New System.Drawing.Size(31, 23)
        Me.lblFrom.TabIndex = 40
        Me.lblFrom.Text = "Du:"
        '
        'dtpFrom
        '
        Me.dtpFrom.Location = New System.Drawing.Point(70, 54)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(156, 20)
        Me.dtpFrom.TabIndex = 39
        Me.dtpFrom.Value = New Date(2012, 3, 1, 0, 0, 0, 0)
        '
        'dtgPunchList
        '
        Me.dtgPunchList.AllowUserToAddRows = False
        Me.dtgPunchList.AllowUserToDeleteRows = False
        Me.dtgPunchList.AllowUserToOrderColumns = True
        Me.dtgPunchList.AllowUserToResizeColumns = False
        Me.dtgPunchList.AllowUserToResizeRows = False
        Me.dtgPunchList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgPunchList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgPunchList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colID, Me.colIN, Me.colOut, Me.colCustomer, Me.colProject, Me.colPaid, Me.colBilled})
        Me.dtgPunchList.Location = New System.Drawing.Point(3, 37)
        Me.dtgPunchList.Name = "dtgPunchList"
        Me.dtgPunchList.ReadOnly = True
        Me.dtgPunchList.RowHeadersVisible = False
        Me.dtgPunchList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dtgPunchList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgPunchList.Size = New System.Drawing.Size(603, 198)
        Me.dtgPunchList.TabIndex = 5
        '
        'colID
        '
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.colID.DefaultCellStyle = DataGridViewCellStyle1
        Me.colID.HeaderText = "ID"
        Me.colID.Name = "colID"
        Me.colID.ReadOnly = True
        Me.colID.Width = 50
        '
        'colIN
        '
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.colIN.DefaultCellStyle = DataGridViewCellStyle2
        Me.colIN.HeaderText = "Entrée"
        Me.colIN.Name = "colIN"
        Me.colIN.ReadOnly = True
        Me.colIN.Width = 120
        '
        'colOut
        '
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.colOut.DefaultCellStyle = DataGridViewCellStyle3
        Me.colOut.HeaderText = "Sortie"
        Me.colOut.Name = "colOut"
        Me.colOut.ReadOnly = True
        Me.colOut.Width = 120
        '
        'colCustomer
        '
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.colCustomer.DefaultCellStyle = DataGridViewCellStyle4
        Me.colCustomer.HeaderText = "Client"
        Me.colCustomer.Name = "colCustomer"
        Me.colCustomer.ReadOnly = True
        '
        'colProject
        '
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        Me.colProject.DefaultCellStyle = DataGridViewCellStyle5
        Me.colProject.HeaderText = "Projet"
        Me.colProject.Name = "colProject"
        Me.colProject.ReadOnly = True
        '
        'colPaid
        '
        Me.colPaid.HeaderText = "Traité"
        Me.colPaid.Name = "colPaid"
        Me.colPaid.ReadOnly = True
        Me.colPaid.Width = 48
        '
        'colBilled
        '
        Me.colBilled.HeaderText = "Facturé"
        Me.colBilled.Name = "colBilled"
        Me.colBilled.ReadOnly = True
        Me.colBilled.Width = 48
        '
        'grpAlter
        '
        Me.grpAlter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAlter.Controls.Add(Me.lnkNoCustomer)
        Me.grpAlter.Controls.Add(Me.btnClose)
        Me.grpAlter.Controls.Add(Me.lblDetails)
        Me.grpAlter.Controls.Add(Me.txtDetails)
        Me.grpAlter.Controls.Add(Me.grpProject)
        Me.grpAlter.Controls.Add(Me.btnCommit)
        Me.grpAlter.Controls.Add(Me.chkBilled)
        Me.grpAlter.Controls.Add(Me.chkPaid)
        Me.grpAlter.Controls.Add(Me.lblClient)
        Me.grpAlter.Controls.Add(Me.cmbCustomers)
        Me.grpAlter.Controls.Add(Me.lblOut)
        Me.grpAlter.Controls.Add(Me.txtOutSS)
        Me.grpAlter.Controls.Add(Me.txtOutMM)
        Me.grpAlter.Controls.Add(Me.txtOutHH)
        Me.grpAlter.Controls.Add(Me.txtOutDay)
        Me.grpAlter.Controls.Add(Me.txtOutMonth)
        Me.grpAlter.Controls.Add(Me.txtOutYear)
        Me.grpAlter.Controls.Add(Me.lblHeaderTime)
        Me.grpAlter.Controls.Add(Me.lblHeaderDate)
        Me.grpAlter.Controls.Add(Me.lblIn)
        Me.grpAlter.Controls.Add(Me.txtInSS)
        Me.grpAlter.Controls.Add(Me.txtInMM)
        Me.grpAlter.Controls.Add(Me.txtInHH)
        Me.grpAlter.Controls.Add(Me.txtInDay)
        Me.grpAlter.Controls.Add(Me.txtInMonth)
        Me.grpAlter.Controls.Add(Me.txtInYear)
        Me.grpAlter.Location = New System.Drawing.Point(308, 361)
        Me.grpAlter.Name = "grpAlter"
        Me.grpAlter.Size = New System.Drawing.Size(612, 286)
        Me.grpAlter.TabIndex = 6
        Me.grpAlter.TabStop = False
        Me.grpAlter.Text = "Modification"
        '
        'btnClose
        '
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(355, 256)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(112, 24)
        Me.btnClose.TabIndex = 51
        Me.btnClose.Text = "Fermer"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblDetails
        '
        Me.lblDetails.AutoSize = True
        Me.lblDetails.ForeColor = System.Drawing.Color.Black
        Me.lblDetails.Location = New System.Drawing.Point(9, 88)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(45, 13)
        Me.lblDetails.TabIndex = 50
        Me.lblDetails.Text = "Détails :"
        '
        'txtDetails
        '
        Me.txtDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetails.ForeColor = System.Drawing.Color.Black
        Me.txtDetails.Location = New System.Drawing.Point(60, 85)
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetails.Size = New System.Drawing.Size(238, 73)
        Me.txtDetails.TabIndex = 49
        '
        'grpProject
        '
        Me.grpProject.Controls.Add(Me.lnkReset)
        Me.grpProject.Controls.Add(Me.chkFreeze)
        Me.grpProject.Controls.Add(Me.treProjectContent)
        Me.grpProject.Controls.Add(Me.lblProject)
        Me.grpProject.Controls.Add(Me.cmbProjects)
        Me.grpProject.Location = New System.Drawing.Point(305, 9)
        Me.grpProject.Name = "grpProject"
        Me.grpProject.Size = New System.Drawing.Size(280, 241)
        Me.grpProject.TabIndex = 48
        Me.grpProject.TabStop = False
        Me.grpProject.Text = "Projet"
        '
        'lnkReset
        '
        Me.lnkReset.AutoSize = True
        Me.lnkReset.Location = New System.Drawing.Point(52, 218)
        Me.lnkReset.Name = "lnkReset"
        Me.lnkReset.Size = New System.Drawing.Size(41, 13)
        Me.lnkReset.TabIndex = 24
        Me.lnkReset.TabStop = True
        Me.lnkReset.Text = "Effacer"
        '
        'chkFreeze
        '
        Me.chkFreeze.AutoSize = True
        Me.chkFreeze.Location = New System.Drawing.Point(225, 218)
        Me.chkFreeze.Name = "chkFreeze"
        Me.chkFreeze.Size = New System.Drawing.Size(49, 17)
        Me.chkFreeze.TabIndex = 23
        Me.chkFreeze.Text = "Figer"
        Me.chkFreeze.UseVisualStyleBackColor = True
        '
        'treProjectContent
        '
        Me.treProjectContent.CheckBoxes = True
        Me.treProjectContent.Location = New System.Drawing.Point(55, 49)
        Me.treProjectContent.Name = "treProjectContent"
        TreeNode1.Name = "Noeud0"
        TreeNode1.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode1.Text = "Projet"
        Me.treProjectContent.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.treProjectContent.Size = New System.Drawing.Size(219, 168)
        Me.treProjectContent.TabIndex = 22
        '
        'lblProject
        '
        Me.lblProject.AutoSize = True
        Me.lblProject.ForeColor = System.Drawing.Color.Black
        Me.lblProject.Location = New System.Drawing.Point(8, 27)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(40, 13)
        Me.lblProject.TabIndex = 21
        Me.lblProject.Text = "Projet :"
        '
        'cmbProjects
        '
        Me.cmbProjects.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProjects.ForeColor = System.Drawing.Color.Black
        Me.cmbProjects.FormattingEnabled = True
        Me.cmbProjects.Location = New System.Drawing.Point(55, 23)
        Me.cmbProjects.Name = "cmbProjects"
        Me.cmbProjects.Size = New System.Drawing.Size(219, 21)
        Me.cmbProjects.TabIndex = 20
        '
        'btnCommit
        '
        Me.btnCommit.ForeColor = System.Drawing.Color.Black
        Me.btnCommit.Location = New System.Drawing.Point(473, 256)
        Me.btnCommit.Name = "btnCommit"
        Me.btnCommit.Size = New System.Drawing.Size(112, 24)
        Me.btnCommit.TabIndex = 47
        Me.btnCommit.Text = "Appliquer"
        Me.btnCommit.UseVisualStyleBackColor = True
        '
        'chkBilled
        '
        Me.chkBilled.AutoSize = True
        Me.chkBilled.ForeColor = System.Drawing.Color.Black
        Me.chkBilled.Location = New System.Drawing.Point(60, 215)
        Me.chkBilled.Name = "chkBilled"
        Me.chkBilled.Size = New System.Drawing.Size(62, 17)
        Me.chkBilled.TabIndex = 25
        Me.chkBilled.Text = "Facturé"
        Me.chkBilled.UseVisualStyleBackColor = True
        '
        'chkPaid
        '
        Me.chkPaid.AutoSize = True
        Me.chkPaid.ForeColor = System.Drawing.Color.Black
        Me.chkPaid.Location = New System.Drawing.Point(60, 164)
        Me.chkPaid.Name = "chkPaid"
        Me.chkPaid.Size = New System.Drawing.Size(53, 17)
        Me.chkPaid.TabIndex = 24
        Me.chkPaid.Text = "Traité"
        Me.chkPaid.UseVisualStyleBackColor = True
        '
        'lblClient
        '
        Me.lblClient.AutoSize = True
        Me.lblClient.ForeColor = System.Drawing.Color.Black
        Me.lblClient.Location = New System.Drawing.Point(13, 191)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(39, 13)
        Me.lblClient.TabIndex = 23
        Me.lblClient.Text = "Client :"
        '
        'cmbCustomers
        '
        Me.cmbCustomers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomers.ForeColor = System.Drawing.Color.Black
        Me.cmbCustomers.FormattingEnabled = True
        Me.cmbCustomers.Location = New System.Drawing.Point(60, 187)
        Me.cmbCustomers.Name = "cmbCustomers"
        Me.cmbCustomers.Size = New System.Drawing.Size(238, 21)
        Me.cmbCustomers.TabIndex = 22
        '
        'lblOut
        '
        Me.lblOut.AutoSize = True
        Me.lblOut.ForeColor = System.Drawing.Color.Black
        Me.lblOut.Location = New System.Drawing.Point(8, 62)
        Me.lblOut.Name = "lblOut"
        Me.lblOut.Size = New System.Drawing.Size(40, 13)
        Me.lblOut.TabIndex = 19
        Me.lblOut.Text = "Sortie :"
        '
        'txtOutSS
        '
        Me.txtOutSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutSS.ForeColor = System.Drawing.Color.Black
        Me.txtOutSS.Location = New System.Drawing.Point(267, 58)
        Me.txtOutSS.Name = "txtOutSS"
        Me.txtOutSS.Size = New System.Drawing.Size(31, 21)
        Me.txtOutSS.TabIndex = 18
        Me.txtOutSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutMM
        '
        Me.txtOutMM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutMM.ForeColor = System.Drawing.Color.Black
        Me.txtOutMM.Location = New System.Drawing.Point(230, 58)
        Me.txtOutMM.Name = "txtOutMM"
        Me.txtOutMM.Size = New System.Drawing.Size(31, 21)
        Me.txtOutMM.TabIndex = 17
        Me.txtOutMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutHH
        '
        Me.txtOutHH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutHH.ForeColor = System.Drawing.Color.Black
        Me.txtOutHH.Location = New System.Drawing.Point(193, 58)
        Me.txtOutHH.Name = "txtOutHH"
        Me.txtOutHH.Size = New System.Drawing.Size(31, 21)
        Me.txtOutHH.TabIndex = 16
        Me.txtOutHH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutDay
        '
        Me.txtOutDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutDay.ForeColor = System.Drawing.Color.Black
        Me.txtOutDay.Location = New System.Drawing.Point(147, 58)
        Me.txtOutDay.Name = "txtOutDay"
        Me.txtOutDay.Size = New System.Drawing.Size(31, 21)
        Me.txtOutDay.TabIndex = 15
        Me.txtOutDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutMonth
        '
        Me.txtOutMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutMonth.ForeColor = System.Drawing.Color.Black
        Me.txtOutMonth.Location = New System.Drawing.Point(110, 58)
        Me.txtOutMonth.Name = "txtOutMonth"
        Me.txtOutMonth.Size = New System.Drawing.Size(31, 21)
        Me.txtOutMonth.TabIndex = 14
        Me.txtOutMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutYear
        '
        Me.txtOutYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutYear.ForeColor = System.Drawing.Color.Black
        Me.txtOutYear.Location = New System.Drawing.Point(60, 58)
        Me.txtOutYear.Name = "txtOutYear"
        Me.txtOutYear.Size = New System.Drawing.Size(44, 21)
        Me.txtOutYear.TabIndex = 13
        Me.txtOutYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHeaderTime
        '
        Me.lblHeaderTime.BackColor = System.Drawing.Color.Silver
        Me.lblHeaderTime.ForeColor = System.Drawing.Color.Black
        Me.lblHeaderTime.Location = New System.Drawing.Point(193, 16)
        Me.lblHeaderTime.Name = "lblHeaderTime"
        Me.lblHeaderTime.Size = New System.Drawing.Size(105, 13)
        Me.lblHeaderTime.TabIndex = 12
        Me.lblHeaderTime.Text = "Heure"
        Me.lblHeaderTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHeaderDate
        '
        Me.lblHeaderDate.BackColor = System.Drawing.Color.Silver
        Me.lblHeaderDate.ForeColor = System.Drawing.Color.Black
        Me.lblHeaderDate.Location = New System.Drawing.Point(60, 16)
        Me.lblHeaderDate.Name = "lblHeaderDate"
        Me.lblHeaderDate.Size = New System.Drawing.Size(118, 13)
        Me.lblHeaderDate.TabIndex = 11
        Me.lblHeaderDate.Text = "Date"
        Me.lblHeaderDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIn
        '
        Me.lblIn.AutoSize = True
        Me.lblIn.ForeColor = System.Drawing.Color.Black
        Me.lblIn.Location = New System.Drawing.Point(8, 36)
        Me.lblIn.Name = "lblIn"
        Me.lblIn.Size = New System.Drawing.Size(41, 13)
        Me.lblIn.TabIndex = 10
        Me.lblIn.Text = "Entrée:"
        '
        'txtInSS
        '
        Me.txtInSS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInSS.ForeColor = System.Drawing.Color.Black
        Me.txtInSS.Location = New System.Drawing.Point(267, 32)
        Me.txtInSS.Name = "txtInSS"
        Me.txtInSS.Size = New System.Drawing.Size(31, 21)
        Me.txtInSS.TabIndex = 9
        Me.txtInSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInMM
        '
        Me.txtInMM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInMM.ForeColor = System.Drawing.Color.Black
        Me.txtInMM.Location = New System.Drawing.Point(230, 32)
        Me.txtInMM.Name = "txtInMM"
        Me.txtInMM.Size = New System.Drawing.Size(31, 21)
        Me.txtInMM.TabIndex = 8
        Me.txtInMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInHH
        '
        Me.txtInHH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInHH.ForeColor = System.Drawing.Color.Black
        Me.txtInHH.Location = New System.Drawing.Point(193, 32)
        Me.txtInHH.Name = "txtInHH"
        Me.txtInHH.Size = New System.Drawing.Size(31, 21)
        Me.txtInHH.TabIndex = 7
        Me.txtInHH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInDay
        '
        Me.txtInDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInDay.ForeColor = System.Drawing.Color.Black
        Me.txtInDay.Location = New System.Drawing.Point(147, 32)
        Me.txtInDay.Name = "txtInDay"
        Me.txtInDay.Size = New System.Drawing.Size(31, 21)
        Me.txtInDay.TabIndex = 5
        Me.txtInDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInMonth
        '
        Me.txtInMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInMonth.ForeColor = System.Drawing.Color.Black
        Me.txtInMonth.Location = New System.Drawing.Point(110, 32)
        Me.txtInMonth.Name = "txtInMonth"
        Me.txtInMonth.Size = New System.Drawing.Size(31, 21)
        Me.txtInMonth.TabIndex = 4
        Me.txtInMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInYear
        '
        Me.txtInYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInYear.ForeColor = System.Drawing.Color.Black
        Me.txtInYear.Location = New System.Drawing.Point(60, 32)
        Me.txtInYear.Name = "txtInYear"
        Me.txtInYear.Size = New System.Drawing.Size(44, 21)
        Me.txtInYear.TabIndex = 1
        Me.txtInYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(495, 241)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(112, 24)
        Me.btnDelete.TabIndex = 48
        Me.btnDelete.Text = "Supprimer"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(375, 241)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(112, 24)
        Me.btnAdd.TabIndex = 49
        Me.btnAdd.Text = "Ajouter"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'pnlGrid
        '
        Me.pnlGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlGrid.Controls.Add(Me.lblEmployeeName)
        Me.pnlGrid.Controls.Add(Me.btnAdd)
        Me.pnlGrid.Controls.Add(Me.btnDelete)
        Me.pnlGrid.Controls.Add(Me.dtgPunchList)
        Me.pnlGrid.Location = New System.Drawing.Point(307, 74)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(611, 274)
        Me.pnlGrid.TabIndex = 50
        '
        'lblEmployeeName
        '
        Me.lblEmployeeName.AutoSize = True
        Me.lblEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeName.ForeColor = System.Drawing.Color.Black
        Me.lblEmployeeName.Location = New System.Drawing.Point(10, 11)
        Me.lblEmployeeName.Name = "lblEmployeeName"
        Me.lblEmployeeName.Size = New System.Drawing.Size(14, 18)
        Me.lblEmployeeName.TabIndex = 51
        Me.lblEmployeeName.Text = "-"
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.HeaderDarken
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(926, 68)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 3
        Me.picTitle.TabStop = False
        '
        'lnkNoCustomer
        '
        Me.lnkNoCustomer.AutoSize = True
        Me.lnkNoCustomer.Location = New System.Drawing.Point(233, 211)
        Me.lnkNoCustomer.Name = "lnkNoCustomer"
        Me.lnkNoCustomer.Size = New System.Drawing.Size(66, 13)
        Me.lnkNoCustomer.TabIndex = 52
        Me.lnkNoCustomer.TabStop = True
        Me.lnkNoCustomer.Text = "Aucun client"
        '
        'usrPunchAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.pnlGrid)
        Me.Controls.Add(Me.grpAlter)
        Me.Controls.Add(Me.grpFilters)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrPunchAlter"
        Me.Size = New System.Drawing.Size(926, 659)
        Me.grpFilters.ResumeLayout(False)
        Me.grpFilters.PerformLayout()
        CType(Me.dtgPunchList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAlter.ResumeLayout(False)
        Me.grpAlter.PerformLayout()
        Me.grpProject.ResumeLayout(False)
        Me.grpProject.PerformLayout()
        Me.pnlGrid.ResumeLayout(False)
        Me.pnlGrid.PerformLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents grpFilters As System.Windows.Forms.GroupBox
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents lblTimeSpan As System.Windows.Forms.Label
    Friend WithEvents lstchkEmployees As System.Windows.Forms.CheckedListBox
    Friend WithEvents dtgPunchList As System.Windows.Forms.DataGridView
    Friend WithEvents grpAlter As System.Windows.Forms.GroupBox
    Friend WithEvents txtInYear As System.Windows.Forms.TextBox
    Friend WithEvents txtInDay As System.Windows.Forms.TextBox
    Friend WithEvents txtInMonth As System.Windows.Forms.TextBox
    Friend WithEvents lblHeaderTime As System.Windows.Forms.Label
    Friend WithEvents lblHeaderDate As System.Windows.Forms.Label
    Friend WithEvents lblIn As System.Windows.Forms.Label
    Friend WithEvents txtInSS As System.Windows.Forms.TextBox
    Friend WithEvents txtInMM As System.Windows.Forms.TextBox
    Friend WithEvents txtInHH As System.Windows.Forms.TextBox
    Friend WithEvents btnCommit As System.Windows.Forms.Button
    Friend WithEvents chkBilled As System.Windows.Forms.CheckBox
    Friend WithEvents chkPaid As System.Windows.Forms.CheckBox
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents cmbCustomers As System.Windows.Forms.ComboBox
    Friend WithEvents lblOut As System.Windows.Forms.Label
    Friend WithEvents txtOutSS As System.Windows.Forms.TextBox
    Friend WithEvents txtOutMM As System.Windows.Forms.TextBox
    Friend WithEvents txtOutHH As System.Windows.Forms.TextBox
    Friend WithEvents txtOutDay As System.Windows.Forms.TextBox
    Friend WithEvents txtOutMonth As System.Windows.Forms.TextBox
    Friend WithEvents txtOutYear As System.Windows.Forms.TextBox
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents cmbProjects As System.Windows.Forms.ComboBox
    Friend WithEvents grpProject As System.Windows.Forms.GroupBox
    Friend WithEvents treProjectContent As System.Windows.Forms.TreeView
    Friend WithEvents colID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCustomer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colProject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPaid As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colBilled As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents pnlGrid As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents chkFreeze As System.Windows.Forms.CheckBox
    Friend WithEvents lnkReset As System.Windows.Forms.LinkLabel
    Friend WithEvents lblEmployeeName As System.Windows.Forms.Label
    Friend WithEvents lnkNoCustomer As System.Windows.Forms.LinkLabel

End Class
