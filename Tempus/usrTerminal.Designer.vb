Partial Class usrTerminal
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlMAINHome = New System.Windows.Forms.Panel
        Me.lblError = New System.Windows.Forms.Label
        Me.lnkOptions = New System.Windows.Forms.LinkLabel
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblElrovo = New System.Windows.Forms.Label
        Me.lblDots = New System.Windows.Forms.Label
        Me.pnlDate = New System.Windows.Forms.Panel
        Me.pnlTitleDate = New System.Windows.Forms.Panel
        Me.lblDateTitle = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.pnlHour = New System.Windows.Forms.Panel
        Me.pnlTitleHour = New System.Windows.Forms.Panel
        Me.lblHourTitle = New System.Windows.Forms.Label
        Me.lblHour = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.pnlTitleHome = New System.Windows.Forms.Panel
        Me.lblHomeTitle = New System.Windows.Forms.Label
        Me.lblMsg1 = New System.Windows.Forms.Label
        Me.txtMat = New System.Windows.Forms.TextBox
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.tmrState = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMAINGoto = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnDone = New System.Windows.Forms.Button
        Me.LineShape7 = New elrovo.powerpacks.vs.LineShape
        Me.LineShape6 = New elrovo.powerpacks.vs.LineShape
        Me.lblProjectAlt = New System.Windows.Forms.Label
        Me.lblBreak = New System.Windows.Forms.Label
        Me.lblOut = New System.Windows.Forms.Label
        Me.btnGotoBack = New System.Windows.Forms.Button
        Me.btnEmployeeServices = New System.Windows.Forms.Button
        Me.btnProjectAlt = New System.Windows.Forms.Button
        Me.btnBreak = New System.Windows.Forms.Button
        Me.btnOut = New System.Windows.Forms.Button
        Me.lblWtd = New System.Windows.Forms.Label
        Me.lblGotoElrovo = New System.Windows.Forms.Label
        Me.lblGotoDots = New System.Windows.Forms.Label
        Me.picGotoEmployee = New System.Windows.Forms.PictureBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblGotoEmployeeName = New System.Windows.Forms.Label
        Me.RectangleShape1 = New elrovo.powerpacks.vs.RectangleShape
        Me.pnlMAINmsg = New System.Windows.Forms.Panel
        Me.txtMatSISO = New System.Windows.Forms.TextBox
        Me.LineShape10 = New elrovo.powerpacks.vs.LineShape
        Me.LineShape9 = New elrovo.powerpacks.vs.LineShape
        Me.LineShape8 = New elrovo.powerpacks.vs.LineShape
        Me.lblEmployeeMessage = New System.Windows.Forms.Label
        Me.lblMsgEmp = New System.Windows.Forms.Label
        Me.lblMessageIN = New System.Windows.Forms.Label
        Me.lblmsgElrovo = New System.Windows.Forms.Label
        Me.lblMsgDots = New System.Windows.Forms.Label
        Me.picEmployee = New System.Windows.Forms.PictureBox
        Me.pnlConf = New System.Windows.Forms.Panel
        Me.lblTitleMessage = New System.Windows.Forms.Label
        Me.lblEmployeeName = New System.Windows.Forms.Label
        Me.pnlMAINproject = New System.Windows.Forms.Panel
        Me.LineShape5 = New elrovo.powerpacks.vs.LineShape
        Me.LineShape4 = New elrovo.powerpacks.vs.LineShape
        Me.btnProjectCancel = New System.Windows.Forms.Button
        Me.lblRoot = New System.Windows.Forms.Label
        Me.dtgProjectList = New System.Windows.Forms.DataGridView
        Me.ColItemNum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colJob = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtProject = New System.Windows.Forms.TextBox
        Me.lblSelectProject = New System.Windows.Forms.Label
        Me.btnEnterProject = New System.Windows.Forms.Button
        Me.pnlTitleProject = New System.Windows.Forms.Panel
        Me.lblProject = New System.Windows.Forms.Label
        Me.lblProjectIcon = New System.Windows.Forms.Label
        Me.pnlMAINError = New System.Windows.Forms.Panel
        Me.LineShape11 = New elrovo.powerpacks.vs.LineShape
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblErrorLogo = New System.Windows.Forms.Label
        Me.lblErrorDetails = New System.Windows.Forms.Label
        Me.lblErrorTitleDetails = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblErrorTitle = New System.Windows.Forms.Label
        Me.pnlRegister = New System.Windows.Forms.Panel
        Me.LineShape2 = New elrovo.powerpacks.vs.LineShape
        Me.LineShape1 = New elrovo.powerpacks.vs.LineShape
        Me.lblServiceEmployeeName = New System.Windows.Forms.Label
        Me.lblRH = New System.Windows.Forms.Label
        Me.dtgRegister = New System.Windows.Forms.DataGridView
        Me.colDay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTimeIn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTimeOut = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTemps = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnRegisterBack = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblTitleRegister = New System.Windows.Forms.Label
        Me.pnlPassword = New System.Windows.Forms.Panel
        Me.LineShape3 = New elrovo.powerpacks.vs.LineShape
        Me.lblPasswordLogo = New System.Windows.Forms.Label
        Me.btnPassword = New System.Windows.Forms.Button
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.lblPasswordTitleLabel = New System.Windows.Forms.Label
        Me.lblPasswordREq = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.pnlMAINHome.SuspendLayout()
        Me.pnlDate.SuspendLayout()
        Me.pnlTitleDate.SuspendLayout()
        Me.pnlHour.SuspendLayout()
        Me.pnlTitleHour.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTitleHome.SuspendLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMAINGoto.SuspendLayout()
        CType(Me.picGotoEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.pnlMAINmsg.SuspendLayout()
        CType(Me.picEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConf.SuspendLayout()
        Me.pnlMAINproject.SuspendLayout()
        CType(Me.dtgProjectList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTitleProject.SuspendLayout()
        Me.pnlMAINError.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlRegister.SuspendLayout()
        CType(Me.dtgRegister, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.pnlPassword.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMAINHome
        '
        Me.pnlMAINHome.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlMAINHome.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMAINHome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMAINHome.Controls.Add(Me.lblError)
        Me.pnlMAINHome.Controls.Add(Me.lnkOptions)
        Me.pnlMAINHome.Controls.Add(Me.lblVersion)
        Me.pnlMAINHome.Controls.Add(Me.lblElrovo)
        Me.pnlMAINHome.Controls.Add(Me.lblDots)
        Me.pnlMAINHome.Controls.Add(Me.pnlDate)
        Me.pnlMAINHome.Controls.Add(Me.pnlHour)
        Me.pnlMAINHome.Controls.Add(Me.picLogo)
        Me.pnlMAINHome.Controls.Add(Me.pnlTitleHome)
        Me.pnlMAINHome.Controls.Add(Me.lblMsg1)
        Me.pnlMAINHome.Controls.Add(Me.txtMat)
        Me.pnlMAINHome.Location = New System.Drawing.Point(0, 162)
        Me.pnlMAINHome.MaximumSize = New System.Drawing.Size(750, 700)
        Me.pnlMAINHome.MinimumSize = New System.Drawing.Size(545, 417)
        Me.pnlMAINHome.Name = "pnlMAINHome"
        Me.pnlMAINHome.Size = New System.Drawing.Size(545, 456)
        Me.pnlMAINHome.TabIndex = 3
        '
        'lblError
        '
        Me.lblError.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(39, 241)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(467, 27)
        Me.lblError.TabIndex = 11
        Me.lblError.Text = "{ErrorMsg}"
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblError.Visible = False
        '
        'lnkOptions
        '
        Me.lnkOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkOptions.AutoSize = True
        Me.lnkOptions.Location = New System.Drawing.Point(6, 433)
        Me.lnkOptions.Name = "lnkOptions"
        Me.lnkOptions.Size = New System.Drawing.Size(105, 13)
        Me.lnkOptions.TabIndex = 10
        Me.lnkOptions.TabStop = True
        Me.lnkOptions.Text = "Options du système.."
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(6, 415)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(87, 13)
        Me.lblVersion.TabIndex = 9
        Me.lblVersion.Text = "Version : 4.01.08"
        '
        'lblElrovo
        '
        Me.lblElrovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblElrovo.Font = New System.Drawing.Font("Century Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElrovo.Location = New System.Drawing.Point(417, 420)
        Me.lblElrovo.Name = "lblElrovo"
        Me.lblElrovo.Size = New System.Drawing.Size(127, 30)
        Me.lblElrovo.TabIndex = 7
        Me.lblElrovo.Text = "Elrovo"
        Me.lblElrovo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDots
        '
        Me.lblDots.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDots.AutoSize = True
        Me.lblDots.Font = New System.Drawing.Font("Arial Black", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDots.ForeColor = System.Drawing.Color.Blue
        Me.lblDots.Location = New System.Drawing.Point(391, 414)
        Me.lblDots.Name = "lblDots"
        Me.lblDots.Size = New System.Drawing.Size(35, 38)
        Me.lblDots.TabIndex = 8
        Me.lblDots.Text = ".:"
        '
        'pnlDate
        '
        Me.pnlDate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDate.Controls.Add(Me.pnlTitleDate)
        Me.pnlDate.Controls.Add(Me.lblDate)
        Me.pnlDate.Location = New System.Drawing.Point(301, 309)
        Me.pnlDate.Name = "pnlDate"
        Me.pnlDate.Size = New System.Drawing.Size(209, 79)
        Me.pnlDate.TabIndex = 6
        '
        'pnlTitleDate
        '
        Me.pnlTitleDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTitleDate.BackColor = System.Drawing.Color.RoyalBlue
        Me.pnlTitleDate.Controls.Add(Me.lblDateTitle)
        Me.pnlTitleDate.Location = New System.Drawing.Point(3, 3)
        Me.pnlTitleDate.Name = "pnlTitleDate"
        Me.pnlTitleDate.Size = New System.Drawing.Size(201, 21)
        Me.pnlTitleDate.TabIndex = 4
        '
        'lblDateTitle
        '
        Me.lblDateTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDateTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTitle.ForeColor = System.Drawing.Color.Khaki
        Me.lblDateTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblDateTitle.Name = "lblDateTitle"
        Me.lblDateTitle.Size = New System.Drawing.Size(201, 21)
        Me.lblDateTitle.TabIndex = 2
        Me.lblDateTitle.Text = "Date"
        Me.lblDateTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.ForeColor = System.Drawing.Color.DimGray
        Me.lblDate.Location = New System.Drawing.Point(6, 29)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(198, 41)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "2013-02-01"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHour
        '
        Me.pnlHour.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.pnlHour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlHour.Controls.Add(Me.pnlTitleHour)
        Me.pnlHour.Controls.Add(Me.lblHour)
        Me.pnlHour.Location = New System.Drawing.Point(31, 309)
        Me.pnlHour.Name = "pnlHour"
        Me.pnlHour.Size = New System.Drawing.Size(209, 79)
        Me.pnlHour.TabIndex = 5
        '
        'pnlTitleHour
        '
        Me.pnlTitleHour.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTitleHour.BackColor = System.Drawing.Color.RoyalBlue
        Me.pnlTitleHour.Controls.Add(Me.lblHourTitle)
        Me.pnlTitleHour.Location = New System.Drawing.Point(3, 3)
        Me.pnlTitleHour.Name = "pnlTitleHour"
        Me.pnlTitleHour.Size = New System.Drawing.Size(201, 21)
        Me.pnlTitleHour.TabIndex = 4
        '
        'lblHourTitle
        '
        Me.lblHourTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHourTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHourTitle.ForeColor = System.Drawing.Color.Khaki
        Me.lblHourTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblHourTitle.Name = "lblHourTitle"
        Me.lblHourTitle.Size = New System.Drawing.Size(201, 21)
        Me.lblHourTitle.TabIndex = 2
        Me.lblHourTitle.Text = "Heure"
        Me.lblHourTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHour
        '
        Me.lblHour.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHour.ForeColor = System.Drawing.Color.DimGray
        Me.lblHour.Location = New System.Drawing.Point(28, 37)
        Me.lblHour.Name = "lblHour"
        Me.lblHour.Size = New System.Drawing.Size(154, 25)
        Me.lblHour.TabIndex = 0
        Me.lblHour.Text = "12:00"
        Me.lblHour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picLogo
        '
        Me.picLogo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picLogo.Location = New System.Drawing.Point(172, 53)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(199, 79)
        Me.picLogo.TabIndex = 3
        Me.picLogo.TabStop = False
        '
        'pnlTitleHome
        '
        Me.pnlTitleHome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTitleHome.BackColor = System.Drawing.Color.RoyalBlue
        Me.pnlTitleHome.Controls.Add(Me.lblHomeTitle)
        Me.pnlTitleHome.Location = New System.Drawing.Point(4, 3)
        Me.pnlTitleHome.Name = "pnlTitleHome"
        Me.pnlTitleHome.Size = New System.Drawing.Size(536, 44)
        Me.pnlTitleHome.TabIndex = 2
        '
        'lblHomeTitle
        '
        Me.lblHomeTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHomeTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHomeTitle.ForeColor = System.Drawing.Color.Khaki
        Me.lblHomeTitle.Location = New System.Drawing.Point(32, 0)
        Me.lblHomeTitle.Name = "lblHomeTitle"
        Me.lblHomeTitle.Size = New System.Drawing.Size(472, 38)
        Me.lblHomeTitle.TabIndex = 2
        Me.lblHomeTitle.Text = "Station d'accueil"
        Me.lblHomeTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsg1
        '
        Me.lblMsg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg1.Location = New System.Drawing.Point(36, 135)
        Me.lblMsg1.Name = "lblMsg1"
        Me.lblMsg1.Size = New System.Drawing.Size(472, 62)
        Me.lblMsg1.TabIndex = 1
        Me.lblMsg1.Text = "Veuillez utiliser votre carte ou entrer votre numéro de matricule"
        Me.lblMsg1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtMat
        '
        Me.txtMat.AcceptsReturn = True
        Me.txtMat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMat.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMat.Location = New System.Drawing.Point(151, 203)
        Me.txtMat.Name = "txtMat"
        Me.txtMat.Size = New System.Drawing.Size(244, 35)
        Me.txtMat.TabIndex = 0
        Me.txtMat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(844, 45)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 4
        Me.picTitle.TabStop = False
        '
        'tmrState
        '
        Me.tmrState.Interval = 1000
        '
        'pnlMAINGoto
        '
        Me.pnlMAINGoto.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlMAINGoto.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMAINGoto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMAINGoto.Controls.Add(Me.Label1)
        Me.pnlMAINGoto.Controls.Add(Me.btnDone)
        Me.pnlMAINGoto.Controls.Add(Me.LineShape7)
        Me.pnlMAINGoto.Controls.Add(Me.LineShape6)
        Me.pnlMAINGoto.Controls.Add(Me.lblProjectAlt)
        Me.pnlMAINGoto.Controls.Add(Me.lblBreak)
        Me.pnlMAINGoto.Controls.Add(Me.lblOut)
        Me.pnlMAINGoto.Controls.Add(Me.btnGotoBack)
        Me.pnlMAINGoto.Controls.Add(Me.btnEmployeeServices)
        Me.pnlMAINGoto.Controls.Add(Me.btnProjectAlt)
        Me.pnlMAINGoto.Controls.Add(Me.btnBreak)
        Me.pnlMAINGoto.Controls.Add(Me.btnOut)
        Me.pnlMAINGoto.Controls.Add(Me.lblWtd)
        Me.pnlMAINGoto.Controls.Add(Me.lblGotoElrovo)
        Me.pnlMAINGoto.Controls.Add(Me.lblGotoDots)
        Me.pnlMAINGoto.Controls.Add(Me.picGotoEmployee)
        Me.pnlMAINGoto.Controls.Add(Me.Panel6)
        Me.pnlMAINGoto.Controls.Add(Me.lblGotoEmployeeName)
        Me.pnlMAINGoto.Controls.Add(Me.RectangleShape1)
        Me.pnlMAINGoto.Location = New System.Drawing.Point(213, 48)
        Me.pnlMAINGoto.MaximumSize = New System.Drawing.Size(750, 700)
        Me.pnlMAINGoto.MinimumSize = New System.Drawing.Size(2, 417)
        Me.pnlMAINGoto.Name = "pnlMAINGoto"
        Me.pnlMAINGoto.Size = New System.Drawing.Size(525, 503)
        Me.pnlMAINGoto.TabIndex = 5
        Me.pnlMAINGoto.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Webdings", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkViolet
        Me.Label1.Location = New System.Drawing.Point(75, 337)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 36)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "a"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDone
        '
        Me.btnDone.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDone.BackColor = System.Drawing.SystemColors.Control
        Me.btnDone.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnDone.FlatAppearance.BorderSize = 3
        Me.btnDone.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.Image = My.Resources.ResShared.btn0
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDone.Location = New System.Drawing.Point(105, 335)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(341, 41)
        Me.btnDone.TabIndex = 28
        Me.btnDone.Text = "Appliquer l'état Terminé"
        Me.btnDone.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDone.UseVisualStyleBackColor = False
        '
        'LineShape7
        '
        Me.LineShape7.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape7.BackColor = System.Drawing.Color.Transparent
        Me.LineShape7.BorderColor = System.Drawing.Color.Gray
        Me.LineShape7.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape7.BorderWidth = 3
        Me.LineShape7.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape7.Location = New System.Drawing.Point(105, 377)
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.Size = New System.Drawing.Size(341, 12)
        Me.LineShape7.TabIndex = 26
        Me.LineShape7.X1 = 105
        Me.LineShape7.X2 = 446
        Me.LineShape7.Y1 = 377
        Me.LineShape7.Y2 = 389
        '
        'LineShape6
        '
        Me.LineShape6.BackColor = System.Drawing.Color.Transparent
        Me.LineShape6.BorderColor = System.Drawing.Color.Gray
        Me.LineShape6.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape6.BorderWidth = 3
        Me.LineShape6.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape6.Location = New System.Drawing.Point(0, 156)
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.Size = New System.Drawing.Size(521, 12)
        Me.LineShape6.TabIndex = 25
        Me.LineShape6.X1 = 0
        Me.LineShape6.X2 = 521
        Me.LineShape6.Y1 = 156
        Me.LineShape6.Y2 = 168
        '
        'lblProjectAlt
        '
        Me.lblProjectAlt.Font = New System.Drawing.Font("Webdings", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblProjectAlt.ForeColor = System.Drawing.Color.Green
        Me.lblProjectAlt.Location = New System.Drawing.Point(74, 292)
        Me.lblProjectAlt.Name = "lblProjectAlt"
        Me.lblProjectAlt.Size = New System.Drawing.Size(30, 36)
        Me.lblProjectAlt.TabIndex = 18
        Me.lblProjectAlt.Text = "2"
        Me.lblProjectAlt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBreak
        '
        Me.lblBreak.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblBreak.ForeColor = System.Drawing.Color.Orange
        Me.lblBreak.Location = New System.Drawing.Point(74, 245)
        Me.lblBreak.Name = "lblBreak"
        Me.lblBreak.Size = New System.Drawing.Size(30, 36)
        Me.lblBreak.TabIndex = 17
        Me.lblBreak.Text = ";"
        Me.lblBreak.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOut
        '
        Me.lblOut.Font = New System.Drawing.Font("Webdings", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblOut.ForeColor = System.Drawing.Color.Red
        Me.lblOut.Location = New System.Drawing.Point(74, 198)
        Me.lblOut.Name = "lblOut"
        Me.lblOut.Size = New System.Drawing.Size(30, 36)
        Me.lblOut.TabIndex = 16
        Me.lblOut.Text = "<"
        Me.lblOut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnGotoBack
        '
        Me.btnGotoBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGotoBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnGotoBack.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnGotoBack.FlatAppearance.BorderSize = 3
        Me.btnGotoBack.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGotoBack.Image = My.Resources.ResShared.btn5
        Me.btnGotoBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGotoBack.Location = New System.Drawing.Point(105, 435)
        Me.btnGotoBack.Name = "btnGotoBack"
        Me.btnGotoBack.Size = New System.Drawing.Size(341, 35)
        Me.btnGotoBack.TabIndex = 14
        Me.btnGotoBack.Text = "Ne rien faire (retour)"
        Me.btnGotoBack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGotoBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGotoBack.UseVisualStyleBackColor = False
        '
        'btnEmployeeServices
        '
        Me.btnEmployeeServices.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEmployeeServices.BackColor = System.Drawing.SystemColors.Control
        Me.btnEmployeeServices.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnEmployeeServices.FlatAppearance.BorderSize = 3
        Me.btnEmployeeServices.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmployeeServices.Image = My.Resources.ResShared.btn4
        Me.btnEmployeeServices.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmployeeServices.Location = New System.Drawing.Point(105, 392)
        Me.btnEmployeeServices.Name = "btnEmployeeServices"
        Me.btnEmployeeServices.Size = New System.Drawing.Size(341, 37)
        Me.btnEmployeeServices.TabIndex = 13
        Me.btnEmployeeServices.Text = "Services aux employés"
        Me.btnEmployeeServices.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEmployeeServices.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEmployeeServices.UseVisualStyleBackColor = False
        '
        'btnProjectAlt
        '
        Me.btnProjectAlt.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProjectAlt.BackColor = System.Drawing.SystemColors.Control
        Me.btnProjectAlt.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnProjectAlt.FlatAppearance.BorderSize = 3
        Me.btnProjectAlt.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProjectAlt.Image = My.Resources.ResShared.btn3
        Me.btnProjectAlt.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProjectAlt.Location = New System.Drawing.Point(105, 289)
        Me.btnProjectAlt.Name = "btnProjectAlt"
        Me.btnProjectAlt.Size = New System.Drawing.Size(341, 41)
        Me.btnProjectAlt.TabIndex = 12
        Me.btnProjectAlt.Text = "Changer de projet"
        Me.btnProjectAlt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProjectAlt.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnProjectAlt.UseVisualStyleBackColor = False
        '
        'btnBreak
        '
        Me.btnBreak.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBreak.BackColor = System.Drawing.SystemColors.Control
        Me.btnBreak.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnBreak.FlatAppearance.BorderSize = 3
        Me.btnBreak.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBreak.Image = My.Resources.ResShared.btn2
        Me.btnBreak.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBreak.Location = New System.Drawing.Point(105, 242)
        Me.btnBreak.Name = "btnBreak"
        Me.btnBreak.Size = New System.Drawing.Size(341, 41)
        Me.btnBreak.TabIndex = 11
        Me.btnBreak.Text = "Aller en pause"
        Me.btnBreak.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBreak.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBreak.UseVisualStyleBackColor = False
        '
        'btnOut
        '
        Me.btnOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOut.BackColor = System.Drawing.SystemColors.Control
        Me.btnOut.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnOut.FlatAppearance.BorderSize = 3
        Me.btnOut.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut.Image = My.Resources.ResShared.btn1
        Me.btnOut.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOut.Location = New System.Drawing.Point(105, 195)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(341, 41)
        Me.btnOut.TabIndex = 10
        Me.btnOut.Text = "Sortir"
        Me.btnOut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOut.UseVisualStyleBackColor = False
        '
        'lblWtd
        '
        Me.lblWtd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWtd.Location = New System.Drawing.Point(74, 165)
        Me.lblWtd.Name = "lblWtd"
        Me.lblWtd.Size = New System.Drawing.Size(395, 22)
        Me.lblWtd.TabIndex = 9
        Me.lblWtd.Text = "Que voulez-vous faire?"
        Me.lblWtd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGotoElrovo
        '
        Me.lblGotoElrovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGotoElrovo.Font = New System.Drawing.Font("Century Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGotoElrovo.Location = New System.Drawing.Point(396, 474)
        Me.lblGotoElrovo.Name = "lblGotoElrovo"
        Me.lblGotoElrovo.Size = New System.Drawing.Size(127, 30)
        Me.lblGotoElrovo.TabIndex = 7
        Me.lblGotoElrovo.Text = "Elrovo"
        Me.lblGotoElrovo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGotoDots
        '
        Me.lblGotoDots.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGotoDots.AutoSize = True
        Me.lblGotoDots.Font = New System.Drawing.Font("Arial Black", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGotoDots.ForeColor = System.Drawing.Color.Blue
        Me.lblGotoDots.Location = New System.Drawing.Point(373, 468)
        Me.lblGotoDots.Name = "lblGotoDots"
        Me.lblGotoDots.Size = New System.Drawing.Size(35, 38)
        Me.lblGotoDots.TabIndex = 8
        Me.lblGotoDots.Text = ".:"
        '
        'picGotoEmployee
        '
        Me.picGotoEmployee.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picGotoEmployee.Location = New System.Drawing.Point(68, 53)
        Me.picGotoEmployee.Name = "picGotoEmployee"
        Me.picGotoEmployee.Size = New System.Drawing.Size(76, 97)
        Me.picGotoEmployee.TabIndex = 3
        Me.picGotoEmployee.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BackColor = System.Drawing.Color.RoyalBlue
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Location = New System.Drawing.Point(4, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(516, 44)
        Me.Panel6.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Khaki
        Me.Label8.Location = New System.Drawing.Point(32, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(452, 38)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Validations"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblGotoEmployeeName
        '
        Me.lblGotoEmployeeName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGotoEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGotoEmployeeName.Location = New System.Drawing.Point(125, 63)
        Me.lblGotoEmployeeName.Name = "lblGotoEmployeeName"
        Me.lblGotoEmployeeName.Size = New System.Drawing.Size(395, 73)
        Me.lblGotoEmployeeName.TabIndex = 1
        Me.lblGotoEmployeeName.Text = "{Employee Name and Last Name}"
        Me.lblGotoEmployeeName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RectangleShape1.BackColor = System.Drawing.Color.Transparent
        Me.RectangleShape1.BorderColor = System.Drawing.Color.Black
        Me.RectangleShape1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.RectangleShape1.BorderWidth = 1
        Me.RectangleShape1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RectangleShape1.Location = New System.Drawing.Point(103, 193)
        Me.RectangleShape1.Movable = False
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(344, 44)
        Me.RectangleShape1.TabIndex = 27
        '
        'pnlMAINmsg
        '
        Me.pnlMAINmsg.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlMAINmsg.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMAINmsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMAINmsg.Controls.Add(Me.txtMatSISO)
        Me.pnlMAINmsg.Controls.Add(Me.LineShape10)
        Me.pnlMAINmsg.Controls.Add(Me.LineShape9)
        Me.pnlMAINmsg.Controls.Add(Me.LineShape8)
        Me.pnlMAINmsg.Controls.Add(Me.lblEmployeeMessage)
        Me.pnlMAINmsg.Controls.Add(Me.lblMsgEmp)
        Me.pnlMAINmsg.Controls.Add(Me.lblMessageIN)
        Me.pnlMAINmsg.Controls.Add(Me.lblmsgElrovo)
        Me.pnlMAINmsg.Controls.Add(Me.lblMsgDots)
        Me.pnlMAINmsg.Controls.Add(Me.picEmployee)
        Me.pnlMAINmsg.Controls.Add(Me.pnlConf)
        Me.pnlMAINmsg.Controls.Add(Me.lblEmployeeName)
        Me.pnlMAINmsg.Location = New System.Drawing.Point(369, 598)
        Me.pnlMAINmsg.MaximumSize = New System.Drawing.Size(750, 700)
        Me.pnlMAINmsg.MinimumSize = New System.Drawing.Size(2, 417)
        Me.pnlMAINmsg.Name = "pnlMAINmsg"
        Me.pnlMAINmsg.Size = New System.Drawing.Size(474, 417)
        Me.pnlMAINmsg.TabIndex = 6
        Me.pnlMAINmsg.Visible = False
        '
        'txtMatSISO
        '
        Me.txtMatSISO.AcceptsReturn = True
        Me.txtMatSISO.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMatSISO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMatSISO.Location = New System.Drawing.Point(18, 420)
        Me.txtMatSISO.Name = "txtMatSISO"
        Me.txtMatSISO.Size = New System.Drawing.Size(13, 20)
        Me.txtMatSISO.TabIndex = 27
        Me.txtMatSISO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LineShape10
        '
        Me.LineShape10.BackColor = System.Drawing.Color.Transparent
        Me.LineShape10.BorderColor = System.Drawing.Color.DarkGray
        Me.LineShape10.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape10.BorderWidth = 3
        Me.LineShape10.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape10.Location = New System.Drawing.Point(3, 350)
        Me.LineShape10.Name = "LineShape10"
        Me.LineShape10.Size = New System.Drawing.Size(521, 12)
        Me.LineShape10.TabIndex = 26
        Me.LineShape10.X1 = 3
        Me.LineShape10.X2 = 524
        Me.LineShape10.Y1 = 350
        Me.LineShape10.Y2 = 362
        '
        'LineShape9
        '
        Me.LineShape9.BackColor = System.Drawing.Color.Transparent
        Me.LineShape9.BorderColor = System.Drawing.Color.DarkGray
        Me.LineShape9.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape9.BorderWidth = 3
        Me.LineShape9.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape9.Location = New System.Drawing.Point(4, 258)
        Me.LineShape9.Name = "LineShape9"
        Me.LineShape9.Size = New System.Drawing.Size(521, 12)
        Me.LineShape9.TabIndex = 25
        Me.LineShape9.X1 = 4
        Me.LineShape9.X2 = 525
        Me.LineShape9.Y1 = 258
        Me.LineShape9.Y2 = 270
        '
        'LineShape8
        '
        Me.LineShape8.BackColor = System.Drawing.Color.Transparent
        Me.LineShape8.BorderColor = System.Drawing.Color.DarkGray
        Me.LineShape8.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape8.BorderWidth = 3
        Me.LineShape8.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape8.Location = New System.Drawing.Point(4, 123)
        Me.LineShape8.Name = "LineShape8"
        Me.LineShape8.Size = New System.Drawing.Size(521, 12)
        Me.LineShape8.TabIndex = 25
        Me.LineShape8.X1 = 4
        Me.LineShape8.X2 = 525
        Me.LineShape8.Y1 = 123
        Me.LineShape8.Y2 = 135
        '
        'lblEmployeeMessage
        '
        Me.lblEmployeeMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmployeeMessage.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblEmployeeMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEmployeeMessage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeMessage.Location = New System.Drawing.Point(121, 276)
        Me.lblEmployeeMessage.Name = "lblEmployeeMessage"
        Me.lblEmployeeMessage.Size = New System.Drawing.Size(316, 57)
        Me.lblEmployeeMessage.TabIndex = 17
        '
        'lblMsgEmp
        '
        Me.lblMsgEmp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsgEmp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgEmp.Location = New System.Drawing.Point(26, 276)
        Me.lblMsgEmp.Name = "lblMsgEmp"
        Me.lblMsgEmp.Size = New System.Drawing.Size(89, 52)
        Me.lblMsgEmp.TabIndex = 16
        Me.lblMsgEmp.Text = "Message à l'employé:"
        Me.lblMsgEmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMessageIN
        '
        Me.lblMessageIN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessageIN.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessageIN.Location = New System.Drawing.Point(41, 67)
        Me.lblMessageIN.Name = "lblMessageIN"
        Me.lblMessageIN.Size = New System.Drawing.Size(396, 60)
        Me.lblMessageIN.TabIndex = 9
        Me.lblMessageIN.Text = "Bienvenue"
        Me.lblMessageIN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblmsgElrovo
        '
        Me.lblmsgElrovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblmsgElrovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmsgElrovo.Location = New System.Drawing.Point(346, 384)
        Me.lblmsgElrovo.Name = "lblmsgElrovo"
        Me.lblmsgElrovo.Size = New System.Drawing.Size(127, 30)
        Me.lblmsgElrovo.TabIndex = 7
        Me.lblmsgElrovo.Text = "Elrovo"
        Me.lblmsgElrovo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMsgDots
        '
        Me.lblMsgDots.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMsgDots.AutoSize = True
        Me.lblMsgDots.Font = New System.Drawing.Font("Arial Black", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgDots.ForeColor = System.Drawing.Color.Blue
        Me.lblMsgDots.Location = New System.Drawing.Point(320, 378)
        Me.lblMsgDots.Name = "lblMsgDots"
        Me.lblMsgDots.Size = New System.Drawing.Size(35, 38)
        Me.lblMsgDots.TabIndex = 8
        Me.lblMsgDots.Text = ".:"
        '
        'picEmployee
        '
        Me.picEmployee.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picEmployee.Location = New System.Drawing.Point(29, 153)
        Me.picEmployee.Name = "picEmployee"
        Me.picEmployee.Size = New System.Drawing.Size(76, 97)
        Me.picEmployee.TabIndex = 3
        Me.picEmployee.TabStop = False
        '
        'pnlConf
        '
        Me.pnlConf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlConf.BackColor = System.Drawing.Color.RoyalBlue
        Me.pnlConf.Controls.Add(Me.lblTitleMessage)
        Me.pnlConf.Location = New System.Drawing.Point(4, 3)
        Me.pnlConf.Name = "pnlConf"
        Me.pnlConf.Size = New System.Drawing.Size(465, 44)
        Me.pnlConf.TabIndex = 2
        '
        'lblTitleMessage
        '
        Me.lblTitleMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitleMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleMessage.ForeColor = System.Drawing.Color.Khaki
        Me.lblTitleMessage.Location = New System.Drawing.Point(32, 0)
        Me.lblTitleMessage.Name = "lblTitleMessage"
        Me.lblTitleMessage.Size = New System.Drawing.Size(401, 38)
        Me.lblTitleMessage.TabIndex = 2
        Me.lblTitleMessage.Text = "Confirmation"
        Me.lblTitleMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEmployeeName
        '
        Me.lblEmployeeName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeName.Location = New System.Drawing.Point(111, 163)
        Me.lblEmployeeName.Name = "lblEmployeeName"
        Me.lblEmployeeName.Size = New System.Drawing.Size(344, 73)
        Me.lblEmployeeName.TabIndex = 1
        Me.lblEmployeeName.Text = "{Employee Name and Last Name}"
        Me.lblEmployeeName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMAINproject
        '
        Me.pnlMAINproject.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.pnlMAINproject.BackColor = System.Drawing.SystemColors.Control
        Me.pnlMAINproject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMAINproject.Controls.Add(Me.LineShape5)
        Me.pnlMAINproject.Controls.Add(Me.LineShape4)
        Me.pnlMAINproject.Controls.Add(Me.btnProjectCancel)
        Me.pnlMAINproject.Controls.Add(Me.lblRoot)
        Me.pnlMAINproject.Controls.Add(Me.dtgProjectList)
        Me.pnlMAINproject.Controls.Add(Me.txtProject)
        Me.pnlMAINproject.Controls.Add(Me.lblSelectProject)
        Me.pnlMAINproject.Controls.Add(Me.btnEnterProject)
        Me.pnlMAINproject.Controls.Add(Me.pnlTitleProject)
        Me.pnlMAINproject.Controls.Add(Me.lblProjectIcon)
        Me.pnlMAINproject.Location = New System.Drawing.Point(16, 72)
        Me.pnlMAINproject.MaximumSize = New System.Drawing.Size(750, 700)
        Me.pnlMAINproject.MinimumSize = New System.Drawing.Size(2, 417)
        Me.pnlMAINproject.Name = "pnlMAINproject"
        Me.pnlMAINproject.Size = New System.Drawing.Size(533, 479)
        Me.pnlMAINproject.TabIndex = 7
        Me.pnlMAINproject.Visible = False
        '
        'LineShape5
        '
        Me.LineShape5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape5.BackColor = System.Drawing.Color.Transparent
        Me.LineShape5.BorderColor = System.Drawing.Color.Gray
        Me.LineShape5.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape5.BorderWidth = 3
        Me.LineShape5.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape5.Location = New System.Drawing.Point(2, 68)
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.Size = New System.Drawing.Size(529, 12)
        Me.LineShape5.TabIndex = 25
        Me.LineShape5.X1 = 2
        Me.LineShape5.X2 = 531
        Me.LineShape5.Y1 = 68
        Me.LineShape5.Y2 = 80
        '
        'LineShape4
        '
        Me.LineShape4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape4.BackColor = System.Drawing.Color.Transparent
        Me.LineShape4.BorderColor = System.Drawing.Color.Gray
        Me.LineShape4.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape4.BorderWidth = 3
        Me.LineShape4.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape4.Location = New System.Drawing.Point(1, 420)
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.Size = New System.Drawing.Size(530, 12)
        Me.LineShape4.TabIndex = 24
        Me.LineShape4.X1 = 1
        Me.LineShape4.X2 = 531
        Me.LineShape4.Y1 = 420
        Me.LineShape4.Y2 = 432
        '
        'btnProjectCancel
        '
        Me.btnProjectCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnProjectCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnProjectCancel.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnProjectCancel.FlatAppearance.BorderSize = 3
        Me.btnProjectCancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProjectCancel.Image = My.Resources.ResShared.btnMultiply
        Me.btnProjectCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProjectCancel.Location = New System.Drawing.Point(20, 437)
        Me.btnProjectCancel.Name = "btnProjectCancel"
        Me.btnProjectCancel.Size = New System.Drawing.Size(94, 37)
        Me.btnProjectCancel.TabIndex = 23
        Me.btnProjectCancel.Text = "Annuler"
        Me.btnProjectCancel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProjectCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnProjectCancel.UseVisualStyleBackColor = False
        '
        'lblRoot
        '
        Me.lblRoot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRoot.AutoSize = True
        Me.lblRoot.Location = New System.Drawing.Point(38, 408)
        Me.lblRoot.Name = "lblRoot"
        Me.lblRoot.Size = New System.Drawing.Size(13, 13)
        Me.lblRoot.TabIndex = 22
        Me.lblRoot.Text = ".:"
        '
        'dtgProjectList
        '
        Me.dtgProjectList.AllowUserToAddRows = False
        Me.dtgProjectList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgProjectList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dtgProjectList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgProjectList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColItemNum, Me.colJob, Me.colTitle})
        Me.dtgProjectList.Location = New System.Drawing.Point(20, 81)
        Me.dtgProjectList.Name = "dtgProjectList"
        Me.dtgProjectList.RowHeadersVisible = False
        Me.dtgProjectList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dtgProjectList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgProjectList.Size = New System.Drawing.Size(493, 324)
        Me.dtgProjectList.TabIndex = 21
        '
        'ColItemNum
        '
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColItemNum.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColItemNum.HeaderText = "#Saisie"
        Me.ColItemNum.Name = "ColItemNum"
        '
        'colJob
        '
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colJob.DefaultCellStyle = DataGridViewCellStyle11
        Me.colJob.HeaderText = "#Projet"
        Me.colJob.Name = "colJob"
        Me.colJob.Width = 120
        '
        'colTitle
        '
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colTitle.DefaultCellStyle = DataGridViewCellStyle12
        Me.colTitle.HeaderText = "Titre du Projet"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.Width = 2600
        '
        'txtProject
        '
        Me.txtProject.AcceptsReturn = True
        Me.txtProject.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProject.Location = New System.Drawing.Point(230, 438)
        Me.txtProject.Name = "txtProject"
        Me.txtProject.Size = New System.Drawing.Size(70, 35)
        Me.txtProject.TabIndex = 20
        Me.txtProject.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSelectProject
        '
        Me.lblSelectProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelectProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectProject.Location = New System.Drawing.Point(126, 40)
        Me.lblSelectProject.Name = "lblSelectProject"
        Me.lblSelectProject.Size = New System.Drawing.Size(387, 25)
        Me.lblSelectProject.TabIndex = 19
        Me.lblSelectProject.Text = "Veuillez sélectionner un projet"
        Me.lblSelectProject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnEnterProject
        '
        Me.btnEnterProject.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnterProject.BackColor = System.Drawing.SystemColors.Control
        Me.btnEnterProject.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnEnterProject.FlatAppearance.BorderSize = 3
        Me.btnEnterProject.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnterProject.Image = My.Resources.ResShared.btnEnter
        Me.btnEnterProject.Location = New System.Drawing.Point(331, 434)
        Me.btnEnterProject.Name = "btnEnterProject"
        Me.btnEnterProject.Size = New System.Drawing.Size(183, 41)
        Me.btnEnterProject.TabIndex = 14
        Me.btnEnterProject.Text = "  Valider"
        Me.btnEnterProject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnterProject.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEnterProject.UseVisualStyleBackColor = False
        '
        'pnlTitleProject
        '
        Me.pnlTitleProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTitleProject.BackColor = System.Drawing.Color.RoyalBlue
        Me.pnlTitleProject.Controls.Add(Me.lblProject)
        Me.pnlTitleProject.Location = New System.Drawing.Point(4, 3)
        Me.pnlTitleProject.Name = "pnlTitleProject"
        Me.pnlTitleProject.Size = New System.Drawing.Size(524, 34)
        Me.pnlTitleProject.TabIndex = 2
        '
        'lblProject
        '
        Me.lblProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProject.ForeColor = System.Drawing.Color.Khaki
        Me.lblProject.Location = New System.Drawing.Point(3, 0)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(518, 34)
        Me.lblProject.TabIndex = 2
        Me.lblProject.Text = "Projets"
        Me.lblProject.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProjectIcon
        '
        Me.lblProjectIcon.Font = New System.Drawing.Font("Webdings", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblProjectIcon.ForeColor = System.Drawing.Color.Green
        Me.lblProjectIcon.Location = New System.Drawing.Point(74, 35)
        Me.lblProjectIcon.Name = "lblProjectIcon"
        Me.lblProjectIcon.Size = New System.Drawing.Size(75, 36)
        Me.lblProjectIcon.TabIndex = 18
        Me.lblProjectIcon.Text = "2"
        Me.lblProjectIcon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMAINError
        '
        Me.pnlMAINError.BackColor = System.Drawing.Color.MistyRose
        Me.pnlMAINError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMAINError.Controls.Add(Me.LineShape11)
        Me.pnlMAINError.Controls.Add(Me.Button2)
        Me.pnlMAINError.Controls.Add(Me.lblErrorLogo)
        Me.pnlMAINError.Controls.Add(Me.lblErrorDetails)
        Me.pnlMAINError.Controls.Add(Me.lblErrorTitleDetails)
        Me.pnlMAINError.Controls.Add(Me.Panel2)
        Me.pnlMAINError.Location = New System.Drawing.Point(570, 525)
        Me.pnlMAINError.MaximumSize = New System.Drawing.Size(750, 700)
        Me.pnlMAINError.MinimumSize = New System.Drawing.Size(2, 217)
        Me.pnlMAINError.Name = "pnlMAINError"
        Me.pnlMAINError.Size = New System.Drawing.Size(519, 291)
        Me.pnlMAINError.TabIndex = 8
        Me.pnlMAINError.Visible = False
        '
        'LineShape11
        '
        Me.LineShape11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape11.BackColor = System.Drawing.Color.Transparent
        Me.LineShape11.BorderColor = System.Drawing.Color.Gray
        Me.LineShape11.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape11.BorderWidth = 3
        Me.LineShape11.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape11.Location = New System.Drawing.Point(8, 207)
        Me.LineShape11.Name = "LineShape11"
        Me.LineShape11.Size = New System.Drawing.Size(511, 12)
        Me.LineShape11.TabIndex = 25
        Me.LineShape11.X1 = 8
        Me.LineShape11.X2 = 519
        Me.LineShape11.Y1 = 207
        Me.LineShape11.Y2 = 219
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button2.FlatAppearance.BorderSize = 3
        Me.Button2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = My.Resources.ResShared.btn5
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(123, 238)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(282, 41)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "Accéder aux paramètres"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = False
        '
        'lblErrorLogo
        '
        Me.lblErrorLogo.Font = New System.Drawing.Font("Wingdings", 72.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblErrorLogo.ForeColor = System.Drawing.Color.Red
        Me.lblErrorLogo.Location = New System.Drawing.Point(23, 85)
        Me.lblErrorLogo.Name = "lblErrorLogo"
        Me.lblErrorLogo.Size = New System.Drawing.Size(93, 89)
        Me.lblErrorLogo.TabIndex = 18
        Me.lblErrorLogo.Text = "x"
        Me.lblErrorLogo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrorDetails
        '
        Me.lblErrorDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorDetails.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblErrorDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErrorDetails.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorDetails.Location = New System.Drawing.Point(128, 98)
        Me.lblErrorDetails.Name = "lblErrorDetails"
        Me.lblErrorDetails.Size = New System.Drawing.Size(361, 103)
        Me.lblErrorDetails.TabIndex = 17
        '
        'lblErrorTitleDetails
        '
        Me.lblErrorTitleDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorTitleDetails.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorTitleDetails.Location = New System.Drawing.Point(125, 55)
        Me.lblErrorTitleDetails.Name = "lblErrorTitleDetails"
        Me.lblErrorTitleDetails.Size = New System.Drawing.Size(377, 32)
        Me.lblErrorTitleDetails.TabIndex = 16
        Me.lblErrorTitleDetails.Text = "Cette station d'accueil n'est pas en service"
        Me.lblErrorTitleDetails.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Red
        Me.Panel2.Controls.Add(Me.lblErrorTitle)
        Me.Panel2.Location = New System.Drawing.Point(4, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(510, 44)
        Me.Panel2.TabIndex = 2
        '
        'lblErrorTitle
        '
        Me.lblErrorTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrorTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrorTitle.ForeColor = System.Drawing.Color.White
        Me.lblErrorTitle.Location = New System.Drawing.Point(32, 0)
        Me.lblErrorTitle.Name = "lblErrorTitle"
        Me.lblErrorTitle.Size = New System.Drawing.Size(446, 38)
        Me.lblErrorTitle.TabIndex = 2
        Me.lblErrorTitle.Text = "Erreur de connexion"
        Me.lblErrorTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlRegister
        '
        Me.pnlRegister.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.pnlRegister.BackColor = System.Drawing.SystemColors.Control
        Me.pnlRegister.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRegister.Controls.Add(Me.LineShape2)
        Me.pnlRegister.Controls.Add(Me.LineShape1)
        Me.pnlRegister.Controls.Add(Me.lblServiceEmployeeName)
        Me.pnlRegister.Controls.Add(Me.lblRH)
        Me.pnlRegister.Controls.Add(Me.dtgRegister)
        Me.pnlRegister.Controls.Add(Me.Label2)
        Me.pnlRegister.Controls.Add(Me.btnRegisterBack)
        Me.pnlRegister.Controls.Add(Me.Panel3)
        Me.pnlRegister.Location = New System.Drawing.Point(888, 382)
        Me.pnlRegister.MaximumSize = New System.Drawing.Size(750, 700)
        Me.pnlRegister.MinimumSize = New System.Drawing.Size(2, 417)
        Me.pnlRegister.Name = "pnlRegister"
        Me.pnlRegister.Size = New System.Drawing.Size(737, 534)
        Me.pnlRegister.TabIndex = 9
        Me.pnlRegister.Visible = False
        '
        'LineShape2
        '
        Me.LineShape2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LineShape2.BackColor = System.Drawing.Color.Transparent
        Me.LineShape2.BorderColor = System.Drawing.Color.Gray
        Me.LineShape2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape2.BorderWidth = 3
        Me.LineShape2.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape2.Location = New System.Drawing.Point(-1, 466)
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.Size = New System.Drawing.Size(750, 12)
        Me.LineShape2.TabIndex = 26
        Me.LineShape2.X1 = -1
        Me.LineShape2.X2 = 749
        Me.LineShape2.Y1 = 466
        Me.LineShape2.Y2 = 478
        '
        'LineShape1
        '
        Me.LineShape1.BackColor = System.Drawing.Color.Transparent
        Me.LineShape1.BorderColor = System.Drawing.Color.Gray
        Me.LineShape1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape1.BorderWidth = 3
        Me.LineShape1.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape1.Location = New System.Drawing.Point(4, 107)
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.Size = New System.Drawing.Size(750, 12)
        Me.LineShape1.TabIndex = 25
        Me.LineShape1.X1 = 4
        Me.LineShape1.X2 = 754
        Me.LineShape1.Y1 = 107
        Me.LineShape1.Y2 = 119
        '
        'lblServiceEmployeeName
        '
        Me.lblServiceEmployeeName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblServiceEmployeeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceEmployeeName.Location = New System.Drawing.Point(37, 75)
        Me.lblServiceEmployeeName.Name = "lblServiceEmployeeName"
        Me.lblServiceEmployeeName.Size = New System.Drawing.Size(570, 25)
        Me.lblServiceEmployeeName.TabIndex = 23
        Me.lblServiceEmployeeName.Text = "{Employee}"
        Me.lblServiceEmployeeName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRH
        '
        Me.lblRH.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblRH.AutoSize = True
        Me.lblRH.Location = New System.Drawing.Point(41, 454)
        Me.lblRH.Name = "lblRH"
        Me.lblRH.Size = New System.Drawing.Size(503, 13)
        Me.lblRH.TabIndex = 22
        Me.lblRH.Text = "Pour de plus amples informations veuillez communiquer avec votre département des r" & _
            "essources humaines"
        '
        'dtgRegister
        '
        Me.dtgRegister.AllowUserToAddRows = False
        Me.dtgRegister.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgRegister.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgRegister.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgRegister.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDay, Me.colTimeIn, Me.colTimeOut, Me.colTemps})
        Me.dtgRegister.Location = New System.Drawing.Point(41, 123)
        Me.dtgRegister.Name = "dtgRegister"
        Me.dtgRegister.RowHeadersVisible = False
        Me.dtgRegister.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgRegister.Size = New System.Drawing.Size(677, 328)
        Me.dtgRegister.TabIndex = 21
        '
        'colDay
        '
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDay.DefaultCellStyle = DataGridViewCellStyle2
        Me.colDay.HeaderText = "Jour"
        Me.colDay.Name = "colDay"
        Me.colDay.Width = 120
        '
        'colTimeIn
        '
        Me.colTimeIn.HeaderText = "Entrée"
        Me.colTimeIn.Name = "colTimeIn"
        Me.colTimeIn.Width = 220
        '
        'colTimeOut
        '
        Me.colTimeOut.HeaderText = "Sortie"
        Me.colTimeOut.Name = "colTimeOut"
        Me.colTimeOut.Width = 220
        '
        'colTemps
        '
        Me.colTemps.HeaderText = "Temps"
        Me.colTemps.Name = "colTemps"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(37, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(414, 25)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Voici le registre de cette semaine"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnRegisterBack
        '
        Me.btnRegisterBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRegisterBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegisterBack.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnRegisterBack.FlatAppearance.BorderSize = 3
        Me.btnRegisterBack.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegisterBack.Image = My.Resources.ResShared.btnEnter
        Me.btnRegisterBack.Location = New System.Drawing.Point(304, 478)
        Me.btnRegisterBack.Name = "btnRegisterBack"
        Me.btnRegisterBack.Size = New System.Drawing.Size(183, 41)
        Me.btnRegisterBack.TabIndex = 14
        Me.btnRegisterBack.Text = "Retour"
        Me.btnRegisterBack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRegisterBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRegisterBack.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.RoyalBlue
        Me.Panel3.Controls.Add(Me.lblTitleRegister)
        Me.Panel3.Location = New System.Drawing.Point(4, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(728, 44)
        Me.Panel3.TabIndex = 2
        '
        'lblTitleRegister
        '
        Me.lblTitleRegister.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitleRegister.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleRegister.ForeColor = System.Drawing.Color.Khaki
        Me.lblTitleRegister.Location = New System.Drawing.Point(3, 0)
        Me.lblTitleRegister.Name = "lblTitleRegister"
        Me.lblTitleRegister.Size = New System.Drawing.Size(722, 38)
        Me.lblTitleRegister.TabIndex = 2
        Me.lblTitleRegister.Text = "Services aux employés  (Registre)"
        Me.lblTitleRegister.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPassword
        '
        Me.pnlPassword.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pnlPassword.BackColor = System.Drawing.SystemColors.Control
        Me.pnlPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPassword.Controls.Add(Me.LineShape3)
        Me.pnlPassword.Controls.Add(Me.lblPasswordLogo)
        Me.pnlPassword.Controls.Add(Me.btnPassword)
        Me.pnlPassword.Controls.Add(Me.Panel9)
        Me.pnlPassword.Controls.Add(Me.lblPasswordREq)
        Me.pnlPassword.Controls.Add(Me.txtPassword)
        Me.pnlPassword.Location = New System.Drawing.Point(765, 79)
        Me.pnlPassword.MaximumSize = New System.Drawing.Size(750, 700)
        Me.pnlPassword.MinimumSize = New System.Drawing.Size(545, 150)
        Me.pnlPassword.Name = "pnlPassword"
        Me.pnlPassword.Size = New System.Drawing.Size(545, 264)
        Me.pnlPassword.TabIndex = 10
        '
        'LineShape3
        '
        Me.LineShape3.BackColor = System.Drawing.Color.Transparent
        Me.LineShape3.BorderColor = System.Drawing.Color.Gray
        Me.LineShape3.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dash
        Me.LineShape3.BorderWidth = 3
        Me.LineShape3.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Squared
        Me.LineShape3.Location = New System.Drawing.Point(3, 190)
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.Size = New System.Drawing.Size(521, 12)
        Me.LineShape3.TabIndex = 25
        Me.LineShape3.X1 = 3
        Me.LineShape3.X2 = 524
        Me.LineShape3.Y1 = 190
        Me.LineShape3.Y2 = 202
        '
        'lblPasswordLogo
        '
        Me.lblPasswordLogo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPasswordLogo.Font = New System.Drawing.Font("Wingdings", 72.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblPasswordLogo.ForeColor = System.Drawing.Color.DarkOrange
        Me.lblPasswordLogo.Location = New System.Drawing.Point(14, 67)
        Me.lblPasswordLogo.Name = "lblPasswordLogo"
        Me.lblPasswordLogo.Size = New System.Drawing.Size(98, 89)
        Me.lblPasswordLogo.TabIndex = 19
        Me.lblPasswordLogo.Text = "I"
        Me.lblPasswordLogo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPassword
        '
        Me.btnPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPassword.BackColor = System.Drawing.SystemColors.Control
        Me.btnPassword.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.btnPassword.FlatAppearance.BorderSize = 3
        Me.btnPassword.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPassword.Image = My.Resources.ResShared.btnEnter
        Me.btnPassword.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPassword.Location = New System.Drawing.Point(181, 212)
        Me.btnPassword.Name = "btnPassword"
        Me.btnPassword.Size = New System.Drawing.Size(183, 41)
        Me.btnPassword.TabIndex = 15
        Me.btnPassword.Text = " Valider"
        Me.btnPassword.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPassword.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPassword.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.Color.Orange
        Me.Panel9.Controls.Add(Me.lblPasswordTitleLabel)
        Me.Panel9.Location = New System.Drawing.Point(4, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(536, 44)
        Me.Panel9.TabIndex = 2
        '
        'lblPasswordTitleLabel
        '
        Me.lblPasswordTitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPasswordTitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordTitleLabel.ForeColor = System.Drawing.Color.White
        Me.lblPasswordTitleLabel.Location = New System.Drawing.Point(32, 0)
        Me.lblPasswordTitleLabel.Name = "lblPasswordTitleLabel"
        Me.lblPasswordTitleLabel.Size = New System.Drawing.Size(472, 38)
        Me.lblPasswordTitleLabel.TabIndex = 2
        Me.lblPasswordTitleLabel.Text = "Authentification"
        Me.lblPasswordTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPasswordREq
        '
        Me.lblPasswordREq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPasswordREq.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPasswordREq.Location = New System.Drawing.Point(109, 69)
        Me.lblPasswordREq.Name = "lblPasswordREq"
        Me.lblPasswordREq.Size = New System.Drawing.Size(330, 62)
        Me.lblPasswordREq.TabIndex = 1
        Me.lblPasswordREq.Text = "Pour accéder à cette fonction vous devez entrer votre mot de passe:"
        Me.lblPasswordREq.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = True
        Me.txtPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(184, 144)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(35)
        Me.txtPassword.Size = New System.Drawing.Size(185, 35)
        Me.txtPassword.TabIndex = 0
        Me.txtPassword.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'usrTerminal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.ResShared.ImgWorkSpace
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.pnlMAINGoto)
        Me.Controls.Add(Me.pnlMAINproject)
        Me.Controls.Add(Me.pnlRegister)
        Me.Controls.Add(Me.pnlMAINError)
        Me.Controls.Add(Me.pnlMAINHome)
        Me.Controls.Add(Me.pnlMAINmsg)
        Me.Controls.Add(Me.pnlPassword)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrTerminal"
        Me.Size = New System.Drawing.Size(844, 638)
        Me.pnlMAINHome.ResumeLayout(False)
        Me.pnlMAINHome.PerformLayout()
        Me.pnlDate.ResumeLayout(False)
        Me.pnlTitleDate.ResumeLayout(False)
        Me.pnlHour.ResumeLayout(False)
        Me.pnlTitleHour.ResumeLayout(False)
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTitleHome.ResumeLayout(False)
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMAINGoto.ResumeLayout(False)
        Me.pnlMAINGoto.PerformLayout()
        CType(Me.picGotoEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.pnlMAINmsg.ResumeLayout(False)
        Me.pnlMAINmsg.PerformLayout()
        CType(Me.picEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConf.ResumeLayout(False)
        Me.pnlMAINproject.ResumeLayout(False)
        Me.pnlMAINproject.PerformLayout()
        CType(Me.dtgProjectList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTitleProject.ResumeLayout(False)
        Me.pnlMAINError.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlRegister.ResumeLayout(False)
        Me.pnlRegister.PerformLayout()
        CType(Me.dtgRegister, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.pnlPassword.ResumeLayout(False)
        Me.pnlPassword.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
