<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrDeskClient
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
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Projet")
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.grpEmployee = New System.Windows.Forms.GroupBox
        Me.lblEmployeeName = New System.Windows.Forms.Label
        Me.lblEmployee = New System.Windows.Forms.Label
        Me.btnValidate = New System.Windows.Forms.Button
        Me.txtPsw = New System.Windows.Forms.TextBox
        Me.lblPsw = New System.Windows.Forms.Label
        Me.txtMat = New System.Windows.Forms.TextBox
        Me.lblMatricule = New System.Windows.Forms.Label
        Me.tabUser = New System.Windows.Forms.TabControl
        Me.tabValidation = New System.Windows.Forms.TabPage
        Me.grpForm = New System.Windows.Forms.GroupBox
        Me.lblIN = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.pnlIn = New System.Windows.Forms.Panel
        Me.btnPunchOut = New System.Windows.Forms.Button
        Me.btnBreak = New System.Windows.Forms.Button
        Me.lblTimeInBold = New System.Windows.Forms.Label
        Me.lblTimeIn = New System.Windows.Forms.Label
        Me.lblOut = New System.Windows.Forms.Label
        Me.btnSwitchProject = New System.Windows.Forms.Button
        Me.btnPunchIN = New System.Windows.Forms.Button
        Me.btnSaveDetails = New System.Windows.Forms.Button
        Me.lblDetails = New System.Windows.Forms.Label
        Me.txtDetails = New System.Windows.Forms.TextBox
        Me.treProjectContent = New System.Windows.Forms.TreeView
        Me.lblProject = New System.Windows.Forms.Label
        Me.lblClient = New System.Windows.Forms.Label
        Me.cmbProjects = New System.Windows.Forms.ComboBox
        Me.cmbCustomers = New System.Windows.Forms.ComboBox
        Me.lblCinfo = New System.Windows.Forms.Label
        Me.lblBreak = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnShowSchedule = New System.Windows.Forms.Button
        Me.cmbYears = New System.Windows.Forms.ComboBox
        Me.lblPeriodSch = New System.Windows.Forms.Label
        Me.lblInfoPeriod = New System.Windows.Forms.Label
        Me.cmbMonths = New System.Windows.Forms.ComboBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.grpAlter = New System.Windows.Forms.GroupBox
        Me.btnAlterDetails = New System.Windows.Forms.Button
        Me.txtAlterDetails = New System.Windows.Forms.TextBox
        Me.grpPeriode = New System.Windows.Forms.GroupBox
        Me.btnShowHistory = New System.Windows.Forms.Button
        Me.optLastWeek = New System.Windows.Forms.RadioButton
        Me.optThisWeek = New System.Windows.Forms.RadioButton
        Me.dtgRegister = New System.Windows.Forms.DataGridView
        Me.btnExitApp = New System.Windows.Forms.Button
        Me.btnSettings = New System.Windows.Forms.Button
        Me.colDay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTimeIn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTimeOut = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTemps = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDetails = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEmployee.SuspendLayout()
        Me.tabUser.SuspendLayout()
        Me.tabValidation.SuspendLayout()
        Me.grpForm.SuspendLayout()
        Me.pnlIn.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.grpAlter.SuspendLayout()
        Me.grpPeriode.SuspendLayout()
        CType(Me.dtgRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(540, 45)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 5
        Me.picTitle.TabStop = False
        '
        'grpEmployee
        '
        Me.grpEmployee.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpEmployee.Controls.Add(Me.lblEmployeeName)
        Me.grpEmployee.Controls.Add(Me.lblEmployee)
        Me.grpEmployee.Controls.Add(Me.btnValidate)
        Me.grpEmployee.Controls.Add(Me.txtPsw)
        Me.grpEmployee.Controls.Add(Me.lblPsw)
        Me.grpEmployee.Controls.Add(Me.txtMat)
        Me.grpEmployee.Controls.Add(Me.lblMatricule)
        Me.grpEmployee.Location = New System.Drawing.Point(7, 51)
        Me.grpEmployee.Name = "grpEmployee"
        Me.grpEmployee.Size = New System.Drawing.Size(524, 75)
        Me.grpEmployee.TabIndex = 6
        Me.grpEmployee.TabStop = False
        Me.grpEmployee.Text = "Employé"
        '
        'lblEmployeeName
        '
        Me.lblEmployeeName.AutoSize = True
        Me.lblEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeName.Location = New System.Drawing.Point(85, 52)
        Me.lblEmployeeName.Name = "lblEmployeeName"
        Me.lblEmployeeName.Size = New System.Drawing.Size(192, 15)
        Me.lblEmployeeName.TabIndex = 6
        Me.lblEmployeeName.Text = "{Aucun employé sélectionné}"
        '
        'lblEmployee
        '
        Me.lblEmployee.AutoSize = True
        Me.lblEmployee.Location = New System.Drawing.Point(26, 54)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(53, 13)
        Me.lblEmployee.TabIndex = 5
        Me.lblEmployee.Text = "Employé :"
        '
        'btnValidate
        '
        Me.btnValidate.Location = New System.Drawing.Point(397, 19)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(85, 26)
        Me.btnValidate.TabIndex = 4
        Me.btnValidate.Text = "Valider"
        Me.btnValidate.UseVisualStyleBackColor = True
        '
        'txtPsw
        '
        Me.txtPsw.Location = New System.Drawing.Point(294, 23)
        Me.txtPsw.Name = "txtPsw"
        Me.txtPsw.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPsw.Size = New System.Drawing.Size(94, 20)
        Me.txtPsw.TabIndex = 3
        '
        'lblPsw
        '
        Me.lblPsw.AutoSize = True
        Me.lblPsw.Location = New System.Drawing.Point(214, 26)
        Me.lblPsw.Name = "lblPsw"
        Me.lblPsw.Size = New System.Drawing.Size(77, 13)
        Me.lblPsw.TabIndex = 2
        Me.lblPsw.Text = "Mot de passe :"
        '
        'txtMat
        '
        Me.txtMat.Location = New System.Drawing.Point(88, 23)
        Me.txtMat.Name = "txtMat"
        Me.txtMat.Size = New System.Drawing.Size(113, 20)
        Me.txtMat.TabIndex = 1
        '
        'lblMatricule
        '
        Me.lblMatricule.AutoSize = True
        Me.lblMatricule.Location = New System.Drawing.Point(19, 26)
        Me.lblMatricule.Name = "lblMatricule"
        Me.lblMatricule.Size = New System.Drawing.Size(63, 13)
        Me.lblMatricule.TabIndex = 0
        Me.lblMatricule.Text = "#Matricule :"
        '
        'tabUser
        '
        Me.tabUser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabUser.Controls.Add(Me.tabValidation)
        Me.tabUser.Controls.Add(Me.TabPage2)
        Me.tabUser.Controls.Add(Me.TabPage3)
        Me.tabUser.Enabled = False
        Me.tabUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabUser.ItemSize = New System.Drawing.Size(90, 20)
        Me.tabUser.Location = New System.Drawing.Point(3, 132)
        Me.tabUser.Multiline = True
        Me.tabUser.Name = "tabUser"
        Me.tabUser.SelectedIndex = 0
        Me.tabUser.Size = New System.Drawing.Size(529, 407)
        Me.tabUser.TabIndex = 7
        '
        'tabValidation
        '
        Me.tabValidation.Controls.Add(Me.grpForm)
        Me.tabValidation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabValidation.Location = New System.Drawing.Point(4, 24)
        Me.tabValidation.Name = "tabValidation"
        Me.tabValidation.Padding = New System.Windows.Forms.Padding(3)
        Me.tabValidation.Size = New System.Drawing.Size(521, 379)
        Me.tabValidation.TabIndex = 0
        Me.tabValidation.Text = "Validation"
        Me.tabValidation.UseVisualStyleBackColor = True
        '
        'grpForm
        '
        Me.grpForm.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpForm.Controls.Add(Me.lblIN)
        Me.grpForm.Controls.Add(Me.LinkLabel1)
        Me.grpForm.Controls.Add(Me.pnlIn)
        Me.grpForm.Controls.Add(Me.lblOut)
        Me.grpForm.Controls.Add(Me.btnSwitchProject)
        Me.grpForm.Controls.Add(Me.btnPunchIN)
        Me.grpForm.Controls.Add(Me.btnSaveDetails)
        Me.grpForm.Controls.Add(Me.lblDetails)
        Me.grpForm.Controls.Add(Me.txtDetails)
        Me.grpForm.Controls.Add(Me.treProjectContent)
        Me.grpForm.Controls.Add(Me.lblProject)
        Me.grpForm.Controls.Add(Me.lblClient)
        Me.grpForm.Controls.Add(Me.cmbProjects)
        Me.grpForm.Controls.Add(Me.cmbCustomers)
        Me.grpForm.Controls.Add(Me.lblCinfo)
        Me.grpForm.Controls.Add(Me.lblBreak)
        Me.grpForm.Location = New System.Drawing.Point(6, 3)
        Me.grpForm.Name = "grpForm"
        Me.grpForm.Size = New System.Drawing.Size(509, 372)
        Me.grpForm.TabIndex = 0
        Me.grpForm.TabStop = False
        Me.grpForm.Text = "Nouvelle Validation"
        '
        'lblIN
        '
        Me.lblIN.Font = New System.Drawing.Font("Webdings", 32.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblIN.ForeColor = System.Drawing.Color.ForestGreen
        Me.lblIN.Location = New System.Drawing.Point(14, 17)
        Me.lblIN.Name = "lblIN"
        Me.lblIN.Size = New System.Drawing.Size(30, 44)
        Me.lblIN.TabIndex = 60
        Me.lblIN.Text = "4"
        Me.lblIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(354, 65)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(30, 13)
        Me.LinkLabel1.TabIndex = 59
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Tous"
        '
        'pnlIn
        '
        Me.pnlIn.Controls.Add(Me.btnPunchOut)
        Me.pnlIn.Controls.Add(Me.btnBreak)
        Me.pnlIn.Controls.Add(Me.lblTimeInBold)
        Me.pnlIn.Controls.Add(Me.lblTimeIn)
        Me.pnlIn.Location = New System.Drawing.Point(53, 17)
        Me.pnlIn.Name = "pnlIn"
        Me.pnlIn.Size = New System.Drawing.Size(450, 36)
        Me.pnlIn.TabIndex = 55
        Me.pnlIn.Visible = False
        '
        'btnPunchOut
        '
        Me.btnPunchOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunchOut.ForeColor = System.Drawing.Color.Red
        Me.btnPunchOut.Location = New System.Drawing.Point(335, 5)
        Me.btnPunchOut.Name = "btnPunchOut"
        Me.btnPunchOut.Size = New System.Drawing.Size(108, 26)
        Me.btnPunchOut.TabIndex = 56
        Me.btnPunchOut.Text = "Sortir"
        Me.btnPunchOut.UseVisualStyleBackColor = True
        '
        'btnBreak
        '
        Me.btnBreak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBreak.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnBreak.Location = New System.Drawing.Point(221, 5)
        Me.btnBreak.Name = "btnBreak"
        Me.btnBreak.Size = New System.Drawing.Size(108, 26)
        Me.btnBreak.TabIndex = 55
        Me.btnBreak.Text = "Aller en pause"
        Me.btnBreak.UseVisualStyleBackColor = True
        '
        'lblTimeInBold
        '
        Me.lblTimeInBold.AutoSize = True
        Me.lblTimeInBold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeInBold.ForeColor = System.Drawing.Color.Black
        Me.lblTimeInBold.Location = New System.Drawing.Point(114, 11)
        Me.lblTimeInBold.Name = "lblTimeInBold"
        Me.lblTimeInBold.Size = New System.Drawing.Size(64, 16)
        Me.lblTimeInBold.TabIndex = 27
        Me.lblTimeInBold.Text = "00:00:00"
        '
        'lblTimeIn
        '
        Me.lblTimeIn.AutoSize = True
        Me.lblTimeIn.ForeColor = System.Drawing.Color.Black
        Me.lblTimeIn.Location = New System.Drawing.Point(13, 11)
        Me.lblTimeIn.Name = "lblTimeIn"
        Me.lblTimeIn.Size = New System.Drawing.Size(95, 15)
        Me.lblTimeIn.TabIndex = 26
        Me.lblTimeIn.Text = "Heure d'entrée :"
        '
        'lblOut
        '
        Me.lblOut.Font = New System.Drawing.Font("Webdings", 32.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblOut.ForeColor = System.Drawing.Color.Red
        Me.lblOut.Location = New System.Drawing.Point(15, 17)
        Me.lblOut.Name = "lblOut"
        Me.lblOut.Size = New System.Drawing.Size(30, 44)
        Me.lblOut.TabIndex = 57
        Me.lblOut.Text = "<"
        Me.lblOut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSwitchProject
        '
        Me.btnSwitchProject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSwitchProject.Location = New System.Drawing.Point(371, 147)
        Me.btnSwitchProject.Name = "btnSwitchProject"
        Me.btnSwitchProject.Size = New System.Drawing.Size(128, 45)
        Me.btnSwitchProject.TabIndex = 56
        Me.btnSwitchProject.Text = "Changer de projet ou de client (Dériver)"
        Me.btnSwitchProject.UseVisualStyleBackColor = True
        '
        'btnPunchIN
        '
        Me.btnPunchIN.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPunchIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunchIN.ForeColor = System.Drawing.Color.Green
        Me.btnPunchIN.Location = New System.Drawing.Point(371, 198)
        Me.btnPunchIN.Name = "btnPunchIN"
        Me.btnPunchIN.Size = New System.Drawing.Size(128, 26)
        Me.btnPunchIN.TabIndex = 54
        Me.btnPunchIN.Text = "Entrer"
        Me.btnPunchIN.UseVisualStyleBackColor = True
        '
        'btnSaveDetails
        '
        Me.btnSaveDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveDetails.Enabled = False
        Me.btnSaveDetails.Location = New System.Drawing.Point(364, 340)
        Me.btnSaveDetails.Name = "btnSaveDetails"
        Me.btnSaveDetails.Size = New System.Drawing.Size(139, 26)
        Me.btnSaveDetails.TabIndex = 53
        Me.btnSaveDetails.Text = "Enregistrer les détails"
        Me.btnSaveDetails.UseVisualStyleBackColor = True
        '
        'lblDetails
        '
        Me.lblDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDetails.AutoSize = True
        Me.lblDetails.ForeColor = System.Drawing.Color.Black
        Me.lblDetails.Location = New System.Drawing.Point(14, 231)
        Me.lblDetails.Name = "lblDetails"
        Me.lblDetails.Size = New System.Drawing.Size(51, 15)
        Me.lblDetails.TabIndex = 52
        Me.lblDetails.Text = "Détails :"
        '
        'txtDetails
        '
        Me.txtDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetails.ForeColor = System.Drawing.Color.Black
        Me.txtDetails.Location = New System.Drawing.Point(66, 230)
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetails.Size = New System.Drawing.Size(433, 104)
        Me.txtDetails.TabIndex = 51
        '
        'treProjectContent
        '
        Me.treProjectContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treProjectContent.CheckBoxes = True
        Me.treProjectContent.Location = New System.Drawing.Point(66, 112)
        Me.treProjectContent.Name = "treProjectContent"
        TreeNode7.Name = "Noeud0"
        TreeNode7.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode7.Text = "Projet"
        Me.treProjectContent.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode7})
        Me.treProjectContent.Size = New System.Drawing.Size(299, 112)
        Me.treProjectContent.TabIndex = 22
        '
        'lblProject
        '
        Me.lblProject.AutoSize = True
        Me.lblProject.ForeColor = System.Drawing.Color.Black
        Me.lblProject.Location = New System.Drawing.Point(19, 90)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(45, 15)
        Me.lblProject.TabIndex = 21
        Me.lblProject.Text = "Projet :"
        '
        'lblClient
        '
        Me.lblClient.AutoSize = True
        Me.lblClient.ForeColor = System.Drawing.Color.Black
        Me.lblClient.Location = New System.Drawing.Point(19, 61)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(44, 15)
        Me.lblClient.TabIndex = 25
        Me.lblClient.Text = "Client :"
        '
        'cmbProjects
        '
        Me.cmbProjects.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProjects.ForeColor = System.Drawing.Color.Black
        Me.cmbProjects.FormattingEnabled = True
        Me.cmbProjects.Location = New System.Drawing.Point(66, 86)
        Me.cmbProjects.Name = "cmbProjects"
        Me.cmbProjects.Size = New System.Drawing.Size(285, 23)
        Me.cmbProjects.TabIndex = 20
        '
        'cmbCustomers
        '
        Me.cmbCustomers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCustomers.ForeColor = System.Drawing.Color.Black
        Me.cmbCustomers.FormattingEnabled = True
        Me.cmbCustomers.Location = New System.Drawing.Point(66, 57)
        Me.cmbCustomers.Name = "cmbCustomers"
        Me.cmbCustomers.Size = New System.Drawing.Size(285, 23)
        Me.cmbCustomers.TabIndex = 24
        '
        'lblCinfo
        '
        Me.lblCinfo.Location = New System.Drawing.Point(63, 17)
        Me.lblCinfo.Name = "lblCinfo"
        Me.lblCinfo.Size = New System.Drawing.Size(378, 37)
        Me.lblCinfo.TabIndex = 6
        Me.lblCinfo.Text = "Vous n'êtes pas en cours de travail. Veuillez valider les informations requises et" & _
            " cliquez sur Entrer"
        Me.lblCinfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBreak
        '
        Me.lblBreak.Font = New System.Drawing.Font("Webdings", 32.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblBreak.ForeColor = System.Drawing.Color.Orange
        Me.lblBreak.Location = New System.Drawing.Point(15, 17)
        Me.lblBreak.Name = "lblBreak"
        Me.lblBreak.Size = New System.Drawing.Size(30, 44)
        Me.lblBreak.TabIndex = 58
        Me.lblBreak.Text = ";"
        Me.lblBreak.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnShowSchedule)
        Me.TabPage2.Controls.Add(Me.cmbYears)
        Me.TabPage2.Controls.Add(Me.lblPeriodSch)
        Me.TabPage2.Controls.Add(Me.lblInfoPeriod)
        Me.TabPage2.Controls.Add(Me.cmbMonths)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(521, 379)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Horaires"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnShowSchedule
        '
        Me.btnShowSchedule.Location = New System.Drawing.Point(348, 77)
        Me.btnShowSchedule.Name = "btnShowSchedule"
        Me.btnShowSchedule.Size = New System.Drawing.Size(85, 26)
        Me.btnShowSchedule.TabIndex = 9
        Me.btnShowSchedule.Text = "Afficher"
        Me.btnShowSchedule.UseVisualStyleBackColor = True
        '
        'cmbYears
        '
        Me.cmbYears.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYears.FormattingEnabled = True
        Me.cmbYears.Location = New System.Drawing.Point(330, 48)
        Me.cmbYears.Name = "cmbYears"
        Me.cmbYears.Size = New System.Drawing.Size(103, 23)
        Me.cmbYears.TabIndex = 8
        '
        'lblPeriodSch
        '
        Me.lblPeriodSch.AutoSize = True
        Me.lblPeriodSch.Location = New System.Drawing.Point(20, 51)
        Me.lblPeriodSch.Name = "lblPeriodSch"
        Me.lblPeriodSch.Size = New System.Drawing.Size(121, 15)
        Me.lblPeriodSch.TabIndex = 7
        Me.lblPeriodSch.Text = "Période de l'horaire :"
        '
        'lblInfoPeriod
        '
        Me.lblInfoPeriod.AutoSize = True
        Me.lblInfoPeriod.Location = New System.Drawing.Point(20, 19)
        Me.lblInfoPeriod.Name = "lblInfoPeriod"
        Me.lblInfoPeriod.Size = New System.Drawing.Size(340, 15)
        Me.lblInfoPeriod.TabIndex = 6
        Me.lblInfoPeriod.Text = "Pour consulter votre horaire veuillez sélectionner une période"
        '
        'cmbMonths
        '
        Me.cmbMonths.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonths.FormattingEnabled = True
        Me.cmbMonths.Location = New System.Drawing.Point(147, 48)
        Me.cmbMonths.MaxDropDownItems = 12
        Me.cmbMonths.Name = "cmbMonths"
        Me.cmbMonths.Size = New System.Drawing.Size(167, 23)
        Me.cmbMonths.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.grpAlter)
        Me.TabPage3.Controls.Add(Me.grpPeriode)
        Me.TabPage3.Controls.Add(Me.dtgRegister)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(521, 379)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Historique"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'grpAlter
        '
        Me.grpAlter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAlter.Controls.Add(Me.btnAlterDetails)
        Me.grpAlter.Controls.Add(Me.txtAlterDetails)
        Me.grpAlter.Location = New System.Drawing.Point(7, 234)
        Me.grpAlter.Name = "grpAlter"
        Me.grpAlter.Size = New System.Drawing.Size(494, 139)
        Me.grpAlter.TabIndex = 24
        Me.grpAlter.TabStop = False
        Me.grpAlter.Text = "Modifier les détails"
        Me.grpAlter.Visible = False
        '
        'btnAlterDetails
        '
        Me.btnAlterDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAlterDetails.Location = New System.Drawing.Point(345, 110)
        Me.btnAlterDetails.Name = "btnAlterDetails"
        Me.btnAlterDetails.Size = New System.Drawing.Size(146, 26)
        Me.btnAlterDetails.TabIndex = 55
        Me.btnAlterDetails.Text = "Enregistrer les détails"
        Me.btnAlterDetails.UseVisualStyleBackColor = True
        '
        'txtAlterDetails
        '
        Me.txtAlterDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAlterDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAlterDetails.ForeColor = System.Drawing.Color.Black
        Me.txtAlterDetails.Location = New System.Drawing.Point(9, 20)
        Me.txtAlterDetails.Multiline = True
        Me.txtAlterDetails.Name = "txtAlterDetails"
        Me.txtAlterDetails.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAlterDetails.Size = New System.Drawing.Size(482, 84)
        Me.txtAlterDetails.TabIndex = 54
        '
        'grpPeriode
        '
        Me.grpPeriode.Controls.Add(Me.btnShowHistory)
        Me.grpPeriode.Controls.Add(Me.optLastWeek)
        Me.grpPeriode.Controls.Add(Me.optThisWeek)
        Me.grpPeriode.Location = New System.Drawing.Point(6, 6)
        Me.grpPeriode.Name = "grpPeriode"
        Me.grpPeriode.Size = New System.Drawing.Size(495, 47)
        Me.grpPeriode.TabIndex = 23
        Me.grpPeriode.TabStop = False
        Me.grpPeriode.Text = "Période"
        '
        'btnShowHistory
        '
        Me.btnShowHistory.Location = New System.Drawing.Point(376, 13)
        Me.btnShowHistory.Name = "btnShowHistory"
        Me.btnShowHistory.Size = New System.Drawing.Size(100, 26)
        Me.btnShowHistory.TabIndex = 5
        Me.btnShowHistory.Text = "Afficher"
        Me.btnShowHistory.UseVisualStyleBackColor = True
        '
        'optLastWeek
        '
        Me.optLastWeek.AutoSize = True
        Me.optLastWeek.Location = New System.Drawing.Point(16, 17)
        Me.optLastWeek.Name = "optLastWeek"
        Me.optLastWeek.Size = New System.Drawing.Size(139, 19)
        Me.optLastWeek.TabIndex = 1
        Me.optLastWeek.Text = "La semaine dernière"
        Me.optLastWeek.UseVisualStyleBackColor = True
        '
        'optThisWeek
        '
        Me.optThisWeek.AutoSize = True
        Me.optThisWeek.Checked = True
        Me.optThisWeek.Location = New System.Drawing.Point(167, 17)
        Me.optThisWeek.Name = "optThisWeek"
        Me.optThisWeek.Size = New System.Drawing.Size(104, 19)
        Me.optThisWeek.TabIndex = 0
        Me.optThisWeek.TabStop = True
        Me.optThisWeek.Text = "Cette semaine"
        Me.optThisWeek.UseVisualStyleBackColor = True
        '
        'dtgRegister
        '
        Me.dtgRegister.AllowUserToAddRows = False
        Me.dtgRegister.AllowUserToDeleteRows = False
        Me.dtgRegister.AllowUserToResizeRows = False
        Me.dtgRegister.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgRegister.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgRegister.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDay, Me.colTimeIn, Me.colTimeOut, Me.colTemps, Me.colDetails})
        Me.dtgRegister.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dtgRegister.Location = New System.Drawing.Point(6, 59)
        Me.dtgRegister.Name = "dtgRegister"
        Me.dtgRegister.ReadOnly = True
        Me.dtgRegister.RowHeadersVisible = False
        Me.dtgRegister.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgRegister.Size = New System.Drawing.Size(495, 169)
        Me.dtgRegister.TabIndex = 22
        '
        'btnExitApp
        '
        Me.btnExitApp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExitApp.Location = New System.Drawing.Point(404, 546)
        Me.btnExitApp.Name = "btnExitApp"
        Me.btnExitApp.Size = New System.Drawing.Size(128, 26)
        Me.btnExitApp.TabIndex = 8
        Me.btnExitApp.Text = "Quitter l'application"
        Me.btnExitApp.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSettings.Location = New System.Drawing.Point(4, 546)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(85, 26)
        Me.btnSettings.TabIndex = 9
        Me.btnSettings.Text = "Paramètres"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'colDay
        '
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDay.DefaultCellStyle = DataGridViewCellStyle8
        Me.colDay.HeaderText = "Jour"
        Me.colDay.Name = "colDay"
        Me.colDay.ReadOnly = True
        Me.colDay.Width = 105
        '
        'colTimeIn
        '
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTimeIn.DefaultCellStyle = DataGridViewCellStyle9
        Me.colTimeIn.HeaderText = "Entrée"
        Me.colTimeIn.Name = "colTimeIn"
        Me.colTimeIn.ReadOnly = True
        Me.colTimeIn.Width = 65
        '
        'colTimeOut
        '
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTimeOut.DefaultCellStyle = DataGridViewCellStyle10
        Me.colTimeOut.HeaderText = "Sortie"
        Me.colTimeOut.Name = "colTimeOut"
        Me.colTimeOut.ReadOnly = True
        Me.colTimeOut.Width = 65
        '
        'colTemps
        '
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTemps.DefaultCellStyle = DataGridViewCellStyle11
        Me.colTemps.HeaderText = "Temps"
        Me.colTemps.Name = "colTemps"
        Me.colTemps.ReadOnly = True
        Me.colTemps.Width = 65
        '
        'colDetails
        '
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDetails.DefaultCellStyle = DataGridViewCellStyle12
        Me.colDetails.HeaderText = "Détails"
        Me.colDetails.Name = "colDetails"
        Me.colDetails.ReadOnly = True
        Me.colDetails.Width = 300
        '
        'usrDeskClient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer), CType(CType(233, Byte), Integer))
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.btnExitApp)
        Me.Controls.Add(Me.tabUser)
        Me.Controls.Add(Me.grpEmployee)
        Me.Controls.Add(Me.picTitle)
        Me.MinimumSize = New System.Drawing.Size(526, 585)
        Me.Name = "usrDeskClient"
        Me.Size = New System.Drawing.Size(540, 585)
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEmployee.ResumeLayout(False)
        Me.grpEmployee.PerformLayout()
        Me.tabUser.ResumeLayout(False)
        Me.tabValidation.ResumeLayout(False)
        Me.grpForm.ResumeLayout(False)
        Me.grpForm.PerformLayout()
        Me.pnlIn.ResumeLayout(False)
        Me.pnlIn.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.grpAlter.ResumeLayout(False)
        Me.grpAlter.PerformLayout()
        Me.grpPeriode.ResumeLayout(False)
        Me.grpPeriode.PerformLayout()
        CType(Me.dtgRegister, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents grpEmployee As System.Windows.Forms.GroupBox
    Friend WithEvents lblEmployeeName As System.Windows.Forms.Label
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents txtPsw As System.Windows.Forms.TextBox
    Friend WithEvents lblPsw As System.Windows.Forms.Label
    Friend WithEvents txtMat As System.Windows.Forms.TextBox
    Friend WithEvents lblMatricule As System.Windows.Forms.Label
    Friend WithEvents tabUser As System.Windows.Forms.TabControl
    Friend WithEvents tabValidation As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents grpForm As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnExitApp As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents lblCinfo As System.Windows.Forms.Label
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents cmbCustomers As System.Windows.Forms.ComboBox
    Friend WithEvents treProjectContent As System.Windows.Forms.TreeView
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents cmbProjects As System.Windows.Forms.ComboBox
    Friend WithEvents btnSaveDetails As System.Windows.Forms.Button
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents pnlIn As System.Windows.Forms.Panel
    Friend WithEvents btnBreak As System.Windows.Forms.Button
    Friend WithEvents lblTimeInBold As System.Windows.Forms.Label
    Friend WithEvents lblTimeIn As System.Windows.Forms.Label
    Friend WithEvents btnPunchIN As System.Windows.Forms.Button
    Friend WithEvents btnPunchOut As System.Windows.Forms.Button
    Friend WithEvents btnSwitchProject As System.Windows.Forms.Button
    Friend WithEvents btnShowSchedule As System.Windows.Forms.Button
    Friend WithEvents cmbYears As System.Windows.Forms.ComboBox
    Friend WithEvents lblPeriodSch As System.Windows.Forms.Label
    Friend WithEvents lblInfoPeriod As System.Windows.Forms.Label
    Friend WithEvents cmbMonths As System.Windows.Forms.ComboBox
    Friend WithEvents grpPeriode As System.Windows.Forms.GroupBox
    Friend WithEvents optLastWeek As System.Windows.Forms.RadioButton
    Friend WithEvents optThisWeek As System.Windows.Forms.RadioButton
    Friend WithEvents dtgRegister As System.Windows.Forms.DataGridView
    Friend WithEvents btnShowHistory As System.Windows.Forms.Button
    Friend WithEvents grpAlter As System.Windows.Forms.GroupBox
    Friend WithEvents btnAlterDetails As System.Windows.Forms.Button
    Friend WithEvents txtAlterDetails As System.Windows.Forms.TextBox
    Friend WithEvents lblBreak As System.Windows.Forms.Label
    Friend WithEvents lblOut As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblIN As System.Windows.Forms.Label
    Friend WithEvents colDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeIn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTimeOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTemps As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDetails As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
