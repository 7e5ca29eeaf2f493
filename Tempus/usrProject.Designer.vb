Partial Class usrProject
    Inherits System.Windows.Forms.UserControl

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form. 
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Projet")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Projet")
        Me.btnCreateProject = New System.Windows.Forms.Button
        Me.Label42 = New System.Windows.Forms.Label
        Me.cboTypeProject = New System.Windows.Forms.ComboBox
        Me.grpProjectInfo = New System.Windows.Forms.GroupBox
        Me.tbcInfo = New System.Windows.Forms.TabControl
        Me.tabProject = New System.Windows.Forms.TabPage
        Me.dtpDelivered = New System.Windows.Forms.DateTimePicker
        Me.chkDelivered = New System.Windows.Forms.CheckBox
        Me.chkCompleted = New System.Windows.Forms.CheckBox
        Me.btnMainSave = New System.Windows.Forms.Button
        Me.btnGetJobNumber = New System.Windows.Forms.Button
        Me.chkActive = New System.Windows.Forms.CheckBox
        Me.txtJobNumber = New System.Windows.Forms.TextBox
        Me.txtTimeReqMain = New System.Windows.Forms.TextBox
        Me.txtDetailsMain = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTimeWorkedMain = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtProjectTitle = New System.Windows.Forms.TextBox
        Me.dtpEndMain = New System.Windows.Forms.DateTimePicker
        Me.dtpStartMain = New System.Windows.Forms.DateTimePicker
        Me.Label12 = New System.Windows.Forms.Label
        Me.tabProjectContent = New System.Windows.Forms.TabPage
        Me.lblProjectNumber = New System.Windows.Forms.Label
        Me.grpElement = New System.Windows.Forms.GroupBox
        Me.txtProductionOrder = New System.Windows.Forms.TextBox
        Me.lblProdOrder = New System.Windows.Forms.Label
        Me.chkElementCompleted = New System.Windows.Forms.CheckBox
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.UsrTimeReq = New Elrovo.DLL.usrTimeSpan
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSaveProject = New System.Windows.Forms.Button
        Me.grpHeritances = New System.Windows.Forms.GroupBox
        Me.cklDefault = New System.Windows.Forms.ListView
        Me.btnDefault = New System.Windows.Forms.Button
        Me.txtDetails = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTimeWorked = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpElementEnd = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpElementStart = New System.Windows.Forms.DateTimePicker
        Me.txtElementTitle = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.grpProjectContain = New System.Windows.Forms.GroupBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAddItem = New System.Windows.Forms.Button
        Me.treProjectContent = New System.Windows.Forms.TreeView
        Me.TabClient = New System.Windows.Forms.TabPage
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtClientExt = New System.Windows.Forms.TextBox
        Me.btnFind = New System.Windows.Forms.Button
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtClientResp = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtClientEmail = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtClientFax = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtClientPhone = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtClientPostalCode = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtClientState = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtClientTown = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtClientAddress = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtClientName = New System.Windows.Forms.TextBox
        Me.TabShipping = New System.Windows.Forms.TabPage
        Me.btnShFind = New System.Windows.Forms.Button
        Me.Label34 = New System.Windows.Forms.Label
        Me.dtpShipDate = New System.Windows.Forms.DateTimePicker
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtShipExt = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtShipResp = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtShipEmail = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtShipFax = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtShipPhone = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtShipPostalCode = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtShipState = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtShipTown = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtShipAddress = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.txtShipName = New System.Windows.Forms.TextBox
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.tabConfig = New System.Windows.Forms.TabPage
        Me.tabAnalyse = New System.Windows.Forms.TabPage
        Me.btnAnalyseCost = New System.Windows.Forms.Button
        Me.btnGeneralAnalysis = New System.Windows.Forms.Button
        Me.btnBasicAnalysis = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cklAnlEmployees = New System.Windows.Forms.CheckedListBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.treAnlProjectContent = New System.Windows.Forms.TreeView
        Me.Label36 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkTimeOnOnly = New System.Windows.Forms.CheckBox
        Me.btnLoadAnl = New System.Windows.Forms.Button
        Me.optTimeTrigged = New System.Windows.Forms.RadioButton
        Me.optTimeAuto = New System.Windows.Forms.RadioButton
        Me.dtpAnlStart = New System.Windows.Forms.DateTimePicker
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.dtpAnlEnd = New System.Windows.Forms.DateTimePicker
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.txtAnlJobnumber = New System.Windows.Forms.TextBox
        Me.txtAnlProjectTitle = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.grpProjectInfo.SuspendLayout()
        Me.tbcInfo.SuspendLayout()
        Me.tabProject.SuspendLayout()
        Me.tabProjectContent.SuspendLayout()
        Me.grpElement.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpHeritances.SuspendLayout()
        Me.grpProjectContain.SuspendLayout()
        Me.TabClient.SuspendLayout()
        Me.TabShipping.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.tabConfig.SuspendLayout()
        Me.tabAnalyse.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCreateProject
        '
        Me.btnCreateProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateProject.ForeColor = System.Drawing.Color.Black
        Me.btnCreateProject.Location = New System.Drawing.Point(442, 12)
        Me.btnCreateProject.Name = "btnCreateProject"
        Me.btnCreateProject.Size = New System.Drawing.Size(122, 25)
        Me.btnCreateProject.TabIndex = 4
        Me.btnCreateProject.Text = "Créer"
        Me.btnCreateProject.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(9, 15)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(113, 18)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Types de projet:"
        '
        'cboTypeProject
        '
        Me.cboTypeProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeProject.FormattingEnabled = True
        Me.cboTypeProject.Location = New System.Drawing.Point(128, 12)
        Me.cboTypeProject.Name = "cboTypeProject"
        Me.cboTypeProject.Size = New System.Drawing.Size(308, 26)
        Me.cboTypeProject.TabIndex = 2
        '
        'grpProjectInfo
        '
        Me.grpProjectInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpProjectInfo.Controls.Add(Me.tbcInfo)
        Me.grpProjectInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpProjectInfo.Location = New System.Drawing.Point(6, 44)
        Me.grpProjectInfo.Name = "grpProjectInfo"
        Me.grpProjectInfo.Size = New System.Drawing.Size(935, 488)
        Me.grpProjectInfo.TabIndex = 4
        Me.grpProjectInfo.TabStop = False
        Me.grpProjectInfo.Text = "Information du projet"
        '
        'tbcInfo
        '
        Me.tbcInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbcInfo.Controls.Add(Me.tabProject)
        Me.tbcInfo.Controls.Add(Me.tabProjectContent)
        Me.tbcInfo.Controls.Add(Me.TabClient)
        Me.tbcInfo.Controls.Add(Me.TabShipping)
        Me.tbcInfo.Location = New System.Drawing.Point(6, 18)
        Me.tbcInfo.Name = "tbcInfo"
        Me.tbcInfo.SelectedIndex = 0
        Me.tbcInfo.Size = New System.Drawing.Size(883, 464)
        Me.tbcInfo.TabIndex = 25
        '
        'tabProject
        '
        Me.tabProject.Controls.Add(Me.dtpDelivered)
        Me.tabProject.Controls.Add(Me.chkDelivered)
        Me.tabProject.Controls.Add(Me.chkCompleted)
        Me.tabProject.Controls.Add(Me.btnMainSave)
        Me.tabProject.Controls.Add(Me.btnGetJobNumber)
        Me.tabProject.Controls.Add(Me.chkActive)
        Me.tabProject.Controls.Add(Me.txtJobNumber)
        Me.tabProject.Controls.Add(Me.txtTimeReqMain)
        Me.tabProject.Controls.Add(Me.txtDetailsMain)
        Me.tabProject.Controls.Add(Me.Label9)
        Me.tabProject.Controls.Add(Me.Label7)
        Me.tabProject.Controls.Add(Me.txtTimeWorkedMain)
        Me.tabProject.Controls.Add(Me.Label13)
        Me.tabProject.Controls.Add(Me.Label10)
        Me.tabProject.Controls.Add(Me.Label8)
        Me.tabProject.Controls.Add(Me.Label11)
        Me.tabProject.Controls.Add(Me.txtProjectTitle)
        Me.tabProject.Controls.Add(Me.dtpEndMain)
        Me.tabProject.Controls.Add(Me.dtpStartMain)
        Me.tabProject.Controls.Add(Me.Label12)
        Me.tabProject.Location = New System.Drawing.Point(4, 27)
        Me.tabProject.Name = "tabProject"
        Me.tabProject.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProject.Size = New System.Drawing.Size(875, 433)
        Me.tabProject.TabIndex = 2
        Me.tabProject.Text = "Sommaire du Projet"
        Me.tabProject.UseVisualStyleBackColor = True
        '
        'dtpDelivered
        '
        Me.dtpDelivered.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDelivered.Location = New System.Drawing.Point(709, 160)
        Me.dtpDelivered.Name = "dtpDelivered"
        Me.dtpDelivered.Size = New System.Drawing.Size(160, 24)
        Me.dtpDelivered.TabIndex = 30
        Me.dtpDelivered.Visible = False
        '
        'chkDelivered
        '
        Me.chkDelivered.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkDelivered.AutoSize = True
        Me.chkDelivered.Location = New System.Drawing.Point(619, 162)
        Me.chkDelivered.Name = "chkDelivered"
        Me.chkDelivered.Size = New System.Drawing.Size(77, 22)
        Me.chkDelivered.TabIndex = 29
        Me.chkDelivered.Text = "Livré le:"
        Me.chkDelivered.UseVisualStyleBackColor = True
        '
        'chkCompleted
        '
        Me.chkCompleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCompleted.AutoSize = True
        Me.chkCompleted.Location = New System.Drawing.Point(619, 134)
        Me.chkCompleted.Name = "chkCompleted"
        Me.chkCompleted.Size = New System.Drawing.Size(124, 22)
        Me.chkCompleted.TabIndex = 28
        Me.chkCompleted.Text = "Projet Terminé"
        Me.chkCompleted.UseVisualStyleBackColor = True
        '
        'btnMainSave
        '
        Me.btnMainSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMainSave.ForeColor = System.Drawing.Color.Black
        Me.btnMainSave.Location = New System.Drawing.Point(445, 206)
        Me.btnMainSave.Name = "btnMainSave"
        Me.btnMainSave.Size = New System.Drawing.Size(162, 28)
        Me.btnMainSave.TabIndex = 26
        Me.btnMainSave.Text = "Enregistrer"
        Me.btnMainSave.UseVisualStyleBackColor = True
        '
        'btnGetJobNumber
        '
        Me.btnGetJobNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetJobNumber.ForeColor = System.Drawing.Color.Black
        Me.btnGetJobNumber.Location = New System.Drawing.Point(176, 4)
        Me.btnGetJobNumber.Name = "btnGetJobNumber"
        Me.btnGetJobNumber.Size = New System.Drawing.Size(125, 28)
        Me.btnGetJobNumber.TabIndex = 27
        Me.btnGetJobNumber.Text = "Obtenir un numéro"
        Me.btnGetJobNumber.UseVisualStyleBackColor = True
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Location = New System.Drawing.Point(77, 212)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(98, 22)
        Me.chkActive.TabIndex = 25
        Me.chkActive.Text = "Projet Actif"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'txtJobNumber
        '
        Me.txtJobNumber.Location = New System.Drawing.Point(77, 6)
        Me.txtJobNumber.Name = "txtJobNumber"
        Me.txtJobNumber.Size = New System.Drawing.Size(98, 24)
        Me.txtJobNumber.TabIndex = 3
        '
        'txtTimeReqMain
        '
        Me.txtTimeReqMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTimeReqMain.Location = New System.Drawing.Point(754, 72)
        Me.txtTimeReqMain.Name = "txtTimeReqMain"
        Me.txtTimeReqMain.ReadOnly = True
        Me.txtTimeReqMain.Size = New System.Drawing.Size(115, 24)
        Me.txtTimeReqMain.TabIndex = 22
        '
        'txtDetailsMain
        '
        Me.txtDetailsMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetailsMain.Location = New System.Drawing.Point(77, 76)
        Me.txtDetailsMain.Multiline = True
        Me.txtDetailsMain.Name = "txtDetailsMain"
        Me.txtDetailsMain.Size = New System.Drawing.Size(530, 124)
        Me.txtDetailsMain.TabIndex = 24
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(616, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 18)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Temps requis :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(5, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 18)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "# Projet :"
        '
        'txtTimeWorkedMain
        '
        Me.txtTimeWorkedMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTimeWorkedMain.Location = New System.Drawing.Point(754, 104)
        Me.txtTimeWorkedMain.Name = "txtTimeWorkedMain"
        Me.txtTimeWorkedMain.ReadOnly = True
        Me.txtTimeWorkedMain.Size = New System.Drawing.Size(115, 24)
        Me.txtTimeWorkedMain.TabIndex = 20
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(10, 76)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 18)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Détails :"
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(616, 106)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 18)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Temps travaillé :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(28, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 18)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Titre :"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(616, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 18)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Fin :"
        '
        'txtProjectTitle
        '
        Me.txtProjectTitle.Location = New System.Drawing.Point(77, 41)
        Me.txtProjectTitle.Name = "txtProjectTitle"
        Me.txtProjectTitle.Size = New System.Drawing.Size(304, 24)
        Me.txtProjectTitle.TabIndex = 5
        '
        'dtpEndMain
        '
        Me.dtpEndMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpEndMain.Location = New System.Drawing.Point(706, 41)
        Me.dtpEndMain.Name = "dtpEndMain"
        Me.dtpEndMain.Size = New System.Drawing.Size(163, 24)
        Me.dtpEndMain.TabIndex = 17
        '
        'dtpStartMain
        '
        Me.dtpStartMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpStartMain.Location = New System.Drawing.Point(706, 8)
        Me.dtpStartMain.Name = "dtpStartMain"
        Me.dtpStartMain.Size = New System.Drawing.Size(163, 24)
        Me.dtpStartMain.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(616, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(55, 18)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Début :"
        '
        'tabProjectContent
        '
        Me.tabProjectContent.Controls.Add(Me.lblProjectNumber)
        Me.tabProjectContent.Controls.Add(Me.grpElement)
        Me.tabProjectContent.Controls.Add(Me.grpProjectContain)
        Me.tabProjectContent.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabProjectContent.Location = New System.Drawing.Point(4, 27)
        Me.tabProjectContent.Name = "tabProjectContent"
        Me.tabProjectContent.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProjectContent.Size = New System.Drawing.Size(875, 433)
        Me.tabProjectContent.TabIndex = 3
        Me.tabProjectContent.Text = "Contenu du projet"
        Me.tabProjectContent.UseVisualStyleBackColor = True
        '
        'lblProjectNumber
        '
        Me.lblProjectNumber.AutoSize = True
        Me.lblProjectNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProjectNumber.ForeColor = System.Drawing.Color.Black
        Me.lblProjectNumber.Location = New System.Drawing.Point(3, 3)
        Me.lblProjectNumber.Name = "lblProjectNumber"
        Me.lblProjectNumber.Size = New System.Drawing.Size(77, 18)
        Me.lblProjectNumber.TabIndex = 7
        Me.lblProjectNumber.Text = "# Projet :"
        '
        'grpElement
        '
        Me.grpElement.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpElement.Controls.Add(Me.txtProductionOrder)
        Me.grpElement.Controls.Add(Me.lblProdOrder)
        Me.grpElement.Controls.Add(Me.chkElementCompleted)
        Me.grpElement.Controls.Add(Me.picIcon)
        Me.grpElement.Controls.Add(Me.UsrTimeReq)
        Me.grpElement.Controls.Add(Me.Label6)
        Me.grpElement.Controls.Add(Me.btnCancel)
        Me.grpElement.Controls.Add(Me.btnSaveProject)
        Me.grpElement.Controls.Add(Me.grpHeritances)
        Me.grpElement.Controls.Add(Me.txtDetails)
        Me.grpElement.Controls.Add(Me.Label5)
        Me.grpElement.Controls.Add(Me.txtTimeWorked)
        Me.grpElement.Controls.Add(Me.Label4)
        Me.grpElement.Controls.Add(Me.Label3)
        Me.grpElement.Controls.Add(Me.dtpElementEnd)
        Me.grpElement.Controls.Add(Me.Label2)
        Me.grpElement.Controls.Add(Me.dtpElementStart)
        Me.grpElement.Controls.Add(Me.txtElementTitle)
        Me.grpElement.Controls.Add(Me.Label1)
        Me.grpElement.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpElement.Location = New System.Drawing.Point(288, 30)
        Me.grpElement.MinimumSize = New System.Drawing.Size(562, 300)
        Me.grpElement.Name = "grpElement"
        Me.grpElement.Size = New System.Drawing.Size(565, 387)
        Me.grpElement.TabIndex = 6
        Me.grpElement.TabStop = False
        Me.grpElement.Text = "Élément"
        '
        'txtProductionOrder
        '
        Me.txtProductionOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtProductionOrder.Location = New System.Drawing.Point(171, 303)
        Me.txtProductionOrder.Name = "txtProductionOrder"
        Me.txtProductionOrder.Size = New System.Drawing.Size(112, 24)
        Me.txtProductionOrder.TabIndex = 31
        '
        'lblProdOrder
        '
        Me.lblProdOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProdOrder.AutoSize = True
        Me.lblProdOrder.ForeColor = System.Drawing.Color.Black
        Me.lblProdOrder.Location = New System.Drawing.Point(6, 306)
        Me.lblProdOrder.Name = "lblProdOrder"
        Me.lblProdOrder.Size = New System.Drawing.Size(148, 18)
        Me.lblProdOrder.TabIndex = 30
        Me.lblProdOrder.Text = "Ordre de production :"
        '
        'chkElementCompleted
        '
        Me.chkElementCompleted.AutoSize = True
        Me.chkElementCompleted.Location = New System.Drawing.Point(187, 178)
        Me.chkElementCompleted.Name = "chkElementCompleted"
        Me.chkElementCompleted.Size = New System.Drawing.Size(91, 22)
        Me.chkElementCompleted.TabIndex = 29
        Me.chkElementCompleted.Text = "Complété"
        Me.chkElementCompleted.UseVisualStyleBackColor = True
        '
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(65, 30)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(16, 16)
        Me.picIcon.TabIndex = 18
        Me.picIcon.TabStop = False
        '
        'UsrTimeReq
        '
        Me.UsrTimeReq.Location = New System.Drawing.Point(126, 118)
        Me.UsrTimeReq.Margin = New System.Windows.Forms.Padding(4)
        Me.UsrTimeReq.Name = "UsrTimeReq"
        Me.UsrTimeReq.Size = New System.Drawing.Size(157, 28)
        Me.UsrTimeReq.TabIndex = 17
        Me.UsrTimeReq.Value = System.TimeSpan.Parse("00:00:00")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 18)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Temps requis :"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(456, 349)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(100, 28)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Annuler"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSaveProject
        '
        Me.btnSaveProject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSaveProject.ForeColor = System.Drawing.Color.Black
        Me.btnSaveProject.Location = New System.Drawing.Point(340, 349)
        Me.btnSaveProject.Name = "btnSaveProject"
        Me.btnSaveProject.Size = New System.Drawing.Size(110, 28)
        Me.btnSaveProject.TabIndex = 11
        Me.btnSaveProject.Text = "Enregistrer"
        Me.btnSaveProject.UseVisualStyleBackColor = True
        '
        'grpHeritances
        '
        Me.grpHeritances.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpHeritances.Controls.Add(Me.cklDefault)
        Me.grpHeritances.Controls.Add(Me.btnDefault)
        Me.grpHeritances.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpHeritances.Location = New System.Drawing.Point(289, 25)
        Me.grpHeritances.Name = "grpHeritances"
        Me.grpHeritances.Size = New System.Drawing.Size(267, 318)
        Me.grpHeritances.TabIndex = 10
        Me.grpHeritances.TabStop = False
        Me.grpHeritances.Text = "Héritances"
        '
        'cklDefault
        '
        Me.cklDefault.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cklDefault.CheckBoxes = True
        Me.cklDefault.Location = New System.Drawing.Point(16, 25)
        Me.cklDefault.Name = "cklDefault"
        Me.cklDefault.Size = New System.Drawing.Size(241, 253)
        Me.cklDefault.TabIndex = 7
        Me.cklDefault.UseCompatibleStateImageBehavior = False
        Me.cklDefault.View = System.Windows.Forms.View.List
        '
        'btnDefault
        '
        Me.btnDefault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDefault.ForeColor = System.Drawing.Color.Black
        Me.btnDefault.Location = New System.Drawing.Point(62, 284)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(189, 28)
        Me.btnDefault.TabIndex = 12
        Me.btnDefault.Text = "Générer les héritances"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'txtDetails
        '
        Me.txtDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDetails.Location = New System.Drawing.Point(64, 206)
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.Size = New System.Drawing.Size(219, 91)
        Me.txtDetails.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 18)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Détails :"
        '
        'txtTimeWorked
        '
        Me.txtTimeWorked.Location = New System.Drawing.Point(126, 148)
        Me.txtTimeWorked.Name = "txtTimeWorked"
        Me.txtTimeWorked.Size = New System.Drawing.Size(152, 24)
        Me.txtTimeWorked.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(5, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Temps travaillé :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Fin :"
        '
        'dtpElementEnd
        '
        Me.dtpElementEnd.Location = New System.Drawing.Point(83, 88)
        Me.dtpElementEnd.Name = "dtpElementEnd"
        Me.dtpElementEnd.Size = New System.Drawing.Size(200, 24)
        Me.dtpElementEnd.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Début :"
        '
        'dtpElementStart
        '
        Me.dtpElementStart.Location = New System.Drawing.Point(83, 58)
        Me.dtpElementStart.Name = "dtpElementStart"
        Me.dtpElementStart.Size = New System.Drawing.Size(200, 24)
        Me.dtpElementStart.TabIndex = 2
        '
        'txtElementTitle
        '
        Me.txtElementTitle.Location = New System.Drawing.Point(83, 25)
        Me.txtElementTitle.Name = "txtElementTitle"
        Me.txtElementTitle.Size = New System.Drawing.Size(200, 24)
        Me.txtElementTitle.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Titre :"
        '
        'grpProjectContain
        '
        Me.grpProjectContain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpProjectContain.Controls.Add(Me.btnDelete)
        Me.grpProjectContain.Controls.Add(Me.btnAddItem)
        Me.grpProjectContain.Controls.Add(Me.treProjectContent)
        Me.grpProjectContain.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpProjectContain.Location = New System.Drawing.Point(6, 30)
        Me.grpProjectContain.MinimumSize = New System.Drawing.Size(277, 300)
        Me.grpProjectContain.Name = "grpProjectContain"
        Me.grpProjectContain.Size = New System.Drawing.Size(277, 387)
        Me.grpProjectContain.TabIndex = 5
        Me.grpProjectContain.TabStop = False
        Me.grpProjectContain.Text = "Contenu du projet"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(16, 349)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(241, 28)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "Supprimer"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAddItem
        '
        Me.btnAddItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddItem.ForeColor = System.Drawing.Color.Black
        Me.btnAddItem.Location = New System.Drawing.Point(16, 319)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Size = New System.Drawing.Size(241, 28)
        Me.btnAddItem.TabIndex = 1
        Me.btnAddItem.Text = "Ajouter"
        Me.btnAddItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddItem.UseVisualStyleBackColor = True
        '
        'treProjectContent
        '
        Me.treProjectContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.treProjectContent.Location = New System.Drawing.Point(14, 25)
        Me.treProjectContent.Name = "treProjectContent"
        TreeNode1.Name = "Noeud0"
        TreeNode1.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode1.Text = "Projet"
        Me.treProjectContent.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.treProjectContent.Size = New System.Drawing.Size(243, 288)
        Me.treProjectContent.TabIndex = 0
        '
        'TabClient
        '
        Me.TabClient.Controls.Add(Me.Label32)
        Me.TabClient.Controls.Add(Me.txtClientExt)
        Me.TabClient.Controls.Add(Me.btnFind)
        Me.TabClient.Controls.Add(Me.Label22)
        Me.TabClient.Controls.Add(Me.txtClientResp)
        Me.TabClient.Controls.Add(Me.Label21)
        Me.TabClient.Controls.Add(Me.txtClientEmail)
        Me.TabClient.Controls.Add(Me.Label20)
        Me.TabClient.Controls.Add(Me.txtClientFax)
        Me.TabClient.Controls.Add(Me.Label19)
        Me.TabClient.Controls.Add(Me.txtClientPhone)
        Me.TabClient.Controls.Add(Me.Label18)
        Me.TabClient.Controls.Add(Me.txtClientPostalCode)
        Me.TabClient.Controls.Add(Me.Label17)
        Me.TabClient.Controls.Add(Me.txtClientState)
        Me.TabClient.Controls.Add(Me.Label16)
        Me.TabClient.Controls.Add(Me.txtClientTown)
        Me.TabClient.Controls.Add(Me.Label15)
        Me.TabClient.Controls.Add(Me.txtClientAddress)
        Me.TabClient.Controls.Add(Me.Label14)
        Me.TabClient.Controls.Add(Me.txtClientName)
        Me.TabClient.Location = New System.Drawing.Point(4, 27)
        Me.TabClient.Name = "TabClient"
        Me.TabClient.Padding = New System.Windows.Forms.Padding(3)
        Me.TabClient.Size = New System.Drawing.Size(875, 433)
        Me.TabClient.TabIndex = 0
        Me.TabClient.Text = "Client"
        Me.TabClient.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(339, 141)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(37, 18)
        Me.Label32.TabIndex = 25
        Me.Label32.Text = "Ext :"
        '
        'txtClientExt
        '
        Me.txtClientExt.Location = New System.Drawing.Point(377, 137)
        Me.txtClientExt.Name = "txtClientExt"
        Me.txtClientExt.Size = New System.Drawing.Size(89, 24)
        Me.txtClientExt.TabIndex = 26
        '
        'btnFind
        '
        Me.btnFind.ForeColor = System.Drawing.Color.Black
        Me.btnFind.Location = New System.Drawing.Point(347, 228)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(112, 28)
        Me.btnFind.TabIndex = 24
        Me.btnFind.Text = "Rechercher.."
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(32, 233)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(103, 18)
        Me.Label22.TabIndex = 22
        Me.Label22.Text = "Responsable :"
        '
        'txtClientResp
        '
        Me.txtClientResp.Location = New System.Drawing.Point(136, 228)
        Me.txtClientResp.Name = "txtClientResp"
        Me.txtClientResp.Size = New System.Drawing.Size(201, 24)
        Me.txtClientResp.TabIndex = 23
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(32, 201)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 18)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Courriel :"
        '
        'txtClientEmail
        '
        Me.txtClientEmail.Location = New System.Drawing.Point(136, 198)
        Me.txtClientEmail.Name = "txtClientEmail"
        Me.txtClientEmail.Size = New System.Drawing.Size(201, 24)
        Me.txtClientEmail.TabIndex = 21
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(32, 169)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 18)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Télécopieur :"
        '
        'txtClientFax
        '
        Me.txtClientFax.Location = New System.Drawing.Point(136, 166)
        Me.txtClientFax.Name = "txtClientFax"
        Me.txtClientFax.Size = New System.Drawing.Size(201, 24)
        Me.txtClientFax.TabIndex = 19
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(32, 140)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(85, 18)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Téléphone :"
        '
        'txtClientPhone
        '
        Me.txtClientPhone.Location = New System.Drawing.Point(136, 137)
        Me.txtClientPhone.Name = "txtClientPhone"
        Me.txtClientPhone.Size = New System.Drawing.Size(201, 24)
        Me.txtClientPhone.TabIndex = 17
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(235, 110)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(98, 18)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Code Postal :"
        '
        'txtClientPostalCode
        '
        Me.txtClientPostalCode.Location = New System.Drawing.Point(334, 107)
        Me.txtClientPostalCode.Name = "txtClientPostalCode"
        Me.txtClientPostalCode.Size = New System.Drawing.Size(89, 24)
        Me.txtClientPostalCode.TabIndex = 15
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(32, 110)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 18)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Province :"
        '
        'txtClientState
        '
        Me.txtClientState.Location = New System.Drawing.Point(136, 107)
        Me.txtClientState.Name = "txtClientState"
        Me.txtClientState.Size = New System.Drawing.Size(95, 24)
        Me.txtClientState.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(32, 80)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 18)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Ville :"
        '
        'txtClientTown
        '
        Me.txtClientTown.Location = New System.Drawing.Point(136, 77)
        Me.txtClientTown.Name = "txtClientTown"
        Me.txtClientTown.Size = New System.Drawing.Size(287, 24)
        Me.txtClientTown.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(32, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 18)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Adresse :"
        '
        'txtClientAddress
        '
        Me.txtClientAddress.Location = New System.Drawing.Point(136, 47)
        Me.txtClientAddress.Name = "txtClientAddress"
        Me.txtClientAddress.Size = New System.Drawing.Size(287, 24)
        Me.txtClientAddress.TabIndex = 9
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(32, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 18)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Client :"
        '
        'txtClientName
        '
        Me.txtClientName.Location = New System.Drawing.Point(136, 18)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(287, 24)
        Me.txtClientName.TabIndex = 7
        '
        'TabShipping
        '
        Me.TabShipping.Controls.Add(Me.btnShFind)
        Me.TabShipping.Controls.Add(Me.Label34)
        Me.TabShipping.Controls.Add(Me.dtpShipDate)
        Me.TabShipping.Controls.Add(Me.Label23)
        Me.TabShipping.Controls.Add(Me.txtShipExt)
        Me.TabShipping.Controls.Add(Me.Label24)
        Me.TabShipping.Controls.Add(Me.txtShipResp)
        Me.TabShipping.Controls.Add(Me.Label25)
        Me.TabShipping.Controls.Add(Me.txtShipEmail)
        Me.TabShipping.Controls.Add(Me.Label26)
        Me.TabShipping.Controls.Add(Me.txtShipFax)
        Me.TabShipping.Controls.Add(Me.Label27)
        Me.TabShipping.Controls.Add(Me.txtShipPhone)
        Me.TabShipping.Controls.Add(Me.Label28)
        Me.TabShipping.Controls.Add(Me.txtShipPostalCode)
        Me.TabShipping.Controls.Add(Me.Label29)
        Me.TabShipping.Controls.Add(Me.txtShipState)
        Me.TabShipping.Controls.Add(Me.Label30)
        Me.TabShipping.Controls.Add(Me.txtShipTown)
        Me.TabShipping.Controls.Add(Me.Label31)
        Me.TabShipping.Controls.Add(Me.txtShipAddress)
        Me.TabShipping.Controls.Add(Me.Label33)
        Me.TabShipping.Controls.Add(Me.txtShipName)
        Me.TabShipping.Location = New System.Drawing.Point(4, 27)
        Me.TabShipping.Name = "TabShipping"
        Me.TabShipping.Padding = New System.Windows.Forms.Padding(3)
        Me.TabShipping.Size = New System.Drawing.Size(875, 433)
        Me.TabShipping.TabIndex = 1
        Me.TabShipping.Text = "Livraison"
        Me.TabShipping.UseVisualStyleBackColor = True
        '
        'btnShFind
        '
        Me.btnShFind.ForeColor = System.Drawing.Color.Black
        Me.btnShFind.Location = New System.Drawing.Point(356, 222)
        Me.btnShFind.Name = "btnShFind"
        Me.btnShFind.Size = New System.Drawing.Size(109, 28)
        Me.btnShFind.TabIndex = 49
        Me.btnShFind.Text = "Rechercher.."
        Me.btnShFind.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(32, 254)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(90, 18)
        Me.Label34.TabIndex = 48
        Me.Label34.Text = "Livraison le :"
        '
        'dtpShipDate
        '
        Me.dtpShipDate.Location = New System.Drawing.Point(142, 251)
        Me.dtpShipDate.Name = "dtpShipDate"
        Me.dtpShipDate.Size = New System.Drawing.Size(200, 24)
        Me.dtpShipDate.TabIndex = 47
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(302, 139)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 18)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "Ext :"
        '
        'txtShipExt
        '
        Me.txtShipExt.Location = New System.Drawing.Point(340, 135)
        Me.txtShipExt.Name = "txtShipExt"
        Me.txtShipExt.Size = New System.Drawing.Size(89, 24)
        Me.txtShipExt.TabIndex = 46
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(32, 228)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(103, 18)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "Responsable :"
        '
        'txtShipResp
        '
        Me.txtShipResp.Location = New System.Drawing.Point(142, 223)
        Me.txtShipResp.Name = "txtShipResp"
        Me.txtShipResp.Size = New System.Drawing.Size(201, 24)
        Me.txtShipResp.TabIndex = 44
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(32, 198)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(68, 18)
        Me.Label25.TabIndex = 41
        Me.Label25.Text = "Courriel :"
        '
        'txtShipEmail
        '
        Me.txtShipEmail.Location = New System.Drawing.Point(142, 194)
        Me.txtShipEmail.Name = "txtShipEmail"
        Me.txtShipEmail.Size = New System.Drawing.Size(201, 24)
        Me.txtShipEmail.TabIndex = 42
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(32, 168)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(93, 18)
        Me.Label26.TabIndex = 39
        Me.Label26.Text = "Télécopieur :"
        '
        'txtShipFax
        '
        Me.txtShipFax.Location = New System.Drawing.Point(142, 165)
        Me.txtShipFax.Name = "txtShipFax"
        Me.txtShipFax.Size = New System.Drawing.Size(201, 24)
        Me.txtShipFax.TabIndex = 40
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(32, 139)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 18)
        Me.Label27.TabIndex = 37
        Me.Label27.Text = "Téléphone :"
        '
        'txtShipPhone
        '
        Me.txtShipPhone.Location = New System.Drawing.Point(142, 136)
        Me.txtShipPhone.Name = "txtShipPhone"
        Me.txtShipPhone.Size = New System.Drawing.Size(158, 24)
        Me.txtShipPhone.TabIndex = 38
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(241, 110)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(98, 18)
        Me.Label28.TabIndex = 35
        Me.Label28.Text = "Code Postal :"
        '
        'txtShipPostalCode
        '
        Me.txtShipPostalCode.Location = New System.Drawing.Point(340, 106)
        Me.txtShipPostalCode.Name = "txtShipPostalCode"
        Me.txtShipPostalCode.Size = New System.Drawing.Size(89, 24)
        Me.txtShipPostalCode.TabIndex = 36
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(32, 109)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(74, 18)
        Me.Label29.TabIndex = 33
        Me.Label29.Text = "Province :"
        '
        'txtShipState
        '
        Me.txtShipState.Location = New System.Drawing.Point(142, 106)
        Me.txtShipState.Name = "txtShipState"
        Me.txtShipState.Size = New System.Drawing.Size(95, 24)
        Me.txtShipState.TabIndex = 34
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(32, 79)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(42, 18)
        Me.Label30.TabIndex = 31
        Me.Label30.Text = "Ville :"
        '
        'txtShipTown
        '
        Me.txtShipTown.Location = New System.Drawing.Point(142, 76)
        Me.txtShipTown.Name = "txtShipTown"
        Me.txtShipTown.Size = New System.Drawing.Size(287, 24)
        Me.txtShipTown.TabIndex = 32
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(32, 49)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 18)
        Me.Label31.TabIndex = 29
        Me.Label31.Text = "Adresse :"
        '
        'txtShipAddress
        '
        Me.txtShipAddress.Location = New System.Drawing.Point(142, 46)
        Me.txtShipAddress.Name = "txtShipAddress"
        Me.txtShipAddress.Size = New System.Drawing.Size(287, 24)
        Me.txtShipAddress.TabIndex = 30
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(32, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 18)
        Me.Label33.TabIndex = 27
        Me.Label33.Text = "Client :"
        '
        'txtShipName
        '
        Me.txtShipName.Location = New System.Drawing.Point(142, 17)
        Me.txtShipName.Name = "txtShipName"
        Me.txtShipName.Size = New System.Drawing.Size(287, 24)
        Me.txtShipName.TabIndex = 28
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Controls.Add(Me.tabConfig)
        Me.TabControl.Controls.Add(Me.tabAnalyse)
        Me.TabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl.Location = New System.Drawing.Point(3, 62)
        Me.TabControl.Multiline = True
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(906, 586)
        Me.TabControl.TabIndex = 7
        '
        'tabConfig
        '
        Me.tabConfig.AutoScroll = True
        Me.tabConfig.Controls.Add(Me.btnCreateProject)
        Me.tabConfig.Controls.Add(Me.Label42)
        Me.tabConfig.Controls.Add(Me.cboTypeProject)
        Me.tabConfig.Controls.Add(Me.grpProjectInfo)
        Me.tabConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabConfig.Location = New System.Drawing.Point(4, 27)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfig.Size = New System.Drawing.Size(898, 555)
        Me.tabConfig.TabIndex = 0
        Me.tabConfig.Text = "Configuration du projet"
        Me.tabConfig.UseVisualStyleBackColor = True
        '
        'tabAnalyse
        '
        Me.tabAnalyse.Controls.Add(Me.btnAnalyseCost)
        Me.tabAnalyse.Controls.Add(Me.btnGeneralAnalysis)
        Me.tabAnalyse.Controls.Add(Me.btnBasicAnalysis)
        Me.tabAnalyse.Controls.Add(Me.GroupBox4)
        Me.tabAnalyse.Controls.Add(Me.GroupBox3)
        Me.tabAnalyse.Controls.Add(Me.GroupBox2)
        Me.tabAnalyse.Controls.Add(Me.GroupBox6)
        Me.tabAnalyse.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAnalyse.Location = New System.Drawing.Point(4, 27)
        Me.tabAnalyse.Name = "tabAnalyse"
        Me.tabAnalyse.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAnalyse.Size = New System.Drawing.Size(898, 555)
        Me.tabAnalyse.TabIndex = 1
        Me.tabAnalyse.Text = "Analyses & Résultats"
        Me.tabAnalyse.UseVisualStyleBackColor = True
        '
        'btnAnalyseCost
        '
        Me.btnAnalyseCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnalyseCost.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnalyseCost.ForeColor = System.Drawing.Color.Black
        Me.btnAnalyseCost.Location = New System.Drawing.Point(628, 305)
        Me.btnAnalyseCost.Name = "btnAnalyseCost"
        Me.btnAnalyseCost.Size = New System.Drawing.Size(213, 45)
        Me.btnAnalyseCost.TabIndex = 34
        Me.btnAnalyseCost.Text = "Analyse des coûts de main d'oeuvre"
        Me.btnAnalyseCost.UseVisualStyleBackColor = True
        '
        'btnGeneralAnalysis
        '
        Me.btnGeneralAnalysis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGeneralAnalysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeneralAnalysis.ForeColor = System.Drawing.Color.Black
        Me.btnGeneralAnalysis.Location = New System.Drawing.Point(628, 254)
        Me.btnGeneralAnalysis.Name = "btnGeneralAnalysis"
        Me.btnGeneralAnalysis.Size = New System.Drawing.Size(213, 45)
        Me.btnGeneralAnalysis.TabIndex = 33
        Me.btnGeneralAnalysis.Text = "Analyse du temps travaillé et du temps requis"
        Me.btnGeneralAnalysis.UseVisualStyleBackColor = True
        '
        'btnBasicAnalysis
        '
        Me.btnBasicAnalysis.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBasicAnalysis.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBasicAnalysis.ForeColor = System.Drawing.Color.Black
        Me.btnBasicAnalysis.Location = New System.Drawing.Point(628, 200)
        Me.btnBasicAnalysis.Name = "btnBasicAnalysis"
        Me.btnBasicAnalysis.Size = New System.Drawing.Size(213, 48)
        Me.btnBasicAnalysis.TabIndex = 32
        Me.btnBasicAnalysis.Text = "Analyse sommaire du temps travaillé"
        Me.btnBasicAnalysis.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.cklAnlEmployees)
        Me.GroupBox4.Location = New System.Drawing.Point(405, 193)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(209, 345)
        Me.GroupBox4.TabIndex = 31
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Employés"
        '
        'cklAnlEmployees
        '
        Me.cklAnlEmployees.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cklAnlEmployees.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cklAnlEmployees.FormattingEnabled = True
        Me.cklAnlEmployees.Location = New System.Drawing.Point(6, 38)
        Me.cklAnlEmployees.Name = "cklAnlEmployees"
        Me.cklAnlEmployees.Size = New System.Drawing.Size(197, 289)
        Me.cklAnlEmployees.TabIndex = 13
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.treAnlProjectContent)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 193)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(393, 345)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Éléments d'analyse"
        '
        'treAnlProjectContent
        '
        Me.treAnlProjectContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.treAnlProjectContent.CheckBoxes = True
        Me.treAnlProjectContent.Location = New System.Drawing.Point(23, 38)
        Me.treAnlProjectContent.Name = "treAnlProjectContent"
        TreeNode2.Name = "Noeud0"
        TreeNode2.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode2.Text = "Projet"
        Me.treAnlProjectContent.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.treAnlProjectContent.Size = New System.Drawing.Size(345, 288)
        Me.treAnlProjectContent.TabIndex = 10
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(20, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(149, 18)
        Me.Label36.TabIndex = 11
        Me.Label36.Text = "Éléments à analyser :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkTimeOnOnly)
        Me.GroupBox2.Controls.Add(Me.btnLoadAnl)
        Me.GroupBox2.Controls.Add(Me.optTimeTrigged)
        Me.GroupBox2.Controls.Add(Me.optTimeAuto)
        Me.GroupBox2.Controls.Add(Me.dtpAnlStart)
        Me.GroupBox2.Controls.Add(Me.Label37)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Me.dtpAnlEnd)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 69)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(705, 118)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Période d'analyse"
        '
        'chkTimeOnOnly
        '
        Me.chkTimeOnOnly.AutoSize = True
        Me.chkTimeOnOnly.Location = New System.Drawing.Point(25, 81)
        Me.chkTimeOnOnly.Name = "chkTimeOnOnly"
        Me.chkTimeOnOnly.Size = New System.Drawing.Size(360, 22)
        Me.chkTimeOnOnly.TabIndex = 34
        Me.chkTimeOnOnly.Text = "Analyser seulement les éléments contant du temps"
        Me.chkTimeOnOnly.UseVisualStyleBackColor = True
        '
        'btnLoadAnl
        '
        Me.btnLoadAnl.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadAnl.ForeColor = System.Drawing.Color.Black
        Me.btnLoadAnl.Location = New System.Drawing.Point(573, 75)
        Me.btnLoadAnl.Name = "btnLoadAnl"
        Me.btnLoadAnl.Size = New System.Drawing.Size(116, 28)
        Me.btnLoadAnl.TabIndex = 33
        Me.btnLoadAnl.Text = "Charger"
        Me.btnLoadAnl.UseVisualStyleBackColor = True
        '
        'optTimeTrigged
        '
        Me.optTimeTrigged.AutoSize = True
        Me.optTimeTrigged.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTimeTrigged.Location = New System.Drawing.Point(6, 47)
        Me.optTimeTrigged.Name = "optTimeTrigged"
        Me.optTimeTrigged.Size = New System.Drawing.Size(155, 22)
        Me.optTimeTrigged.TabIndex = 24
        Me.optTimeTrigged.TabStop = True
        Me.optTimeTrigged.Text = "Période spécifique :"
        Me.optTimeTrigged.UseVisualStyleBackColor = True
        '
        'optTimeAuto
        '
        Me.optTimeAuto.AutoSize = True
        Me.optTimeAuto.Checked = True
        Me.optTimeAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTimeAuto.Location = New System.Drawing.Point(6, 19)
        Me.optTimeAuto.Name = "optTimeAuto"
        Me.optTimeAuto.Size = New System.Drawing.Size(108, 22)
        Me.optTimeAuto.TabIndex = 23
        Me.optTimeAuto.TabStop = True
        Me.optTimeAuto.Text = "Automatique"
        Me.optTimeAuto.UseVisualStyleBackColor = True
        '
        'dtpAnlStart
        '
        Me.dtpAnlStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAnlStart.Location = New System.Drawing.Point(219, 45)
        Me.dtpAnlStart.Name = "dtpAnlStart"
        Me.dtpAnlStart.Size = New System.Drawing.Size(200, 24)
        Me.dtpAnlStart.TabIndex = 19
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(165, 49)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(55, 18)
        Me.Label37.TabIndex = 20
        Me.Label37.Text = "Début :"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(435, 49)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(36, 18)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "Fin :"
        '
        'dtpAnlEnd
        '
        Me.dtpAnlEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAnlEnd.Location = New System.Drawing.Point(489, 45)
        Me.dtpAnlEnd.Name = "dtpAnlEnd"
        Me.dtpAnlEnd.Size = New System.Drawing.Size(200, 24)
        Me.dtpAnlEnd.TabIndex = 21
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtAnlJobnumber)
        Me.GroupBox6.Controls.Add(Me.txtAnlProjectTitle)
        Me.GroupBox6.Controls.Add(Me.Label39)
        Me.GroupBox6.Controls.Add(Me.Label40)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(705, 57)
        Me.GroupBox6.TabIndex = 28
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Informations sur le projet"
        '
        'txtAnlJobnumber
        '
        Me.txtAnlJobnumber.Location = New System.Drawing.Point(94, 21)
        Me.txtAnlJobnumber.Name = "txtAnlJobnumber"
        Me.txtAnlJobnumber.Size = New System.Drawing.Size(99, 24)
        Me.txtAnlJobnumber.TabIndex = 7
        '
        'txtAnlProjectTitle
        '
        Me.txtAnlProjectTitle.Location = New System.Drawing.Point(256, 21)
        Me.txtAnlProjectTitle.Name = "txtAnlProjectTitle"
        Me.txtAnlProjectTitle.Size = New System.Drawing.Size(433, 24)
        Me.txtAnlProjectTitle.TabIndex = 9
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(207, 24)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(45, 18)
        Me.Label39.TabIndex = 8
        Me.Label39.Text = "Titre :"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(22, 24)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(67, 18)
        Me.Label40.TabIndex = 6
        Me.Label40.Text = "# Projet :"
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(912, 56)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 2
        Me.picTitle.TabStop = False
        '
        'usrProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrProject"
        Me.Size = New System.Drawing.Size(912, 664)
        Me.grpProjectInfo.ResumeLayout(False)
        Me.tbcInfo.ResumeLayout(False)
        Me.tabProject.ResumeLayout(False)
        Me.tabProject.PerformLayout()
        Me.tabProjectContent.ResumeLayout(False)
        Me.tabProjectContent.PerformLayout()
        Me.grpElement.ResumeLayout(False)
        Me.grpElement.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpHeritances.ResumeLayout(False)
        Me.grpProjectContain.ResumeLayout(False)
        Me.TabClient.ResumeLayout(False)
        Me.TabClient.PerformLayout()
        Me.TabShipping.ResumeLayout(False)
        Me.TabShipping.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.tabConfig.ResumeLayout(False)
        Me.tabConfig.PerformLayout()
        Me.tabAnalyse.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
