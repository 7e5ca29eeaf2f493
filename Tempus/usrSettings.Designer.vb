Partial Class usrSettings
    Inherits System.Windows.Forms.UserControl

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrSettings))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.tabSettings = New System.Windows.Forms.TabControl()
        Me.tabLocalSettings = New System.Windows.Forms.TabPage()
        Me.pnlSQL = New System.Windows.Forms.Panel()
        Me.lnkExample = New System.Windows.Forms.LinkLabel()
        Me.btnSQLTest = New System.Windows.Forms.Button()
        Me.txtSQLPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSQLusername = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSQLCatalog = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSQLServer = New System.Windows.Forms.TextBox()
        Me.lblSqlServer = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.LineShape2 = New elrovo.powerpacks.vs.LineShape()
        Me.btnAppType = New System.Windows.Forms.Button()
        Me.PicDBIcon = New System.Windows.Forms.PictureBox()
        Me.btnCancelBasicSettings = New System.Windows.Forms.Button()
        Me.btnSaveBasicSettings = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnInitSys = New System.Windows.Forms.Button()
        Me.pnlOLE = New System.Windows.Forms.Panel()
        Me.btnOLEtest = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.txtOLEpassword = New System.Windows.Forms.Label()
        Me.txtOLEusername = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtOLEdatabase = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlSQLCE = New System.Windows.Forms.Panel()
        Me.btnSQLCEtest = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtSQLCEpassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSQLCEfilename = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.optDbOLE = New System.Windows.Forms.RadioButton()
        Me.optDbSQLCE = New System.Windows.Forms.RadioButton()
        Me.optDbSQLServer = New System.Windows.Forms.RadioButton()
        Me.lblSettingsTitle = New System.Windows.Forms.Label()
        Me.tabBusiness = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblCertificatInfo = New System.Windows.Forms.Label()
        Me.lblSecurityCode = New System.Windows.Forms.Label()
        Me.txtSecurityCode = New System.Windows.Forms.TextBox()
        Me.lblCodeClient = New System.Windows.Forms.Label()
        Me.btnCheckCodeClient = New System.Windows.Forms.Button()
        Me.txtCodeClient = New System.Windows.Forms.TextBox()
        Me.grpSystem = New System.Windows.Forms.GroupBox()
        Me.txtMatriculeLength = New System.Windows.Forms.TextBox()
        Me.lblMatLen = New System.Windows.Forms.Label()
        Me.lblDept = New System.Windows.Forms.Label()
        Me.lstDepartementsList = New System.Windows.Forms.ListBox()
        Me.btnSelectLogo = New System.Windows.Forms.Button()
        Me.btnDeptAdd = New System.Windows.Forms.Button()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnDeptDelete = New System.Windows.Forms.Button()
        Me.lbllogo = New System.Windows.Forms.Label()
        Me.grpGeneral = New System.Windows.Forms.GroupBox()
        Me.txtWebSite = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtCompanyName = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtTown = New System.Windows.Forms.TextBox()
        Me.lblTown = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.lblTel = New System.Windows.Forms.Label()
        Me.lblCountry = New System.Windows.Forms.Label()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.lblBusinessSettingsTitle = New System.Windows.Forms.Label()
        Me.tabAdminSettings = New System.Windows.Forms.TabPage()
        Me.tabAdmin = New System.Windows.Forms.TabControl()
        Me.tabAdminSettingsWorkPeriod = New System.Windows.Forms.TabPage()
        Me.grpWorkTime = New System.Windows.Forms.GroupBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.dtgWorkPeriod = New System.Windows.Forms.DataGridView()
        Me.colPeriodName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDay = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.colTimeStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTimeEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblWorkTime = New System.Windows.Forms.Label()
        Me.tabAdminSettingsHolidays = New System.Windows.Forms.TabPage()
        Me.btnHolidaySave = New System.Windows.Forms.Button()
        Me.btnHolidayAdd = New System.Windows.Forms.Button()
        Me.btnHolidayDelete = New System.Windows.Forms.Button()
        Me.dtgHolidays = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblConfigHolidayYear = New System.Windows.Forms.Label()
        Me.lblConfigHolidayReport = New System.Windows.Forms.Label()
        Me.cmbHolidayYear = New System.Windows.Forms.ComboBox()
        Me.grpSecurity = New System.Windows.Forms.GroupBox()
        Me.pnlAutoPerso = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtRemLate = New System.Windows.Forms.TextBox()
        Me.lblValidateOut = New System.Windows.Forms.Label()
        Me.lblValidateIN = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkINfromSch = New System.Windows.Forms.CheckBox()
        Me.chkOUTfromSch = New System.Windows.Forms.CheckBox()
        Me.chkOverflowAutoOut = New System.Windows.Forms.CheckBox()
        Me.txtIntelliCheckMaxBreakMinute = New System.Windows.Forms.TextBox()
        Me.txtIntelliCheckMaxHour = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkIntelliCheckYN = New System.Windows.Forms.CheckBox()
        Me.grpBreaks = New System.Windows.Forms.GroupBox()
        Me.chkExceedingTimeShownOnReportYN = New System.Windows.Forms.CheckBox()
        Me.chkExceedingTimeInBankYN = New System.Windows.Forms.CheckBox()
        Me.optOverTimeAllowedWeekYN = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtOvertimeWeekHour = New System.Windows.Forms.TextBox()
        Me.optOverTimeAllowedDayYN = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtOverTimeDayHour = New System.Windows.Forms.TextBox()
        Me.chkAllowedOvertime = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPauseAllowedPerSlicesHours = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPauseAllowedMinutes = New System.Windows.Forms.TextBox()
        Me.lblAllow = New System.Windows.Forms.Label()
        Me.chkPausePaid = New System.Windows.Forms.CheckBox()
        Me.tabSoftwareOptions = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tabTerminals = New System.Windows.Forms.TabPage()
        Me.grpBeav = New System.Windows.Forms.GroupBox()
        Me.chkTermHideContractDescYN = New System.Windows.Forms.CheckBox()
        Me.chkTermHidePrefixYN = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optTermCollectCatProjectProductStepYN = New System.Windows.Forms.RadioButton()
        Me.optTermCollectProjectProductStepYN = New System.Windows.Forms.RadioButton()
        Me.grpCategory = New System.Windows.Forms.GroupBox()
        Me.btnCatApply = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lstCatStep = New System.Windows.Forms.ListBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnCatAdd = New System.Windows.Forms.Button()
        Me.btnCatDel = New System.Windows.Forms.Button()
        Me.lstCategoryList = New System.Windows.Forms.ListBox()
        Me.grpTerminals = New System.Windows.Forms.GroupBox()
        Me.btnTerminalsRefresh = New System.Windows.Forms.Button()
        Me.lblQueryMsg = New System.Windows.Forms.Label()
        Me.btnQueryAll = New System.Windows.Forms.Button()
        Me.grpTerminalInfo = New System.Windows.Forms.GroupBox()
        Me.lblSoftVersion = New System.Windows.Forms.Label()
        Me.lblLTSoftVersion = New System.Windows.Forms.Label()
        Me.lblCommand = New System.Windows.Forms.Label()
        Me.tabCtlTerminals = New System.Windows.Forms.TabControl()
        Me.tabTime = New System.Windows.Forms.TabPage()
        Me.btnChangeDateTime = New System.Windows.Forms.Button()
        Me.tabManage = New System.Windows.Forms.TabPage()
        Me.btnShutDown = New System.Windows.Forms.Button()
        Me.btnLock = New System.Windows.Forms.Button()
        Me.btnRestart = New System.Windows.Forms.Button()
        Me.btnTerminalDelete = New System.Windows.Forms.Button()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.tabProperties = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optTermCollectWithRFIDYN = New System.Windows.Forms.RadioButton()
        Me.optTermCollectWithSliderMagYN = New System.Windows.Forms.RadioButton()
        Me.optTermCollectWithLaserYN = New System.Windows.Forms.RadioButton()
        Me.optTermCollectWithNumpadYN = New System.Windows.Forms.RadioButton()
        Me.btnTermSaveDetails = New System.Windows.Forms.Button()
        Me.lblTermDetails = New System.Windows.Forms.Label()
        Me.txtTermDetails = New System.Windows.Forms.TextBox()
        Me.lblTerminalTime = New System.Windows.Forms.Label()
        Me.lblLTtime = New System.Windows.Forms.Label()
        Me.lblTerminalMAC = New System.Windows.Forms.Label()
        Me.lblLTmac = New System.Windows.Forms.Label()
        Me.lblTerminalIP = New System.Windows.Forms.Label()
        Me.lblLTIP = New System.Windows.Forms.Label()
        Me.lblTerminalName = New System.Windows.Forms.Label()
        Me.lblLTName = New System.Windows.Forms.Label()
        Me.lblTerminalState = New System.Windows.Forms.Label()
        Me.lblLTstate = New System.Windows.Forms.Label()
        Me.dtgTerminals = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tabDynamics = New System.Windows.Forms.TabPage()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.fraContentLevel = New System.Windows.Forms.GroupBox()
        Me.btnSaveJobPrefix = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtJobPrefix = New System.Windows.Forms.TextBox()
        Me.btnAlterLevel = New System.Windows.Forms.Button()
        Me.lstLevels = New System.Windows.Forms.ListBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.btnAddLevel = New System.Windows.Forms.Button()
        Me.btnDeleteLevel = New System.Windows.Forms.Button()
        Me.fraLevels = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtLevelNamePlurial = New System.Windows.Forms.TextBox()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.lstIcons = New System.Windows.Forms.ListView()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.btnDeleteSublevel = New System.Windows.Forms.Button()
        Me.btnAddNewSubLevel = New System.Windows.Forms.Button()
        Me.btnGridCancel = New System.Windows.Forms.Button()
        Me.btnGridSave = New System.Windows.Forms.Button()
        Me.txtLevelName = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.dtgDefaultLevels = New System.Windows.Forms.DataGridView()
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPcTime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductionOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AutoAdd = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnProjectCreate = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.btnProjectDelete = New System.Windows.Forms.Button()
        Me.txtProjectTypeName = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.btnProjectNew = New System.Windows.Forms.Button()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cboTypeProject = New System.Windows.Forms.ComboBox()
        Me.tabUsers = New System.Windows.Forms.TabPage()
        Me.BtnAddUser = New System.Windows.Forms.Button()
        Me.grpUser = New System.Windows.Forms.GroupBox()
        Me.lnkShowPassword = New System.Windows.Forms.LinkLabel()
        Me.btnDeleteUser = New System.Windows.Forms.Button()
        Me.btnSaveUser = New System.Windows.Forms.Button()
        Me.grpAut = New System.Windows.Forms.GroupBox()
        Me.lblAutorisedTo = New System.Windows.Forms.Label()
        Me.optRh = New System.Windows.Forms.RadioButton()
        Me.optAdministrator = New System.Windows.Forms.RadioButton()
        Me.chkTimeBank = New System.Windows.Forms.CheckBox()
        Me.chkSystem = New System.Windows.Forms.CheckBox()
        Me.chkAlter = New System.Windows.Forms.CheckBox()
        Me.chkTreatment = New System.Windows.Forms.CheckBox()
        Me.chkEmployee = New System.Windows.Forms.CheckBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.lblLastName = New System.Windows.Forms.Label()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.lblFirstName = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblUserPassword = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblUsers = New System.Windows.Forms.Label()
        Me.lstUsers = New System.Windows.Forms.ListBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.btnCancelSettings = New System.Windows.Forms.Button()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.tabSettings.SuspendLayout()
        Me.tabLocalSettings.SuspendLayout()
        Me.pnlSQL.SuspendLayout()
        CType(Me.PicDBIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOLE.SuspendLayout()
        Me.pnlSQLCE.SuspendLayout()
        Me.tabBusiness.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.grpSystem.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGeneral.SuspendLayout()
        Me.tabAdminSettings.SuspendLayout()
        Me.tabAdmin.SuspendLayout()
        Me.tabAdminSettingsWorkPeriod.SuspendLayout()
        Me.grpWorkTime.SuspendLayout()
        CType(Me.dtgWorkPeriod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAdminSettingsHolidays.SuspendLayout()
        CType(Me.dtgHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSecurity.SuspendLayout()
        Me.pnlAutoPerso.SuspendLayout()
        Me.grpBreaks.SuspendLayout()
        Me.tabSoftwareOptions.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabTerminals.SuspendLayout()
        Me.grpBeav.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpCategory.SuspendLayout()
        Me.grpTerminals.SuspendLayout()
        Me.grpTerminalInfo.SuspendLayout()
        Me.tabCtlTerminals.SuspendLayout()
        Me.tabTime.SuspendLayout()
        Me.tabManage.SuspendLayout()
        Me.tabProperties.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtgTerminals, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDynamics.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.fraContentLevel.SuspendLayout()
        Me.fraLevels.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgDefaultLevels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabUsers.SuspendLayout()
        Me.grpUser.SuspendLayout()
        Me.grpAut.SuspendLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabSettings
        '
        Me.tabSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabSettings.Controls.Add(Me.tabLocalSettings)
        Me.tabSettings.Controls.Add(Me.tabBusiness)
        Me.tabSettings.Controls.Add(Me.tabAdminSettings)
        Me.tabSettings.Controls.Add(Me.tabSoftwareOptions)
        Me.tabSettings.Controls.Add(Me.tabTerminals)
        Me.tabSettings.Controls.Add(Me.tabDynamics)
        Me.tabSettings.Controls.Add(Me.tabUsers)
        Me.tabSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSettings.Location = New System.Drawing.Point(3, 48)
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.SelectedIndex = 0
        Me.tabSettings.Size = New System.Drawing.Size(952, 627)
        Me.tabSettings.TabIndex = 1
        '
        'tabLocalSettings
        '
        Me.tabLocalSettings.AutoScroll = True
        Me.tabLocalSettings.Controls.Add(Me.pnlSQL)
        Me.tabLocalSettings.Controls.Add(Me.lblMessage)
        Me.tabLocalSettings.Controls.Add(Me.LineShape2)
        Me.tabLocalSettings.Controls.Add(Me.btnAppType)
        Me.tabLocalSettings.Controls.Add(Me.PicDBIcon)
        Me.tabLocalSettings.Controls.Add(Me.btnCancelBasicSettings)
        Me.tabLocalSettings.Controls.Add(Me.btnSaveBasicSettings)
        Me.tabLocalSettings.Controls.Add(Me.Label6)
        Me.tabLocalSettings.Controls.Add(Me.btnInitSys)
        Me.tabLocalSettings.Controls.Add(Me.pnlOLE)
        Me.tabLocalSettings.Controls.Add(Me.pnlSQLCE)
        Me.tabLocalSettings.Controls.Add(Me.optDbOLE)
        Me.tabLocalSettings.Controls.Add(Me.optDbSQLCE)
        Me.tabLocalSettings.Controls.Add(Me.optDbSQLServer)
        Me.tabLocalSettings.Controls.Add(Me.lblSettingsTitle)
        Me.tabLocalSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabLocalSettings.Location = New System.Drawing.Point(4, 25)
        Me.tabLocalSettings.Name = "tabLocalSettings"
        Me.tabLocalSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLocalSettings.Size = New System.Drawing.Size(944, 598)
        Me.tabLocalSettings.TabIndex = 0
        Me.tabLocalSettings.Text = "Paramètres locaux"
        Me.tabLocalSettings.UseVisualStyleBackColor = True
        '
        'pnlSQL
        '
        Me.pnlSQL.Controls.Add(Me.lnkExample)
        Me.pnlSQL.Controls.Add(Me.btnSQLTest)
        Me.pnlSQL.Controls.Add(Me.txtSQLPassword)
        Me.pnlSQL.Controls.Add(Me.Label3)
        Me.pnlSQL.Controls.Add(Me.txtSQLusername)
        Me.pnlSQL.Controls.Add(Me.Label2)
        Me.pnlSQL.Controls.Add(Me.txtSQLCatalog)
        Me.pnlSQL.Controls.Add(Me.Label1)
        Me.pnlSQL.Controls.Add(Me.txtSQLServer)
        Me.pnlSQL.Controls.Add(Me.lblSqlServer)
        Me.pnlSQL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSQL.Location = New System.Drawing.Point(111, 151)
        Me.pnlSQL.Name = "pnlSQL"
        Me.pnlSQL.Size = New System.Drawing.Size(534, 122)
        Me.pnlSQL.TabIndex = 24
        '
        'lnkExample
        '
        Me.lnkExample.AutoSize = True
        Me.lnkExample.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkExample.Location = New System.Drawing.Point(386, 11)
        Me.lnkExample.Name = "lnkExample"
        Me.lnkExample.Size = New System.Drawing.Size(47, 13)
        Me.lnkExample.TabIndex = 25
        Me.lnkExample.TabStop = True
        Me.lnkExample.Text = "Exemple"
        '
        'btnSQLTest
        '
        Me.btnSQLTest.Location = New System.Drawing.Point(389, 84)
        Me.btnSQLTest.Name = "btnSQLTest"
        Me.btnSQLTest.Size = New System.Drawing.Size(142, 28)
        Me.btnSQLTest.TabIndex = 24
        Me.btnSQLTest.Text = "Tester la connexion"
        Me.btnSQLTest.UseVisualStyleBackColor = True
        '
        'txtSQLPassword
        '
        Me.txtSQLPassword.Location = New System.Drawing.Point(137, 87)
        Me.txtSQLPassword.Name = "txtSQLPassword"
        Me.txtSQLPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtSQLPassword.Size = New System.Drawing.Size(246, 22)
        Me.txtSQLPassword.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(1, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 18)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Mot de passe:"
        '
        'txtSQLusername
        '
        Me.txtSQLusername.Location = New System.Drawing.Point(137, 59)
        Me.txtSQLusername.Name = "txtSQLusername"
        Me.txtSQLusername.Size = New System.Drawing.Size(246, 22)
        Me.txtSQLusername.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(1, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 18)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Nom d'utilisateur:"
        '
        'txtSQLCatalog
        '
        Me.txtSQLCatalog.Location = New System.Drawing.Point(137, 30)
        Me.txtSQLCatalog.Name = "txtSQLCatalog"
        Me.txtSQLCatalog.Size = New System.Drawing.Size(246, 22)
        Me.txtSQLCatalog.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(1, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Base de données:"
        '
        'txtSQLServer
        '
        Me.txtSQLServer.Location = New System.Drawing.Point(137, 3)
        Me.txtSQLServer.Name = "txtSQLServer"
        Me.txtSQLServer.Size = New System.Drawing.Size(246, 22)
        Me.txtSQLServer.TabIndex = 3
        '
        'lblSqlServer
        '
        Me.lblSqlServer.Location = New System.Drawing.Point(1, 9)
        Me.lblSqlServer.Name = "lblSqlServer"
        Me.lblSqlServer.Size = New System.Drawing.Size(130, 23)
        Me.lblSqlServer.TabIndex = 2
        Me.lblSqlServer.Text = "Serveur SQL:"
        '
        'lblMessage
        '
        Me.lblMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Red
        Me.lblMessage.Location = New System.Drawing.Point(774, 580)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(164, 15)
        Me.lblMessage.TabIndex = 29
        Me.lblMessage.Text = "* Les paramètres sont requis"
        Me.lblMessage.Visible = False
        '
        'LineShape2
        '
        Me.LineShape2.BackColor = System.Drawing.Color.Transparent
        Me.LineShape2.BorderColor = System.Drawing.Color.Black
        Me.LineShape2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.LineShape2.BorderWidth = 1
        Me.LineShape2.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Straight
        Me.LineShape2.Location = New System.Drawing.Point(76, 343)
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.Size = New System.Drawing.Size(631, 8)
        Me.LineShape2.TabIndex = 34
        Me.LineShape2.X1 = 76
        Me.LineShape2.X2 = 707
        Me.LineShape2.Y1 = 343
        Me.LineShape2.Y2 = 351
        '
        'btnAppType
        '
        Me.btnAppType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAppType.Location = New System.Drawing.Point(77, 359)
        Me.btnAppType.Name = "btnAppType"
        Me.btnAppType.Size = New System.Drawing.Size(125, 28)
        Me.btnAppType.TabIndex = 33
        Me.btnAppType.Text = "Type d'application..."
        Me.btnAppType.UseVisualStyleBackColor = True
        '
        'PicDBIcon
        '
        Me.PicDBIcon.Image = My.Resources.ResShared.Icon32DB
        Me.PicDBIcon.Location = New System.Drawing.Point(16, 17)
        Me.PicDBIcon.Name = "PicDBIcon"
        Me.PicDBIcon.Size = New System.Drawing.Size(32, 32)
        Me.PicDBIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicDBIcon.TabIndex = 32
        Me.PicDBIcon.TabStop = False
        '
        'btnCancelBasicSettings
        '
        Me.btnCancelBasicSettings.Location = New System.Drawing.Point(375, 359)
        Me.btnCancelBasicSettings.Name = "btnCancelBasicSettings"
        Me.btnCancelBasicSettings.Size = New System.Drawing.Size(106, 28)
        Me.btnCancelBasicSettings.TabIndex = 31
        Me.btnCancelBasicSettings.Text = "Annuler"
        Me.btnCancelBasicSettings.UseVisualStyleBackColor = True
        '
        'btnSaveBasicSettings
        '
        Me.btnSaveBasicSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveBasicSettings.Location = New System.Drawing.Point(502, 359)
        Me.btnSaveBasicSettings.Name = "btnSaveBasicSettings"
        Me.btnSaveBasicSettings.Size = New System.Drawing.Size(206, 28)
        Me.btnSaveBasicSettings.TabIndex = 30
        Me.btnSaveBasicSettings.Text = "Enregistrer les paramètres"
        Me.btnSaveBasicSettings.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(95, 292)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(378, 45)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Si c'est le première utilisation du système, vous devez effectuer une mise en rou" & _
            "te du système."
        '
        'btnInitSys
        '
        Me.btnInitSys.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInitSys.Location = New System.Drawing.Point(479, 292)
        Me.btnInitSys.Name = "btnInitSys"
        Me.btnInitSys.Size = New System.Drawing.Size(196, 45)
        Me.btnInitSys.TabIndex = 27
        Me.btnInitSys.Text = "Effectuer la mise en route du système"
        Me.btnInitSys.UseVisualStyleBackColor = True
        '
        'pnlOLE
        '
        Me.pnlOLE.Controls.Add(Me.btnOLEtest)
        Me.pnlOLE.Controls.Add(Me.Button2)
        Me.pnlOLE.Controls.Add(Me.TextBox7)
        Me.pnlOLE.Controls.Add(Me.txtOLEpassword)
        Me.pnlOLE.Controls.Add(Me.txtOLEusername)
        Me.pnlOLE.Controls.Add(Me.Label7)
        Me.pnlOLE.Controls.Add(Me.txtOLEdatabase)
        Me.pnlOLE.Controls.Add(Me.Label8)
        Me.pnlOLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlOLE.Location = New System.Drawing.Point(111, 151)
        Me.pnlOLE.Name = "pnlOLE"
        Me.pnlOLE.Size = New System.Drawing.Size(592, 100)
        Me.pnlOLE.TabIndex = 26
        '
        'btnOLEtest
        '
        Me.btnOLEtest.Location = New System.Drawing.Point(391, 58)
        Me.btnOLEtest.Name = "btnOLEtest"
        Me.btnOLEtest.Size = New System.Drawing.Size(188, 28)
        Me.btnOLEtest.TabIndex = 24
        Me.btnOLEtest.Text = "Tester la base de données"
        Me.btnOLEtest.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(391, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(40, 23)
        Me.Button2.TabIndex = 23
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(139, 61)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.TextBox7.Size = New System.Drawing.Size(246, 22)
        Me.TextBox7.TabIndex = 21
        '
        'txtOLEpassword
        '
        Me.txtOLEpassword.Location = New System.Drawing.Point(3, 64)
        Me.txtOLEpassword.Name = "txtOLEpassword"
        Me.txtOLEpassword.Size = New System.Drawing.Size(130, 18)
        Me.txtOLEpassword.TabIndex = 20
        Me.txtOLEpassword.Text = "Mot de passe:"
        '
        'txtOLEusername
        '
        Me.txtOLEusername.Location = New System.Drawing.Point(139, 33)
        Me.txtOLEusername.Name = "txtOLEusername"
        Me.txtOLEusername.Size = New System.Drawing.Size(246, 22)
        Me.txtOLEusername.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 18)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Nom d'utilisateur:"
        '
        'txtOLEdatabase
        '
        Me.txtOLEdatabase.Location = New System.Drawing.Point(139, 5)
        Me.txtOLEdatabase.Name = "txtOLEdatabase"
        Me.txtOLEdatabase.Size = New System.Drawing.Size(246, 22)
        Me.txtOLEdatabase.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 18)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Base de données:"
        '
        'pnlSQLCE
        '
        Me.pnlSQLCE.Controls.Add(Me.btnSQLCEtest)
        Me.pnlSQLCE.Controls.Add(Me.Button1)
        Me.pnlSQLCE.Controls.Add(Me.txtSQLCEpassword)
        Me.pnlSQLCE.Controls.Add(Me.Label5)
        Me.pnlSQLCE.Controls.Add(Me.txtSQLCEfilename)
        Me.pnlSQLCE.Controls.Add(Me.Label4)
        Me.pnlSQLCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSQLCE.Location = New System.Drawing.Point(111, 151)
        Me.pnlSQLCE.Name = "pnlSQLCE"
        Me.pnlSQLCE.Size = New System.Drawing.Size(536, 75)
        Me.pnlSQLCE.TabIndex = 25
        '
        'btnSQLCEtest
        '
        Me.btnSQLCEtest.Location = New System.Drawing.Point(391, 35)
        Me.btnSQLCEtest.Name = "btnSQLCEtest"
        Me.btnSQLCEtest.Size = New System.Drawing.Size(142, 28)
        Me.btnSQLCEtest.TabIndex = 23
        Me.btnSQLCEtest.Text = "Tester la connexion"
        Me.btnSQLCEtest.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(391, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 23)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtSQLCEpassword
        '
        Me.txtSQLCEpassword.Location = New System.Drawing.Point(139, 37)
        Me.txtSQLCEpassword.Name = "txtSQLCEpassword"
        Me.txtSQLCEpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtSQLCEpassword.Size = New System.Drawing.Size(246, 22)
        Me.txtSQLCEpassword.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 23)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Mot de passe :"
        '
        'txtSQLCEfilename
        '
        Me.txtSQLCEfilename.Location = New System.Drawing.Point(139, 5)
        Me.txtSQLCEfilename.Name = "txtSQLCEfilename"
        Me.txtSQLCEfilename.Size = New System.Drawing.Size(246, 22)
        Me.txtSQLCEfilename.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 23)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Base de données :"
        '
        'optDbOLE
        '
        Me.optDbOLE.AutoSize = True
        Me.optDbOLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDbOLE.Location = New System.Drawing.Point(79, 116)
        Me.optDbOLE.Name = "optDbOLE"
        Me.optDbOLE.Size = New System.Drawing.Size(483, 20)
        Me.optDbOLE.TabIndex = 15
        Me.optDbOLE.TabStop = True
        Me.optDbOLE.Text = "Fichier de base de données Microsoft Access (OLE DB) [Non Recommandé]"
        Me.optDbOLE.UseVisualStyleBackColor = True
        '
        'optDbSQLCE
        '
        Me.optDbSQLCE.AutoSize = True
        Me.optDbSQLCE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDbSQLCE.Location = New System.Drawing.Point(79, 90)
        Me.optDbSQLCE.Name = "optDbSQLCE"
        Me.optDbSQLCE.Size = New System.Drawing.Size(261, 20)
        Me.optDbSQLCE.TabIndex = 10
        Me.optDbSQLCE.TabStop = True
        Me.optDbSQLCE.Text = "Microsoft SQL Server Compact 3.5 (.net)"
        Me.optDbSQLCE.UseVisualStyleBackColor = True
        '
        'optDbSQLServer
        '
        Me.optDbSQLServer.AutoSize = True
        Me.optDbSQLServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDbSQLServer.Location = New System.Drawing.Point(79, 65)
        Me.optDbSQLServer.Name = "optDbSQLServer"
        Me.optDbSQLServer.Size = New System.Drawing.Size(378, 20)
        Me.optDbSQLServer.TabIndex = 1
        Me.optDbSQLServer.TabStop = True
        Me.optDbSQLServer.Text = "Connexion à un serveur SQL (Microsoft SQL SERVER 2008)"
        Me.optDbSQLServer.UseVisualStyleBackColor = True
        '
        'lblSettingsTitle
        '
        Me.lblSettingsTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettingsTitle.Location = New System.Drawing.Point(63, 17)
        Me.lblSettingsTitle.Name = "lblSettingsTitle"
        Me.lblSettingsTitle.Size = New System.Drawing.Size(578, 45)
        Me.lblSettingsTitle.TabIndex = 0
        Me.lblSettingsTitle.Text = "Afin d'utiliser PunchClock Time, vous devez vous connecter à une base de données." & _
            " Veuillez sélectionner le type de base de données:"
        '
        'tabBusiness
        '
        Me.tabBusiness.AutoScroll = True
        Me.tabBusiness.Controls.Add(Me.GroupBox5)
        Me.tabBusiness.Controls.Add(Me.grpSystem)
        Me.tabBusiness.Controls.Add(Me.grpGeneral)
        Me.tabBusiness.Controls.Add(Me.lblBusinessSettingsTitle)
        Me.tabBusiness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabBusiness.Location = New System.Drawing.Point(4, 25)
        Me.tabBusiness.Name = "tabBusiness"
        Me.tabBusiness.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBusiness.Size = New System.Drawing.Size(944, 598)
        Me.tabBusiness.TabIndex = 1
        Me.tabBusiness.Text = "Entreprise"
        Me.tabBusiness.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblCertificatInfo)
        Me.GroupBox5.Controls.Add(Me.lblSecurityCode)
        Me.GroupBox5.Controls.Add(Me.txtSecurityCode)
        Me.GroupBox5.Controls.Add(Me.lblCodeClient)
        Me.GroupBox5.Controls.Add(Me.btnCheckCodeClient)
        Me.GroupBox5.Controls.Add(Me.txtCodeClient)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(634, 242)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(252, 223)
        Me.GroupBox5.TabIndex = 32
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Certificat et licence"
        '
        'lblCertificatInfo
        '
        Me.lblCertificatInfo.Location = New System.Drawing.Point(6, 20)
        Me.lblCertificatInfo.Name = "lblCertificatInfo"
        Me.lblCertificatInfo.Size = New System.Drawing.Size(220, 64)
        Me.lblCertificatInfo.TabIndex = 29
        Me.lblCertificatInfo.Text = "Veuillez spécifier le code client et le code de sécurité qui vous ont été attribu" & _
            "é afin d'utiliser le système"
        '
        'lblSecurityCode
        '
        Me.lblSecurityCode.Location = New System.Drawing.Point(6, 117)
        Me.lblSecurityCode.Name = "lblSecurityCode"
        Me.lblSecurityCode.Size = New System.Drawing.Size(121, 21)
        Me.lblSecurityCode.TabIndex = 28
        Me.lblSecurityCode.Text = "Code de Sécurité:"
        Me.lblSecurityCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSecurityCode
        '
        Me.txtSecurityCode.Location = New System.Drawing.Point(133, 115)
        Me.txtSecurityCode.Name = "txtSecurityCode"
        Me.txtSecurityCode.Size = New System.Drawing.Size(113, 22)
        Me.txtSecurityCode.TabIndex = 27
        '
        'lblCodeClient
        '
        Me.lblCodeClient.Location = New System.Drawing.Point(6, 87)
        Me.lblCodeClient.Name = "lblCodeClient"
        Me.lblCodeClient.Size = New System.Drawing.Size(121, 21)
        Me.lblCodeClient.TabIndex = 24
        Me.lblCodeClient.Text = "Code client:"
        Me.lblCodeClient.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCheckCodeClient
        '
        Me.btnCheckCodeClient.Location = New System.Drawing.Point(178, 143)
        Me.btnCheckCodeClient.Name = "btnCheckCodeClient"
        Me.btnCheckCodeClient.Size = New System.Drawing.Size(68, 23)
        Me.btnCheckCodeClient.TabIndex = 26
        Me.btnCheckCodeClient.Text = "Vérifier"
        Me.btnCheckCodeClient.UseVisualStyleBackColor = True
        '
        'txtCodeClient
        '
        Me.txtCodeClient.Location = New System.Drawing.Point(133, 87)
        Me.txtCodeClient.Name = "txtCodeClient"
        Me.txtCodeClient.Size = New System.Drawing.Size(113, 22)
        Me.txtCodeClient.TabIndex = 25
        '
        'grpSystem
        '
        Me.grpSystem.Controls.Add(Me.txtMatriculeLength)
        Me.grpSystem.Controls.Add(Me.lblMatLen)
        Me.grpSystem.Controls.Add(Me.lblDept)
        Me.grpSystem.Controls.Add(Me.lstDepartementsList)
        Me.grpSystem.Controls.Add(Me.btnSelectLogo)
        Me.grpSystem.Controls.Add(Me.btnDeptAdd)
        Me.grpSystem.Controls.Add(Me.picLogo)
        Me.grpSystem.Controls.Add(Me.btnDeptDelete)
        Me.grpSystem.Controls.Add(Me.lbllogo)
        Me.grpSystem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSystem.Location = New System.Drawing.Point(37, 238)
        Me.grpSystem.Name = "grpSystem"
        Me.grpSystem.Size = New System.Drawing.Size(583, 227)
        Me.grpSystem.TabIndex = 31
        Me.grpSystem.TabStop = False
        Me.grpSystem.Text = "Système"
        '
        'txtMatriculeLength
        '
        Me.txtMatriculeLength.Location = New System.Drawing.Point(171, 16)
        Me.txtMatriculeLength.Name = "txtMatriculeLength"
        Me.txtMatriculeLength.Size = New System.Drawing.Size(48, 22)
        Me.txtMatriculeLength.TabIndex = 31
        '
        'lblMatLen
        '
        Me.lblMatLen.Location = New System.Drawing.Point(16, 22)
        Me.lblMatLen.Name = "lblMatLen"
        Me.lblMatLen.Size = New System.Drawing.Size(301, 23)
        Me.lblMatLen.TabIndex = 30
        Me.lblMatLen.Text = "Numéro de matricules à                         chiffres"
        '
        'lblDept
        '
        Me.lblDept.Location = New System.Drawing.Point(15, 48)
        Me.lblDept.Name = "lblDept"
        Me.lblDept.Size = New System.Drawing.Size(130, 23)
        Me.lblDept.TabIndex = 20
        Me.lblDept.Text = "Départements :"
        '
        'lstDepartementsList
        '
        Me.lstDepartementsList.FormattingEnabled = True
        Me.lstDepartementsList.ItemHeight = 16
        Me.lstDepartementsList.Location = New System.Drawing.Point(171, 48)
        Me.lstDepartementsList.Name = "lstDepartementsList"
        Me.lstDepartementsList.Size = New System.Drawing.Size(245, 68)
        Me.lstDepartementsList.TabIndex = 21
        '
        'btnSelectLogo
        '
        Me.btnSelectLogo.Location = New System.Drawing.Point(425, 175)
        Me.btnSelectLogo.Name = "btnSelectLogo"
        Me.btnSelectLogo.Size = New System.Drawing.Size(142, 28)
        Me.btnSelectLogo.TabIndex = 29
        Me.btnSelectLogo.Text = "Sélectionner"
        Me.btnSelectLogo.UseVisualStyleBackColor = True
        '
        'btnDeptAdd
        '
        Me.btnDeptAdd.Location = New System.Drawing.Point(425, 96)
        Me.btnDeptAdd.Name = "btnDeptAdd"
        Me.btnDeptAdd.Size = New System.Drawing.Size(142, 28)
        Me.btnDeptAdd.TabIndex = 25
        Me.btnDeptAdd.Text = "Ajouter.."
        Me.btnDeptAdd.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLogo.Location = New System.Drawing.Point(171, 131)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(240, 72)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 28
        Me.picLogo.TabStop = False
        '
        'btnDeptDelete
        '
        Me.btnDeptDelete.Location = New System.Drawing.Point(425, 62)
        Me.btnDeptDelete.Name = "btnDeptDelete"
        Me.btnDeptDelete.Size = New System.Drawing.Size(142, 28)
        Me.btnDeptDelete.TabIndex = 26
        Me.btnDeptDelete.Text = "Supprimer"
        Me.btnDeptDelete.UseVisualStyleBackColor = True
        '
        'lbllogo
        '
        Me.lbllogo.Location = New System.Drawing.Point(16, 131)
        Me.lbllogo.Name = "lbllogo"
        Me.lbllogo.Size = New System.Drawing.Size(149, 23)
        Me.lbllogo.TabIndex = 27
        Me.lbllogo.Text = "Logo de l'entreprise:"
        '
        'grpGeneral
        '
        Me.grpGeneral.Controls.Add(Me.txtWebSite)
        Me.grpGeneral.Controls.Add(Me.Label39)
        Me.grpGeneral.Controls.Add(Me.txtEmail)
        Me.grpGeneral.Controls.Add(Me.Label40)
        Me.grpGeneral.Controls.Add(Me.txtZip)
        Me.grpGeneral.Controls.Add(Me.lblName)
        Me.grpGeneral.Controls.Add(Me.txtCompanyName)
        Me.grpGeneral.Controls.Add(Me.lblAddress)
        Me.grpGeneral.Controls.Add(Me.txtAddress)
        Me.grpGeneral.Controls.Add(Me.txtTown)
        Me.grpGeneral.Controls.Add(Me.lblTown)
        Me.grpGeneral.Controls.Add(Me.lblState)
        Me.grpGeneral.Controls.Add(Me.txtFax)
        Me.grpGeneral.Controls.Add(Me.txtState)
        Me.grpGeneral.Controls.Add(Me.lblFax)
        Me.grpGeneral.Controls.Add(Me.Label14)
        Me.grpGeneral.Controls.Add(Me.txtPhone)
        Me.grpGeneral.Controls.Add(Me.lblTel)
        Me.grpGeneral.Controls.Add(Me.lblCountry)
        Me.grpGeneral.Controls.Add(Me.txtCountry)
        Me.grpGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGeneral.Location = New System.Drawing.Point(37, 49)
        Me.grpGeneral.Name = "grpGeneral"
        Me.grpGeneral.Size = New System.Drawing.Size(849, 183)
        Me.grpGeneral.TabIndex = 30
        Me.grpGeneral.TabStop = False
        Me.grpGeneral.Text = "Général"
        '
        'txtWebSite
        '
        Me.txtWebSite.Location = New System.Drawing.Point(589, 112)
        Me.txtWebSite.Name = "txtWebSite"
        Me.txtWebSite.Size = New System.Drawing.Size(246, 22)
        Me.txtWebSite.TabIndex = 23
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(453, 118)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(130, 23)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "Site Internet:"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(589, 80)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(246, 22)
        Me.txtEmail.TabIndex = 21
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(453, 86)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(130, 23)
        Me.Label40.TabIndex = 20
        Me.Label40.Text = "Courriel:"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(333, 145)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(86, 22)
        Me.txtZip.TabIndex = 15
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(18, 22)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(121, 23)
        Me.lblName.TabIndex = 4
        Me.lblName.Text = "Raison sociale:"
        '
        'txtCompanyName
        '
        Me.txtCompanyName.Location = New System.Drawing.Point(143, 16)
        Me.txtCompanyName.Name = "txtCompanyName"
        Me.txtCompanyName.Size = New System.Drawing.Size(276, 22)
        Me.txtCompanyName.TabIndex = 5
        '
        'lblAddress
        '
        Me.lblAddress.Location = New System.Drawing.Point(18, 54)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(121, 23)
        Me.lblAddress.TabIndex = 6
        Me.lblAddress.Text = "Adresse:"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(143, 48)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(276, 22)
        Me.txtAddress.TabIndex = 7
        '
        'txtTown
        '
        Me.txtTown.Location = New System.Drawing.Point(143, 80)
        Me.txtTown.Name = "txtTown"
        Me.txtTown.Size = New System.Drawing.Size(276, 22)
        Me.txtTown.TabIndex = 9
        '
        'lblTown
        '
        Me.lblTown.Location = New System.Drawing.Point(18, 86)
        Me.lblTown.Name = "lblTown"
        Me.lblTown.Size = New System.Drawing.Size(121, 23)
        Me.lblTown.TabIndex = 8
        Me.lblTown.Text = "Ville:"
        '
        'lblState
        '
        Me.lblState.Location = New System.Drawing.Point(18, 151)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(121, 23)
        Me.lblState.TabIndex = 10
        Me.lblState.Text = "État/Province:"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(589, 48)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(246, 22)
        Me.txtFax.TabIndex = 19
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(143, 145)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(96, 22)
        Me.txtState.TabIndex = 11
        '
        'lblFax
        '
        Me.lblFax.Location = New System.Drawing.Point(453, 54)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(130, 23)
        Me.lblFax.TabIndex = 18
        Me.lblFax.Text = "N° de télécopieur:"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(251, 151)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(130, 23)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Code postal:"
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(589, 16)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(246, 22)
        Me.txtPhone.TabIndex = 17
        '
        'lblTel
        '
        Me.lblTel.Location = New System.Drawing.Point(453, 22)
        Me.lblTel.Name = "lblTel"
        Me.lblTel.Size = New System.Drawing.Size(130, 23)
        Me.lblTel.TabIndex = 16
        Me.lblTel.Text = "N° de téléphone:"
        '
        'lblCountry
        '
        Me.lblCountry.Location = New System.Drawing.Point(18, 119)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(121, 23)
        Me.lblCountry.TabIndex = 12
        Me.lblCountry.Text = "Pays:"
        '
        'txtCountry
        '
        Me.txtCountry.Location = New System.Drawing.Point(143, 113)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(276, 22)
        Me.txtCountry.TabIndex = 13
        '
        'lblBusinessSettingsTitle
        '
        Me.lblBusinessSettingsTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBusinessSettingsTitle.Location = New System.Drawing.Point(20, 18)
        Me.lblBusinessSettingsTitle.Name = "lblBusinessSettingsTitle"
        Me.lblBusinessSettingsTitle.Size = New System.Drawing.Size(578, 28)
        Me.lblBusinessSettingsTitle.TabIndex = 1
        Me.lblBusinessSettingsTitle.Text = "Dans cet onglet, vous pouvez spécifier les paramètres de l'entreprise:"
        '
        'tabAdminSettings
        '
        Me.tabAdminSettings.Controls.Add(Me.tabAdmin)
        Me.tabAdminSettings.Controls.Add(Me.grpSecurity)
        Me.tabAdminSettings.Controls.Add(Me.grpBreaks)
        Me.tabAdminSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAdminSettings.Location = New System.Drawing.Point(4, 25)
        Me.tabAdminSettings.Name = "tabAdminSettings"
        Me.tabAdminSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdminSettings.Size = New System.Drawing.Size(944, 598)
        Me.tabAdminSettings.TabIndex = 2
        Me.tabAdminSettings.Text = "Paramètres administratifs"
        Me.tabAdminSettings.UseVisualStyleBackColor = True
        '
        'tabAdmin
        '
        Me.tabAdmin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabAdmin.Controls.Add(Me.tabAdminSettingsWorkPeriod)
        Me.tabAdmin.Controls.Add(Me.tabAdminSettingsHolidays)
        Me.tabAdmin.Location = New System.Drawing.Point(6, 312)
        Me.tabAdmin.Name = "tabAdmin"
        Me.tabAdmin.SelectedIndex = 0
        Me.tabAdmin.Size = New System.Drawing.Size(936, 268)
        Me.tabAdmin.TabIndex = 4
        '
        'tabAdminSettingsWorkPeriod
        '
        Me.tabAdminSettingsWorkPeriod.Controls.Add(Me.grpWorkTime)
        Me.tabAdminSettingsWorkPeriod.Location = New System.Drawing.Point(4, 24)
        Me.tabAdminSettingsWorkPeriod.Name = "tabAdminSettingsWorkPeriod"
        Me.tabAdminSettingsWorkPeriod.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdminSettingsWorkPeriod.Size = New System.Drawing.Size(928, 240)
        Me.tabAdminSettingsWorkPeriod.TabIndex = 0
        Me.tabAdminSettingsWorkPeriod.Text = "Périodes de travail"
        Me.tabAdminSettingsWorkPeriod.UseVisualStyleBackColor = True
        '
        'grpWorkTime
        '
        Me.grpWorkTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpWorkTime.Controls.Add(Me.btnDelete)
        Me.grpWorkTime.Controls.Add(Me.btnAdd)
        Me.grpWorkTime.Controls.Add(Me.dtgWorkPeriod)
        Me.grpWorkTime.Controls.Add(Me.lblWorkTime)
        Me.grpWorkTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpWorkTime.Location = New System.Drawing.Point(6, 6)
        Me.grpWorkTime.Name = "grpWorkTime"
        Me.grpWorkTime.Size = New System.Drawing.Size(727, 222)
        Me.grpWorkTime.TabIndex = 3
        Me.grpWorkTime.TabStop = False
        Me.grpWorkTime.Text = "Périodes de travail"
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(535, 80)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(129, 23)
        Me.btnDelete.TabIndex = 50
        Me.btnDelete.Text = "Supprimer la séquence"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(535, 51)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(129, 23)
        Me.btnAdd.TabIndex = 49
        Me.btnAdd.Text = "Ajouter une séquence"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'dtgWorkPeriod
        '
        Me.dtgWorkPeriod.AllowUserToAddRows = False
        Me.dtgWorkPeriod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtgWorkPeriod.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgWorkPeriod.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPeriodName, Me.colDay, Me.colTimeStart, Me.colTimeEnd})
        Me.dtgWorkPeriod.Location = New System.Drawing.Point(9, 51)
        Me.dtgWorkPeriod.Name = "dtgWorkPeriod"
        Me.dtgWorkPeriod.RowHeadersVisible = False
        Me.dtgWorkPeriod.Size = New System.Drawing.Size(520, 162)
        Me.dtgWorkPeriod.TabIndex = 48
        '
        'colPeriodName
        '
        Me.colPeriodName.HeaderText = "Période"
        Me.colPeriodName.Name = "colPeriodName"
        '
        'colDay
        '
        Me.colDay.HeaderText = "Jour"
        Me.colDay.Items.AddRange(New Object() {"7 Jours (Tout les jours)", "Dimanche", "Lundi", "Mardi", "Mercredi", "Jeudi", "Vendredi", "Samedi", "Jours de semaine", "Fin de semaine"})
        Me.colDay.Name = "colDay"
        Me.colDay.Width = 160
        '
        'colTimeStart
        '
        Me.colTimeStart.HeaderText = "Heure de début"
        Me.colTimeStart.Name = "colTimeStart"
        Me.colTimeStart.Width = 125
        '
        'colTimeEnd
        '
        Me.colTimeEnd.HeaderText = "Heure de fin"
        Me.colTimeEnd.Name = "colTimeEnd"
        Me.colTimeEnd.Width = 125
        '
        'lblWorkTime
        '
        Me.lblWorkTime.Location = New System.Drawing.Point(6, 22)
        Me.lblWorkTime.Name = "lblWorkTime"
        Me.lblWorkTime.Size = New System.Drawing.Size(523, 29)
        Me.lblWorkTime.TabIndex = 33
        Me.lblWorkTime.Text = "Afin de différencier les quarts de travail, vous devez les définir"
        '
        'tabAdminSettingsHolidays
        '
        Me.tabAdminSettingsHolidays.Controls.Add(Me.btnHolidaySave)
        Me.tabAdminSettingsHolidays.Controls.Add(Me.btnHolidayAdd)
        Me.tabAdminSettingsHolidays.Controls.Add(Me.btnHolidayDelete)
        Me.tabAdminSettingsHolidays.Controls.Add(Me.dtgHolidays)
        Me.tabAdminSettingsHolidays.Controls.Add(Me.lblConfigHolidayYear)
        Me.tabAdminSettingsHolidays.Controls.Add(Me.lblConfigHolidayReport)
        Me.tabAdminSettingsHolidays.Controls.Add(Me.cmbHolidayYear)
        Me.tabAdminSettingsHolidays.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabAdminSettingsHolidays.Location = New System.Drawing.Point(4, 24)
        Me.tabAdminSettingsHolidays.Name = "tabAdminSettingsHolidays"
        Me.tabAdminSettingsHolidays.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdminSettingsHolidays.Size = New System.Drawing.Size(928, 240)
        Me.tabAdminSettingsHolidays.TabIndex = 1
        Me.tabAdminSettingsHolidays.Text = "Jours fériés"
        Me.tabAdminSettingsHolidays.UseVisualStyleBackColor = True
        '
        'btnHolidaySave
        '
        Me.btnHolidaySave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnHolidaySave.Location = New System.Drawing.Point(743, 206)
        Me.btnHolidaySave.Name = "btnHolidaySave"
        Me.btnHolidaySave.Size = New System.Drawing.Size(109, 26)
        Me.btnHolidaySave.TabIndex = 52
        Me.btnHolidaySave.Text = "Enregistrer"
        Me.btnHolidaySave.UseVisualStyleBackColor = True
        '
        'btnHolidayAdd
        '
        Me.btnHolidayAdd.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnHolidayAdd.Location = New System.Drawing.Point(743, 174)
        Me.btnHolidayAdd.Name = "btnHolidayAdd"
        Me.btnHolidayAdd.Size = New System.Drawing.Size(109, 26)
        Me.btnHolidayAdd.TabIndex = 51
        Me.btnHolidayAdd.Text = "Ajouter"
        Me.btnHolidayAdd.UseVisualStyleBackColor = True
        '
        'btnHolidayDelete
        '
        Me.btnHolidayDelete.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnHolidayDelete.Location = New System.Drawing.Point(743, 142)
        Me.btnHolidayDelete.Name = "btnHolidayDelete"
        Me.btnHolidayDelete.Size = New System.Drawing.Size(109, 26)
        Me.btnHolidayDelete.TabIndex = 50
        Me.btnHolidayDelete.Text = "Supprimer"
        Me.btnHolidayDelete.UseVisualStyleBackColor = True
        '
        'dtgHolidays
        '
        Me.dtgHolidays.AllowUserToAddRows = False
        Me.dtgHolidays.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtgHolidays.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgHolidays.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn4})
        Me.dtgHolidays.Location = New System.Drawing.Point(204, 46)
        Me.dtgHolidays.Name = "dtgHolidays"
        Me.dtgHolidays.RowHeadersVisible = False
        Me.dtgHolidays.Size = New System.Drawing.Size(501, 186)
        Me.dtgHolidays.TabIndex = 49
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Jour"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Mois"
        Me.DataGridViewComboBoxColumn1.Items.AddRange(New Object() {" ", "Janvier", "Février", "Mars", "Avril", "Mai", "Juin", "Juillet", "Août", "Septembre", "Octobre", "Novembre", "Décembre"})
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Width = 160
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Détails"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 225
        '
        'lblConfigHolidayYear
        '
        Me.lblConfigHolidayYear.Location = New System.Drawing.Point(12, 43)
        Me.lblConfigHolidayYear.Name = "lblConfigHolidayYear"
        Me.lblConfigHolidayYear.Size = New System.Drawing.Size(63, 29)
        Me.lblConfigHolidayYear.TabIndex = 35
        Me.lblConfigHolidayYear.Text = "Année:"
        Me.lblConfigHolidayYear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblConfigHolidayReport
        '
        Me.lblConfigHolidayReport.Location = New System.Drawing.Point(12, 14)
        Me.lblConfigHolidayReport.Name = "lblConfigHolidayReport"
        Me.lblConfigHolidayReport.Size = New System.Drawing.Size(703, 29)
        Me.lblConfigHolidayReport.TabIndex = 34
        Me.lblConfigHolidayReport.Text = "Pour configurer les jours fériés, vous pouvez aussi vous reporter à la gestion de" & _
            "s horaires"
        '
        'cmbHolidayYear
        '
        Me.cmbHolidayYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHolidayYear.FormattingEnabled = True
        Me.cmbHolidayYear.Items.AddRange(New Object() {"2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020"})
        Me.cmbHolidayYear.Location = New System.Drawing.Point(85, 46)
        Me.cmbHolidayYear.Name = "cmbHolidayYear"
        Me.cmbHolidayYear.Size = New System.Drawing.Size(99, 24)
        Me.cmbHolidayYear.TabIndex = 0
        '
        'grpSecurity
        '
        Me.grpSecurity.Controls.Add(Me.pnlAutoPerso)
        Me.grpSecurity.Controls.Add(Me.txtIntelliCheckMaxBreakMinute)
        Me.grpSecurity.Controls.Add(Me.txtIntelliCheckMaxHour)
        Me.grpSecurity.Controls.Add(Me.Label22)
        Me.grpSecurity.Controls.Add(Me.Label21)
        Me.grpSecurity.Controls.Add(Me.chkIntelliCheckYN)
        Me.grpSecurity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSecurity.Location = New System.Drawing.Point(407, 6)
        Me.grpSecurity.Name = "grpSecurity"
        Me.grpSecurity.Size = New System.Drawing.Size(533, 300)
        Me.grpSecurity.TabIndex = 2
        Me.grpSecurity.TabStop = False
        Me.grpSecurity.Text = "Contrôles, automatismes et sécurité"
        '
        'pnlAutoPerso
        '
        Me.pnlAutoPerso.Controls.Add(Me.Label25)
        Me.pnlAutoPerso.Controls.Add(Me.txtRemLate)
        Me.pnlAutoPerso.Controls.Add(Me.lblValidateOut)
        Me.pnlAutoPerso.Controls.Add(Me.lblValidateIN)
        Me.pnlAutoPerso.Controls.Add(Me.Label19)
        Me.pnlAutoPerso.Controls.Add(Me.chkINfromSch)
        Me.pnlAutoPerso.Controls.Add(Me.chkOUTfromSch)
        Me.pnlAutoPerso.Controls.Add(Me.chkOverflowAutoOut)
        Me.pnlAutoPerso.Location = New System.Drawing.Point(11, 98)
        Me.pnlAutoPerso.Name = "pnlAutoPerso"
        Me.pnlAutoPerso.Size = New System.Drawing.Size(505, 187)
        Me.pnlAutoPerso.TabIndex = 42
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(260, 45)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(45, 23)
        Me.Label25.TabIndex = 33
        Me.Label25.Text = "minutes"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRemLate
        '
        Me.txtRemLate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRemLate.Location = New System.Drawing.Point(217, 45)
        Me.txtRemLate.Name = "txtRemLate"
        Me.txtRemLate.Size = New System.Drawing.Size(37, 21)
        Me.txtRemLate.TabIndex = 32
        '
        'lblValidateOut
        '
        Me.lblValidateOut.AutoSize = True
        Me.lblValidateOut.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidateOut.ForeColor = System.Drawing.Color.Black
        Me.lblValidateOut.Location = New System.Drawing.Point(6, 79)
        Me.lblValidateOut.Name = "lblValidateOut"
        Me.lblValidateOut.Size = New System.Drawing.Size(126, 14)
        Me.lblValidateOut.TabIndex = 31
        Me.lblValidateOut.Text = "Validation de sortie"
        Me.lblValidateOut.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblValidateIN
        '
        Me.lblValidateIN.AutoSize = True
        Me.lblValidateIN.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidateIN.ForeColor = System.Drawing.Color.Black
        Me.lblValidateIN.Location = New System.Drawing.Point(5, 9)
        Me.lblValidateIN.Name = "lblValidateIN"
        Me.lblValidateIN.Size = New System.Drawing.Size(129, 14)
        Me.lblValidateIN.TabIndex = 30
        Me.lblValidateIN.Text = "Validations d'entrée"
        Me.lblValidateIN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(6, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(205, 13)
        Me.Label19.TabIndex = 29
        Me.Label19.Text = "Pour un retard l'employé sera pénalisé de"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkINfromSch
        '
        Me.chkINfromSch.AutoSize = True
        Me.chkINfromSch.Location = New System.Drawing.Point(9, 26)
        Me.chkINfromSch.Name = "chkINfromSch"
        Me.chkINfromSch.Size = New System.Drawing.Size(321, 17)
        Me.chkINfromSch.TabIndex = 5
        Me.chkINfromSch.Text = "Utiliser l'heure d'entrée inscrite à l'horaire s'il valide en avance"
        Me.chkINfromSch.UseVisualStyleBackColor = True
        '
        'chkOUTfromSch
        '
        Me.chkOUTfromSch.AutoSize = True
        Me.chkOUTfromSch.Location = New System.Drawing.Point(8, 119)
        Me.chkOUTfromSch.Name = "chkOUTfromSch"
        Me.chkOUTfromSch.Size = New System.Drawing.Size(384, 17)
        Me.chkOUTfromSch.TabIndex = 4
        Me.chkOUTfromSch.Text = "Inscrire l'heure inscrite à l'horaire s'il valide sa sortie passé celle de l'horaire"
        Me.chkOUTfromSch.UseVisualStyleBackColor = True
        '
        'chkOverflowAutoOut
        '
        Me.chkOverflowAutoOut.AutoSize = True
        Me.chkOverflowAutoOut.Location = New System.Drawing.Point(8, 96)
        Me.chkOverflowAutoOut.Name = "chkOverflowAutoOut"
        Me.chkOverflowAutoOut.Size = New System.Drawing.Size(475, 17)
        Me.chkOverflowAutoOut.TabIndex = 3
        Me.chkOverflowAutoOut.Text = "Inscrire l'heure inscrite à l'horaire lorsque l'employé a oublié de valider sa sor" & _
            "tie le jour d'avant"
        Me.chkOverflowAutoOut.UseVisualStyleBackColor = True
        '
        'txtIntelliCheckMaxBreakMinute
        '
        Me.txtIntelliCheckMaxBreakMinute.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtIntelliCheckMaxBreakMinute.Location = New System.Drawing.Point(333, 69)
        Me.txtIntelliCheckMaxBreakMinute.MaxLength = 2
        Me.txtIntelliCheckMaxBreakMinute.Name = "txtIntelliCheckMaxBreakMinute"
        Me.txtIntelliCheckMaxBreakMinute.Size = New System.Drawing.Size(45, 21)
        Me.txtIntelliCheckMaxBreakMinute.TabIndex = 39
        '
        'txtIntelliCheckMaxHour
        '
        Me.txtIntelliCheckMaxHour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtIntelliCheckMaxHour.Location = New System.Drawing.Point(333, 40)
        Me.txtIntelliCheckMaxHour.MaxLength = 2
        Me.txtIntelliCheckMaxHour.Name = "txtIntelliCheckMaxHour"
        Me.txtIntelliCheckMaxHour.Size = New System.Drawing.Size(45, 21)
        Me.txtIntelliCheckMaxHour.TabIndex = 38
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(41, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(286, 23)
        Me.Label22.TabIndex = 36
        Me.Label22.Text = "Temps (M) de pause maximum par séquence :"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(41, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(286, 23)
        Me.Label21.TabIndex = 35
        Me.Label21.Text = "Temps(H) de travail maximum par séquence :"
        '
        'chkIntelliCheckYN
        '
        Me.chkIntelliCheckYN.AutoSize = True
        Me.chkIntelliCheckYN.Location = New System.Drawing.Point(20, 21)
        Me.chkIntelliCheckYN.Name = "chkIntelliCheckYN"
        Me.chkIntelliCheckYN.Size = New System.Drawing.Size(215, 17)
        Me.chkIntelliCheckYN.TabIndex = 1
        Me.chkIntelliCheckYN.Text = "Activer le vérificateur intelligent intégré"
        Me.chkIntelliCheckYN.UseVisualStyleBackColor = True
        '
        'grpBreaks
        '
        Me.grpBreaks.Controls.Add(Me.chkExceedingTimeShownOnReportYN)
        Me.grpBreaks.Controls.Add(Me.chkExceedingTimeInBankYN)
        Me.grpBreaks.Controls.Add(Me.optOverTimeAllowedWeekYN)
        Me.grpBreaks.Controls.Add(Me.Label12)
        Me.grpBreaks.Controls.Add(Me.txtOvertimeWeekHour)
        Me.grpBreaks.Controls.Add(Me.optOverTimeAllowedDayYN)
        Me.grpBreaks.Controls.Add(Me.Label11)
        Me.grpBreaks.Controls.Add(Me.txtOverTimeDayHour)
        Me.grpBreaks.Controls.Add(Me.chkAllowedOvertime)
        Me.grpBreaks.Controls.Add(Me.Label10)
        Me.grpBreaks.Controls.Add(Me.txtPauseAllowedPerSlicesHours)
        Me.grpBreaks.Controls.Add(Me.Label9)
        Me.grpBreaks.Controls.Add(Me.txtPauseAllowedMinutes)
        Me.grpBreaks.Controls.Add(Me.lblAllow)
        Me.grpBreaks.Controls.Add(Me.chkPausePaid)
        Me.grpBreaks.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBreaks.Location = New System.Drawing.Point(6, 6)
        Me.grpBreaks.Name = "grpBreaks"
        Me.grpBreaks.Size = New System.Drawing.Size(395, 300)
        Me.grpBreaks.TabIndex = 0
        Me.grpBreaks.TabStop = False
        Me.grpBreaks.Text = "Pauses"
        '
        'chkExceedingTimeShownOnReportYN
        '
        Me.chkExceedingTimeShownOnReportYN.AutoSize = True
        Me.chkExceedingTimeShownOnReportYN.Location = New System.Drawing.Point(19, 239)
        Me.chkExceedingTimeShownOnReportYN.Name = "chkExceedingTimeShownOnReportYN"
        Me.chkExceedingTimeShownOnReportYN.Size = New System.Drawing.Size(323, 17)
        Me.chkExceedingTimeShownOnReportYN.TabIndex = 48
        Me.chkExceedingTimeShownOnReportYN.Text = "Les heures exédentaires sont incluses sur le rapport de temps"
        Me.chkExceedingTimeShownOnReportYN.UseVisualStyleBackColor = True
        '
        'chkExceedingTimeInBankYN
        '
        Me.chkExceedingTimeInBankYN.AutoSize = True
        Me.chkExceedingTimeInBankYN.Location = New System.Drawing.Point(19, 211)
        Me.chkExceedingTimeInBankYN.Name = "chkExceedingTimeInBankYN"
        Me.chkExceedingTimeInBankYN.Size = New System.Drawing.Size(333, 17)
        Me.chkExceedingTimeInBankYN.TabIndex = 47
        Me.chkExceedingTimeInBankYN.Text = "Les heures exédentaires sont stockées dans la banque d'heures"
        Me.chkExceedingTimeInBankYN.UseVisualStyleBackColor = True
        '
        'optOverTimeAllowedWeekYN
        '
        Me.optOverTimeAllowedWeekYN.AutoSize = True
        Me.optOverTimeAllowedWeekYN.Location = New System.Drawing.Point(39, 168)
        Me.optOverTimeAllowedWeekYN.Name = "optOverTimeAllowedWeekYN"
        Me.optOverTimeAllowedWeekYN.Size = New System.Drawing.Size(107, 17)
        Me.optOverTimeAllowedWeekYN.TabIndex = 44
        Me.optOverTimeAllowedWeekYN.TabStop = True
        Me.optOverTimeAllowedWeekYN.Text = "Applicable après:"
        Me.optOverTimeAllowedWeekYN.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(223, 170)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(226, 23)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "heures dans la semaine"
        '
        'txtOvertimeWeekHour
        '
        Me.txtOvertimeWeekHour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtOvertimeWeekHour.Location = New System.Drawing.Point(172, 164)
        Me.txtOvertimeWeekHour.MaxLength = 2
        Me.txtOvertimeWeekHour.Name = "txtOvertimeWeekHour"
        Me.txtOvertimeWeekHour.Size = New System.Drawing.Size(45, 21)
        Me.txtOvertimeWeekHour.TabIndex = 42
        '
        'optOverTimeAllowedDayYN
        '
        Me.optOverTimeAllowedDayYN.AutoSize = True
        Me.optOverTimeAllowedDayYN.Enabled = False
        Me.optOverTimeAllowedDayYN.Location = New System.Drawing.Point(39, 136)
        Me.optOverTimeAllowedDayYN.Name = "optOverTimeAllowedDayYN"
        Me.optOverTimeAllowedDayYN.Size = New System.Drawing.Size(107, 17)
        Me.optOverTimeAllowedDayYN.TabIndex = 41
        Me.optOverTimeAllowedDayYN.TabStop = True
        Me.optOverTimeAllowedDayYN.Text = "Applicable après:"
        Me.optOverTimeAllowedDayYN.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Enabled = False
        Me.Label11.Location = New System.Drawing.Point(223, 138)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(226, 23)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "heures dans la même journée"
        '
        'txtOverTimeDayHour
        '
        Me.txtOverTimeDayHour.Enabled = False
        Me.txtOverTimeDayHour.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtOverTimeDayHour.Location = New System.Drawing.Point(172, 132)
        Me.txtOverTimeDayHour.MaxLength = 2
        Me.txtOverTimeDayHour.Name = "txtOverTimeDayHour"
        Me.txtOverTimeDayHour.Size = New System.Drawing.Size(45, 21)
        Me.txtOverTimeDayHour.TabIndex = 39
        '
        'chkAllowedOvertime
        '
        Me.chkAllowedOvertime.AutoSize = True
        Me.chkAllowedOvertime.Location = New System.Drawing.Point(19, 104)
        Me.chkAllowedOvertime.Name = "chkAllowedOvertime"
        Me.chkAllowedOvertime.Size = New System.Drawing.Size(184, 17)
        Me.chkAllowedOvertime.TabIndex = 37
        Me.chkAllowedOvertime.Text = "Autoriser les heures en surtemps"
        Me.chkAllowedOvertime.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(344, 57)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 23)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "heures"
        '
        'txtPauseAllowedPerSlicesHours
        '
        Me.txtPauseAllowedPerSlicesHours.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtPauseAllowedPerSlicesHours.Location = New System.Drawing.Point(293, 54)
        Me.txtPauseAllowedPerSlicesHours.MaxLength = 2
        Me.txtPauseAllowedPerSlicesHours.Name = "txtPauseAllowedPerSlicesHours"
        Me.txtPauseAllowedPerSlicesHours.Size = New System.Drawing.Size(45, 21)
        Me.txtPauseAllowedPerSlicesHours.TabIndex = 35
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(140, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(179, 23)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "minutes par tranche de"
        '
        'txtPauseAllowedMinutes
        '
        Me.txtPauseAllowedMinutes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtPauseAllowedMinutes.Location = New System.Drawing.Point(89, 54)
        Me.txtPauseAllowedMinutes.MaxLength = 2
        Me.txtPauseAllowedMinutes.Name = "txtPauseAllowedMinutes"
        Me.txtPauseAllowedMinutes.Size = New System.Drawing.Size(45, 21)
        Me.txtPauseAllowedMinutes.TabIndex = 33
        '
        'lblAllow
        '
        Me.lblAllow.Location = New System.Drawing.Point(35, 57)
        Me.lblAllow.Name = "lblAllow"
        Me.lblAllow.Size = New System.Drawing.Size(62, 23)
        Me.lblAllow.TabIndex = 32
        Me.lblAllow.Text = "Allouer"
        '
        'chkPausePaid
        '
        Me.chkPausePaid.AutoSize = True
        Me.chkPausePaid.Location = New System.Drawing.Point(19, 29)
        Me.chkPausePaid.Name = "chkPausePaid"
        Me.chkPausePaid.Size = New System.Drawing.Size(163, 17)
        Me.chkPausePaid.TabIndex = 0
        Me.chkPausePaid.Text = "Les pauses sont rémunérées"
        Me.chkPausePaid.UseVisualStyleBackColor = True
        '
        'tabSoftwareOptions
        '
        Me.tabSoftwareOptions.Controls.Add(Me.GroupBox3)
        Me.tabSoftwareOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabSoftwareOptions.Location = New System.Drawing.Point(4, 25)
        Me.tabSoftwareOptions.Name = "tabSoftwareOptions"
        Me.tabSoftwareOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSoftwareOptions.Size = New System.Drawing.Size(944, 598)
        Me.tabSoftwareOptions.TabIndex = 3
        Me.tabSoftwareOptions.Text = "Options système"
        Me.tabSoftwareOptions.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.ComboBox5)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.ComboBox4)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.ComboBox3)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.ComboBox2)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.ComboBox1)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(703, 246)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Impression locale"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(510, 70)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(142, 28)
        Me.Button4.TabIndex = 45
        Me.Button4.Text = "Sélectionner"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(159, 200)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(345, 23)
        Me.ComboBox5.TabIndex = 44
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(22, 203)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label38.Size = New System.Drawing.Size(131, 18)
        Me.Label38.TabIndex = 43
        Me.Label38.Text = "Horaires"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(159, 168)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(345, 23)
        Me.ComboBox4.TabIndex = 42
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(22, 171)
        Me.Label37.Name = "Label37"
        Me.Label37.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label37.Size = New System.Drawing.Size(131, 18)
        Me.Label37.TabIndex = 41
        Me.Label37.Text = "Organigrammes"
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(159, 136)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(345, 23)
        Me.ComboBox3.TabIndex = 40
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(22, 139)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label36.Size = New System.Drawing.Size(131, 18)
        Me.Label36.TabIndex = 39
        Me.Label36.Text = "Rapport de projets"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(159, 104)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(345, 23)
        Me.ComboBox2.TabIndex = 38
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(30, 107)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label35.Size = New System.Drawing.Size(123, 23)
        Me.Label35.TabIndex = 37
        Me.Label35.Text = "Rapports de temps"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(159, 72)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(345, 23)
        Me.ComboBox1.TabIndex = 36
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(30, 75)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label34.Size = New System.Drawing.Size(123, 23)
        Me.Label34.TabIndex = 35
        Me.Label34.Text = "Matricules"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(19, 22)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(564, 37)
        Me.Label33.TabIndex = 34
        Me.Label33.Text = "Tout les rapports peuvent être imprimés sur différentes imprimantes accessibles à " & _
            "partir de cet ordinateur."
        '
        'tabTerminals
        '
        Me.tabTerminals.Controls.Add(Me.grpBeav)
        Me.tabTerminals.Controls.Add(Me.grpCategory)
        Me.tabTerminals.Controls.Add(Me.grpTerminals)
        Me.tabTerminals.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabTerminals.Location = New System.Drawing.Point(4, 25)
        Me.tabTerminals.Name = "tabTerminals"
        Me.tabTerminals.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTerminals.Size = New System.Drawing.Size(944, 598)
        Me.tabTerminals.TabIndex = 4
        Me.tabTerminals.Text = "Terminaux"
        Me.tabTerminals.UseVisualStyleBackColor = True
        '
        'grpBeav
        '
        Me.grpBeav.Controls.Add(Me.chkTermHideContractDescYN)
        Me.grpBeav.Controls.Add(Me.chkTermHidePrefixYN)
        Me.grpBeav.Controls.Add(Me.GroupBox1)
        Me.grpBeav.Enabled = False
        Me.grpBeav.Location = New System.Drawing.Point(570, 375)
        Me.grpBeav.Name = "grpBeav"
        Me.grpBeav.Size = New System.Drawing.Size(418, 138)
        Me.grpBeav.TabIndex = 2
        Me.grpBeav.TabStop = False
        Me.grpBeav.Text = "Comportement des terminaux"
        '
        'chkTermHideContractDescYN
        '
        Me.chkTermHideContractDescYN.AutoSize = True
        Me.chkTermHideContractDescYN.Location = New System.Drawing.Point(29, 113)
        Me.chkTermHideContractDescYN.Name = "chkTermHideContractDescYN"
        Me.chkTermHideContractDescYN.Size = New System.Drawing.Size(241, 19)
        Me.chkTermHideContractDescYN.TabIndex = 3
        Me.chkTermHideContractDescYN.Text = "Ne pas afficher la description du contrat"
        Me.chkTermHideContractDescYN.UseVisualStyleBackColor = True
        '
        'chkTermHidePrefixYN
        '
        Me.chkTermHidePrefixYN.AutoSize = True
        Me.chkTermHidePrefixYN.Location = New System.Drawing.Point(29, 90)
        Me.chkTermHidePrefixYN.Name = "chkTermHidePrefixYN"
        Me.chkTermHidePrefixYN.Size = New System.Drawing.Size(297, 19)
        Me.chkTermHidePrefixYN.TabIndex = 2
        Me.chkTermHidePrefixYN.Text = "Ne pas inclure le préfix dans le numéro de contrat"
        Me.chkTermHidePrefixYN.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optTermCollectCatProjectProductStepYN)
        Me.GroupBox1.Controls.Add(Me.optTermCollectProjectProductStepYN)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 69)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mode Saisie"
        '
        'optTermCollectCatProjectProductStepYN
        '
        Me.optTermCollectCatProjectProductStepYN.AutoSize = True
        Me.optTermCollectCatProjectProductStepYN.Location = New System.Drawing.Point(31, 44)
        Me.optTermCollectCatProjectProductStepYN.Name = "optTermCollectCatProjectProductStepYN"
        Me.optTermCollectCatProjectProductStepYN.Size = New System.Drawing.Size(217, 19)
        Me.optTermCollectCatProjectProductStepYN.TabIndex = 1
        Me.optTermCollectCatProjectProductStepYN.TabStop = True
        Me.optTermCollectCatProjectProductStepYN.Text = "Catégories; Projet; Produits; Étapes"
        Me.optTermCollectCatProjectProductStepYN.UseVisualStyleBackColor = True
        '
        'optTermCollectProjectProductStepYN
        '
        Me.optTermCollectProjectProductStepYN.AutoSize = True
        Me.optTermCollectProjectProductStepYN.Location = New System.Drawing.Point(31, 20)
        Me.optTermCollectProjectProductStepYN.Name = "optTermCollectProjectProductStepYN"
        Me.optTermCollectProjectProductStepYN.Size = New System.Drawing.Size(152, 19)
        Me.optTermCollectProjectProductStepYN.TabIndex = 0
        Me.optTermCollectProjectProductStepYN.TabStop = True
        Me.optTermCollectProjectProductStepYN.Text = "Projet; Produits; Étapes"
        Me.optTermCollectProjectProductStepYN.UseVisualStyleBackColor = True
        '
        'grpCategory
        '
        Me.grpCategory.Controls.Add(Me.btnCatApply)
        Me.grpCategory.Controls.Add(Me.Label32)
        Me.grpCategory.Controls.Add(Me.lstCatStep)
        Me.grpCategory.Controls.Add(Me.Label31)
        Me.grpCategory.Controls.Add(Me.btnCatAdd)
        Me.grpCategory.Controls.Add(Me.btnCatDel)
        Me.grpCategory.Controls.Add(Me.lstCategoryList)
        Me.grpCategory.Enabled = False
        Me.grpCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCategory.Location = New System.Drawing.Point(6, 375)
        Me.grpCategory.Name = "grpCategory"
        Me.grpCategory.Size = New System.Drawing.Size(558, 171)
        Me.grpCategory.TabIndex = 1
        Me.grpCategory.TabStop = False
        Me.grpCategory.Text = "Catégories"
        '
        'btnCatApply
        '
        Me.btnCatApply.Location = New System.Drawing.Point(466, 134)
        Me.btnCatApply.Name = "btnCatApply"
        Me.btnCatApply.Size = New System.Drawing.Size(85, 26)
        Me.btnCatApply.TabIndex = 38
        Me.btnCatApply.Text = "Affecter"
        Me.btnCatApply.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(302, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(203, 39)
        Me.Label32.TabIndex = 37
        Me.Label32.Text = "Veuillez sélectionner les étapes de production de la catégorie:"
        '
        'lstCatStep
        '
        Me.lstCatStep.FormattingEnabled = True
        Me.lstCatStep.ItemHeight = 16
        Me.lstCatStep.Location = New System.Drawing.Point(305, 60)
        Me.lstCatStep.Name = "lstCatStep"
        Me.lstCatStep.Size = New System.Drawing.Size(155, 100)
        Me.lstCatStep.TabIndex = 36
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(21, 20)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(203, 32)
        Me.Label31.TabIndex = 35
        Me.Label31.Text = "Veuillez spécifier les catégories" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnCatAdd
        '
        Me.btnCatAdd.Location = New System.Drawing.Point(185, 134)
        Me.btnCatAdd.Name = "btnCatAdd"
        Me.btnCatAdd.Size = New System.Drawing.Size(85, 26)
        Me.btnCatAdd.TabIndex = 2
        Me.btnCatAdd.Text = "Ajouter.."
        Me.btnCatAdd.UseVisualStyleBackColor = True
        '
        'btnCatDel
        '
        Me.btnCatDel.Location = New System.Drawing.Point(185, 102)
        Me.btnCatDel.Name = "btnCatDel"
        Me.btnCatDel.Size = New System.Drawing.Size(85, 26)
        Me.btnCatDel.TabIndex = 1
        Me.btnCatDel.Text = "Supprimer"
        Me.btnCatDel.UseVisualStyleBackColor = True
        '
        'lstCategoryList
        '
        Me.lstCategoryList.FormattingEnabled = True
        Me.lstCategoryList.ItemHeight = 16
        Me.lstCategoryList.Location = New System.Drawing.Point(24, 60)
        Me.lstCategoryList.Name = "lstCategoryList"
        Me.lstCategoryList.Size = New System.Drawing.Size(155, 100)
        Me.lstCategoryList.TabIndex = 0
        '
        'grpTerminals
        '
        Me.grpTerminals.Controls.Add(Me.btnTerminalsRefresh)
        Me.grpTerminals.Controls.Add(Me.lblQueryMsg)
        Me.grpTerminals.Controls.Add(Me.btnQueryAll)
        Me.grpTerminals.Controls.Add(Me.grpTerminalInfo)
        Me.grpTerminals.Controls.Add(Me.dtgTerminals)
        Me.grpTerminals.Controls.Add(Me.Label23)
        Me.grpTerminals.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTerminals.Location = New System.Drawing.Point(6, 6)
        Me.grpTerminals.Name = "grpTerminals"
        Me.grpTerminals.Size = New System.Drawing.Size(956, 363)
        Me.grpTerminals.TabIndex = 0
        Me.grpTerminals.TabStop = False
        Me.grpTerminals.Text = "Terminaux"
        '
        'btnTerminalsRefresh
        '
        Me.btnTerminalsRefresh.Location = New System.Drawing.Point(423, 322)
        Me.btnTerminalsRefresh.Name = "btnTerminalsRefresh"
        Me.btnTerminalsRefresh.Size = New System.Drawing.Size(109, 26)
        Me.btnTerminalsRefresh.TabIndex = 41
        Me.btnTerminalsRefresh.Text = "Rafraîchir"
        Me.btnTerminalsRefresh.UseVisualStyleBackColor = True
        '
        'lblQueryMsg
        '
        Me.lblQueryMsg.AutoSize = True
        Me.lblQueryMsg.Location = New System.Drawing.Point(230, 327)
        Me.lblQueryMsg.Name = "lblQueryMsg"
        Me.lblQueryMsg.Size = New System.Drawing.Size(0, 16)
        Me.lblQueryMsg.TabIndex = 40
        '
        'btnQueryAll
        '
        Me.btnQueryAll.Location = New System.Drawing.Point(24, 322)
        Me.btnQueryAll.Name = "btnQueryAll"
        Me.btnQueryAll.Size = New System.Drawing.Size(200, 26)
        Me.btnQueryAll.TabIndex = 38
        Me.btnQueryAll.Text = "Interroger tous les terminaux"
        Me.btnQueryAll.UseVisualStyleBackColor = True
        '
        'grpTerminalInfo
        '
        Me.grpTerminalInfo.Controls.Add(Me.lblSoftVersion)
        Me.grpTerminalInfo.Controls.Add(Me.lblLTSoftVersion)
        Me.grpTerminalInfo.Controls.Add(Me.lblCommand)
        Me.grpTerminalInfo.Controls.Add(Me.tabCtlTerminals)
        Me.grpTerminalInfo.Controls.Add(Me.lblTerminalTime)
        Me.grpTerminalInfo.Controls.Add(Me.lblLTtime)
        Me.grpTerminalInfo.Controls.Add(Me.lblTerminalMAC)
        Me.grpTerminalInfo.Controls.Add(Me.lblLTmac)
        Me.grpTerminalInfo.Controls.Add(Me.lblTerminalIP)
        Me.grpTerminalInfo.Controls.Add(Me.lblLTIP)
        Me.grpTerminalInfo.Controls.Add(Me.lblTerminalName)
        Me.grpTerminalInfo.Controls.Add(Me.lblLTName)
        Me.grpTerminalInfo.Controls.Add(Me.lblTerminalState)
        Me.grpTerminalInfo.Controls.Add(Me.lblLTstate)
        Me.grpTerminalInfo.Enabled = False
        Me.grpTerminalInfo.Location = New System.Drawing.Point(538, 36)
        Me.grpTerminalInfo.Name = "grpTerminalInfo"
        Me.grpTerminalInfo.Size = New System.Drawing.Size(392, 321)
        Me.grpTerminalInfo.TabIndex = 37
        Me.grpTerminalInfo.TabStop = False
        Me.grpTerminalInfo.Text = "Tâches et état"
        '
        'lblSoftVersion
        '
        Me.lblSoftVersion.Location = New System.Drawing.Point(202, 105)
        Me.lblSoftVersion.Name = "lblSoftVersion"
        Me.lblSoftVersion.Size = New System.Drawing.Size(184, 16)
        Me.lblSoftVersion.TabIndex = 53
        Me.lblSoftVersion.Text = "-"
        Me.lblSoftVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTSoftVersion
        '
        Me.lblLTSoftVersion.AutoSize = True
        Me.lblLTSoftVersion.Location = New System.Drawing.Point(12, 105)
        Me.lblLTSoftVersion.Name = "lblLTSoftVersion"
        Me.lblLTSoftVersion.Size = New System.Drawing.Size(124, 16)
        Me.lblLTSoftVersion.TabIndex = 52
        Me.lblLTSoftVersion.Text = "Version du logiciel :"
        '
        'lblCommand
        '
        Me.lblCommand.AutoSize = True
        Me.lblCommand.Location = New System.Drawing.Point(8, 286)
        Me.lblCommand.Name = "lblCommand"
        Me.lblCommand.Size = New System.Drawing.Size(12, 16)
        Me.lblCommand.TabIndex = 51
        Me.lblCommand.Text = "-"
        '
        'tabCtlTerminals
        '
        Me.tabCtlTerminals.Controls.Add(Me.tabTime)
        Me.tabCtlTerminals.Controls.Add(Me.tabManage)
        Me.tabCtlTerminals.Controls.Add(Me.tabProperties)
        Me.tabCtlTerminals.Location = New System.Drawing.Point(6, 124)
        Me.tabCtlTerminals.Name = "tabCtlTerminals"
        Me.tabCtlTerminals.SelectedIndex = 0
        Me.tabCtlTerminals.Size = New System.Drawing.Size(380, 159)
        Me.tabCtlTerminals.TabIndex = 50
        '
        'tabTime
        '
        Me.tabTime.Controls.Add(Me.btnChangeDateTime)
        Me.tabTime.Location = New System.Drawing.Point(4, 25)
        Me.tabTime.Name = "tabTime"
        Me.tabTime.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTime.Size = New System.Drawing.Size(372, 130)
        Me.tabTime.TabIndex = 0
        Me.tabTime.Text = "Date && Heure"
        Me.tabTime.UseVisualStyleBackColor = True
        '
        'btnChangeDateTime
        '
        Me.btnChangeDateTime.Location = New System.Drawing.Point(0, 6)
        Me.btnChangeDateTime.Name = "btnChangeDateTime"
        Me.btnChangeDateTime.Size = New System.Drawing.Size(171, 26)
        Me.btnChangeDateTime.TabIndex = 36
        Me.btnChangeDateTime.Text = "Mettre l'heure à jour"
        Me.btnChangeDateTime.UseVisualStyleBackColor = True
        '
        'tabManage
        '
        Me.tabManage.Controls.Add(Me.btnShutDown)
        Me.tabManage.Controls.Add(Me.btnLock)
        Me.tabManage.Controls.Add(Me.btnRestart)
        Me.tabManage.Controls.Add(Me.btnTerminalDelete)
        Me.tabManage.Controls.Add(Me.btnUpdate)
        Me.tabManage.Location = New System.Drawing.Point(4, 25)
        Me.tabManage.Name = "tabManage"
        Me.tabManage.Padding = New System.Windows.Forms.Padding(3)
        Me.tabManage.Size = New System.Drawing.Size(372, 130)
        Me.tabManage.TabIndex = 1
        Me.tabManage.Text = "Gérer"
        Me.tabManage.UseVisualStyleBackColor = True
        '
        'btnShutDown
        '
        Me.btnShutDown.Location = New System.Drawing.Point(3, 67)
        Me.btnShutDown.Name = "btnShutDown"
        Me.btnShutDown.Size = New System.Drawing.Size(171, 26)
        Me.btnShutDown.TabIndex = 51
        Me.btnShutDown.Text = "Terminer l'application"
        Me.btnShutDown.UseVisualStyleBackColor = True
        '
        'btnLock
        '
        Me.btnLock.Location = New System.Drawing.Point(195, 35)
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Size = New System.Drawing.Size(171, 26)
        Me.btnLock.TabIndex = 50
        Me.btnLock.Text = "Verrouiller"
        Me.btnLock.UseVisualStyleBackColor = True
        '
        'btnRestart
        '
        Me.btnRestart.Location = New System.Drawing.Point(3, 3)
        Me.btnRestart.Name = "btnRestart"
        Me.btnRestart.Size = New System.Drawing.Size(171, 26)
        Me.btnRestart.TabIndex = 47
        Me.btnRestart.Text = "Effectuer un redémarrage"
        Me.btnRestart.UseVisualStyleBackColor = True
        '
        'btnTerminalDelete
        '
        Me.btnTerminalDelete.Location = New System.Drawing.Point(3, 35)
        Me.btnTerminalDelete.Name = "btnTerminalDelete"
        Me.btnTerminalDelete.Size = New System.Drawing.Size(171, 26)
        Me.btnTerminalDelete.TabIndex = 49
        Me.btnTerminalDelete.Text = "Supprimer"
        Me.btnTerminalDelete.UseVisualStyleBackColor = True
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(195, 3)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(171, 26)
        Me.btnUpdate.TabIndex = 48
        Me.btnUpdate.Text = "Exécuter la mise à jour"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'tabProperties
        '
        Me.tabProperties.Controls.Add(Me.GroupBox2)
        Me.tabProperties.Controls.Add(Me.btnTermSaveDetails)
        Me.tabProperties.Controls.Add(Me.lblTermDetails)
        Me.tabProperties.Controls.Add(Me.txtTermDetails)
        Me.tabProperties.Location = New System.Drawing.Point(4, 25)
        Me.tabProperties.Name = "tabProperties"
        Me.tabProperties.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProperties.Size = New System.Drawing.Size(372, 130)
        Me.tabProperties.TabIndex = 2
        Me.tabProperties.Text = "Propriétés"
        Me.tabProperties.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optTermCollectWithRFIDYN)
        Me.GroupBox2.Controls.Add(Me.optTermCollectWithSliderMagYN)
        Me.GroupBox2.Controls.Add(Me.optTermCollectWithLaserYN)
        Me.GroupBox2.Controls.Add(Me.optTermCollectWithNumpadYN)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(5, 43)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(361, 81)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Périphérique de saisie"
        '
        'optTermCollectWithRFIDYN
        '
        Me.optTermCollectWithRFIDYN.AutoSize = True
        Me.optTermCollectWithRFIDYN.Location = New System.Drawing.Point(186, 47)
        Me.optTermCollectWithRFIDYN.Name = "optTermCollectWithRFIDYN"
        Me.optTermCollectWithRFIDYN.Size = New System.Drawing.Size(107, 20)
        Me.optTermCollectWithRFIDYN.TabIndex = 3
        Me.optTermCollectWithRFIDYN.TabStop = True
        Me.optTermCollectWithRFIDYN.Text = "Capteur RFID"
        Me.optTermCollectWithRFIDYN.UseVisualStyleBackColor = True
        '
        'optTermCollectWithSliderMagYN
        '
        Me.optTermCollectWithSliderMagYN.AutoSize = True
        Me.optTermCollectWithSliderMagYN.Location = New System.Drawing.Point(186, 21)
        Me.optTermCollectWithSliderMagYN.Name = "optTermCollectWithSliderMagYN"
        Me.optTermCollectWithSliderMagYN.Size = New System.Drawing.Size(144, 20)
        Me.optTermCollectWithSliderMagYN.TabIndex = 2
        Me.optTermCollectWithSliderMagYN.TabStop = True
        Me.optTermCollectWithSliderMagYN.Text = "Lecteur Magnétique"
        Me.optTermCollectWithSliderMagYN.UseVisualStyleBackColor = True
        '
        'optTermCollectWithLaserYN
        '
        Me.optTermCollectWithLaserYN.AutoSize = True
        Me.optTermCollectWithLaserYN.Location = New System.Drawing.Point(30, 47)
        Me.optTermCollectWithLaserYN.Name = "optTermCollectWithLaserYN"
        Me.optTermCollectWithLaserYN.Size = New System.Drawing.Size(120, 20)
        Me.optTermCollectWithLaserYN.TabIndex = 1
        Me.optTermCollectWithLaserYN.TabStop = True
        Me.optTermCollectWithLaserYN.Text = "Lecteur Optique"
        Me.optTermCollectWithLaserYN.UseVisualStyleBackColor = True
        '
        'optTermCollectWithNumpadYN
        '
        Me.optTermCollectWithNumpadYN.AutoSize = True
        Me.optTermCollectWithNumpadYN.Location = New System.Drawing.Point(30, 21)
        Me.optTermCollectWithNumpadYN.Name = "optTermCollectWithNumpadYN"
        Me.optTermCollectWithNumpadYN.Size = New System.Drawing.Size(124, 20)
        Me.optTermCollectWithNumpadYN.TabIndex = 0
        Me.optTermCollectWithNumpadYN.TabStop = True
        Me.optTermCollectWithNumpadYN.Text = "Pavé numérique"
        Me.optTermCollectWithNumpadYN.UseVisualStyleBackColor = True
        '
        'btnTermSaveDetails
        '
        Me.btnTermSaveDetails.Location = New System.Drawing.Point(281, 13)
        Me.btnTermSaveDetails.Name = "btnTermSaveDetails"
        Me.btnTermSaveDetails.Size = New System.Drawing.Size(85, 26)
        Me.btnTermSaveDetails.TabIndex = 39
        Me.btnTermSaveDetails.Text = "Enregistrer"
        Me.btnTermSaveDetails.UseVisualStyleBackColor = True
        '
        'lblTermDetails
        '
        Me.lblTermDetails.AutoSize = True
        Me.lblTermDetails.Location = New System.Drawing.Point(3, 18)
        Me.lblTermDetails.Name = "lblTermDetails"
        Me.lblTermDetails.Size = New System.Drawing.Size(56, 16)
        Me.lblTermDetails.TabIndex = 38
        Me.lblTermDetails.Text = "Détails :"
        '
        'txtTermDetails
        '
        Me.txtTermDetails.Location = New System.Drawing.Point(60, 15)
        Me.txtTermDetails.Name = "txtTermDetails"
        Me.txtTermDetails.Size = New System.Drawing.Size(216, 22)
        Me.txtTermDetails.TabIndex = 0
        '
        'lblTerminalTime
        '
        Me.lblTerminalTime.Location = New System.Drawing.Point(255, 88)
        Me.lblTerminalTime.Name = "lblTerminalTime"
        Me.lblTerminalTime.Size = New System.Drawing.Size(131, 16)
        Me.lblTerminalTime.TabIndex = 46
        Me.lblTerminalTime.Text = "-"
        Me.lblTerminalTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTtime
        '
        Me.lblLTtime.AutoSize = True
        Me.lblLTtime.Location = New System.Drawing.Point(12, 88)
        Me.lblLTtime.Name = "lblLTtime"
        Me.lblLTtime.Size = New System.Drawing.Size(119, 16)
        Me.lblLTtime.TabIndex = 45
        Me.lblLTtime.Text = "Heure du terminal :"
        '
        'lblTerminalMAC
        '
        Me.lblTerminalMAC.Location = New System.Drawing.Point(255, 72)
        Me.lblTerminalMAC.Name = "lblTerminalMAC"
        Me.lblTerminalMAC.Size = New System.Drawing.Size(131, 16)
        Me.lblTerminalMAC.TabIndex = 44
        Me.lblTerminalMAC.Text = "-"
        Me.lblTerminalMAC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTmac
        '
        Me.lblLTmac.AutoSize = True
        Me.lblLTmac.Location = New System.Drawing.Point(12, 72)
        Me.lblLTmac.Name = "lblLTmac"
        Me.lblLTmac.Size = New System.Drawing.Size(97, 16)
        Me.lblLTmac.TabIndex = 43
        Me.lblLTmac.Text = "Adresse MAC :"
        '
        'lblTerminalIP
        '
        Me.lblTerminalIP.Location = New System.Drawing.Point(255, 56)
        Me.lblTerminalIP.Name = "lblTerminalIP"
        Me.lblTerminalIP.Size = New System.Drawing.Size(131, 16)
        Me.lblTerminalIP.TabIndex = 42
        Me.lblTerminalIP.Text = "-"
        Me.lblTerminalIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTIP
        '
        Me.lblLTIP.AutoSize = True
        Me.lblLTIP.Location = New System.Drawing.Point(12, 56)
        Me.lblLTIP.Name = "lblLTIP"
        Me.lblLTIP.Size = New System.Drawing.Size(80, 16)
        Me.lblLTIP.TabIndex = 41
        Me.lblLTIP.Text = "Adresse IP :"
        '
        'lblTerminalName
        '
        Me.lblTerminalName.Location = New System.Drawing.Point(255, 40)
        Me.lblTerminalName.Name = "lblTerminalName"
        Me.lblTerminalName.Size = New System.Drawing.Size(131, 16)
        Me.lblTerminalName.TabIndex = 40
        Me.lblTerminalName.Text = "-"
        Me.lblTerminalName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTName
        '
        Me.lblLTName.AutoSize = True
        Me.lblLTName.Location = New System.Drawing.Point(12, 40)
        Me.lblLTName.Name = "lblLTName"
        Me.lblLTName.Size = New System.Drawing.Size(111, 16)
        Me.lblLTName.TabIndex = 39
        Me.lblLTName.Text = "Nom du terminal :"
        '
        'lblTerminalState
        '
        Me.lblTerminalState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTerminalState.Location = New System.Drawing.Point(255, 24)
        Me.lblTerminalState.Name = "lblTerminalState"
        Me.lblTerminalState.Size = New System.Drawing.Size(131, 16)
        Me.lblTerminalState.TabIndex = 38
        Me.lblTerminalState.Text = "-"
        Me.lblTerminalState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLTstate
        '
        Me.lblLTstate.AutoSize = True
        Me.lblLTstate.Location = New System.Drawing.Point(12, 24)
        Me.lblLTstate.Name = "lblLTstate"
        Me.lblLTstate.Size = New System.Drawing.Size(37, 16)
        Me.lblLTstate.TabIndex = 37
        Me.lblLTstate.Text = "État :"
        '
        'dtgTerminals
        '
        Me.dtgTerminals.AllowUserToAddRows = False
        Me.dtgTerminals.AllowUserToDeleteRows = False
        Me.dtgTerminals.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgTerminals.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Type, Me.colDetails, Me.DataGridViewCheckBoxColumn1})
        Me.dtgTerminals.Location = New System.Drawing.Point(24, 36)
        Me.dtgTerminals.Name = "dtgTerminals"
        Me.dtgTerminals.ReadOnly = True
        Me.dtgTerminals.RowHeadersVisible = False
        Me.dtgTerminals.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgTerminals.Size = New System.Drawing.Size(508, 280)
        Me.dtgTerminals.TabIndex = 35
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Nom"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Adresse IP"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Type
        '
        Me.Type.HeaderText = "Type"
        Me.Type.Name = "Type"
        Me.Type.ReadOnly = True
        '
        'colDetails
        '
        Me.colDetails.HeaderText = "Détails"
        Me.colDetails.Name = "colDetails"
        Me.colDetails.ReadOnly = True
        Me.colDetails.Width = 140
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Activé"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.ReadOnly = True
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Width = 50
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(21, 18)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(511, 37)
        Me.Label23.TabIndex = 34
        Me.Label23.Text = "Voici la liste des terminaux qui utilisent le système:"
        '
        'tabDynamics
        '
        Me.tabDynamics.Controls.Add(Me.Label41)
        Me.tabDynamics.Controls.Add(Me.GroupBox4)
        Me.tabDynamics.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabDynamics.Location = New System.Drawing.Point(4, 25)
        Me.tabDynamics.Name = "tabDynamics"
        Me.tabDynamics.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDynamics.Size = New System.Drawing.Size(944, 598)
        Me.tabDynamics.TabIndex = 5
        Me.tabDynamics.Text = "Nomenclature dynamique"
        Me.tabDynamics.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(6, 3)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(880, 35)
        Me.Label41.TabIndex = 1
        Me.Label41.Text = resources.GetString("Label41.Text")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.fraContentLevel)
        Me.GroupBox4.Controls.Add(Me.btnProjectCreate)
        Me.GroupBox4.Controls.Add(Me.Label47)
        Me.GroupBox4.Controls.Add(Me.btnProjectDelete)
        Me.GroupBox4.Controls.Add(Me.txtProjectTypeName)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.btnProjectNew)
        Me.GroupBox4.Controls.Add(Me.Label42)
        Me.GroupBox4.Controls.Add(Me.cboTypeProject)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 41)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(969, 535)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Gestionnaire de projets"
        '
        'fraContentLevel
        '
        Me.fraContentLevel.Controls.Add(Me.btnSaveJobPrefix)
        Me.fraContentLevel.Controls.Add(Me.Label18)
        Me.fraContentLevel.Controls.Add(Me.Label17)
        Me.fraContentLevel.Controls.Add(Me.txtJobPrefix)
        Me.fraContentLevel.Controls.Add(Me.btnAlterLevel)
        Me.fraContentLevel.Controls.Add(Me.lstLevels)
        Me.fraContentLevel.Controls.Add(Me.Label44)
        Me.fraContentLevel.Controls.Add(Me.btnAddLevel)
        Me.fraContentLevel.Controls.Add(Me.btnDeleteLevel)
        Me.fraContentLevel.Controls.Add(Me.fraLevels)
        Me.fraContentLevel.Enabled = False
        Me.fraContentLevel.Location = New System.Drawing.Point(32, 99)
        Me.fraContentLevel.Name = "fraContentLevel"
        Me.fraContentLevel.Size = New System.Drawing.Size(931, 430)
        Me.fraContentLevel.TabIndex = 16
        Me.fraContentLevel.TabStop = False
        Me.fraContentLevel.Text = "Contenu du Projet"
        '
        'btnSaveJobPrefix
        '
        Me.btnSaveJobPrefix.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveJobPrefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveJobPrefix.Location = New System.Drawing.Point(203, 84)
        Me.btnSaveJobPrefix.Name = "btnSaveJobPrefix"
        Me.btnSaveJobPrefix.Size = New System.Drawing.Size(94, 26)
        Me.btnSaveJobPrefix.TabIndex = 27
        Me.btnSaveJobPrefix.Text = "Enregistrer"
        Me.btnSaveJobPrefix.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(135, 49)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(163, 32)
        Me.Label18.TabIndex = 17
        Me.Label18.Text = "(Ex.: 'BT-' affichera 'BT-0001',  'JOB' affichera JOB0001)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(24, 28)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(118, 16)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Préfixe du #Projet :"
        '
        'txtJobPrefix
        '
        Me.txtJobPrefix.Location = New System.Drawing.Point(148, 25)
        Me.txtJobPrefix.Name = "txtJobPrefix"
        Me.txtJobPrefix.Size = New System.Drawing.Size(150, 22)
        Me.txtJobPrefix.TabIndex = 14
        '
        'btnAlterLevel
        '
        Me.btnAlterLevel.Location = New System.Drawing.Point(148, 329)
        Me.btnAlterLevel.Name = "btnAlterLevel"
        Me.btnAlterLevel.Size = New System.Drawing.Size(150, 28)
        Me.btnAlterLevel.TabIndex = 13
        Me.btnAlterLevel.Text = "Modifier un Niveau"
        Me.btnAlterLevel.UseVisualStyleBackColor = True
        '
        'lstLevels
        '
        Me.lstLevels.FormattingEnabled = True
        Me.lstLevels.ItemHeight = 16
        Me.lstLevels.Location = New System.Drawing.Point(94, 119)
        Me.lstLevels.Name = "lstLevels"
        Me.lstLevels.Size = New System.Drawing.Size(203, 164)
        Me.lstLevels.TabIndex = 7
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(26, 118)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(60, 16)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "Niveaux:"
        '
        'btnAddLevel
        '
        Me.btnAddLevel.Location = New System.Drawing.Point(148, 295)
        Me.btnAddLevel.Name = "btnAddLevel"
        Me.btnAddLevel.Size = New System.Drawing.Size(150, 28)
        Me.btnAddLevel.TabIndex = 10
        Me.btnAddLevel.Text = "Ajouter un Niveau"
        Me.btnAddLevel.UseVisualStyleBackColor = True
        '
        'btnDeleteLevel
        '
        Me.btnDeleteLevel.Location = New System.Drawing.Point(148, 363)
        Me.btnDeleteLevel.Name = "btnDeleteLevel"
        Me.btnDeleteLevel.Size = New System.Drawing.Size(150, 28)
        Me.btnDeleteLevel.TabIndex = 12
        Me.btnDeleteLevel.Text = "Supprimer un Niveau"
        Me.btnDeleteLevel.UseVisualStyleBackColor = True
        '
        'fraLevels
        '
        Me.fraLevels.Controls.Add(Me.Label16)
        Me.fraLevels.Controls.Add(Me.txtLevelNamePlurial)
        Me.fraLevels.Controls.Add(Me.picIcon)
        Me.fraLevels.Controls.Add(Me.lstIcons)
        Me.fraLevels.Controls.Add(Me.Label15)
        Me.fraLevels.Controls.Add(Me.Label48)
        Me.fraLevels.Controls.Add(Me.btnDeleteSublevel)
        Me.fraLevels.Controls.Add(Me.btnAddNewSubLevel)
        Me.fraLevels.Controls.Add(Me.btnGridCancel)
        Me.fraLevels.Controls.Add(Me.btnGridSave)
        Me.fraLevels.Controls.Add(Me.txtLevelName)
        Me.fraLevels.Controls.Add(Me.Label46)
        Me.fraLevels.Controls.Add(Me.Label45)
        Me.fraLevels.Controls.Add(Me.dtgDefaultLevels)
        Me.fraLevels.Location = New System.Drawing.Point(307, 21)
        Me.fraLevels.Name = "fraLevels"
        Me.fraLevels.Size = New System.Drawing.Size(618, 405)
        Me.fraLevels.TabIndex = 11
        Me.fraLevels.TabStop = False
        Me.fraLevels.Text = "Niveau"
        Me.fraLevels.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(333, 28)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 16)
        Me.Label16.TabIndex = 21
        Me.Label16.Text = "Nom Pluriel:"
        '
        'txtLevelNamePlurial
        '
        Me.txtLevelNamePlurial.Location = New System.Drawing.Point(419, 25)
        Me.txtLevelNamePlurial.Name = "txtLevelNamePlurial"
        Me.txtLevelNamePlurial.Size = New System.Drawing.Size(193, 22)
        Me.txtLevelNamePlurial.TabIndex = 20
        '
        'picIcon
        '
        Me.picIcon.Location = New System.Drawing.Point(116, 25)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(27, 23)
        Me.picIcon.TabIndex = 19
        Me.picIcon.TabStop = False
        '
        'lstIcons
        '
        Me.lstIcons.HideSelection = False
        Me.lstIcons.Location = New System.Drawing.Point(149, 53)
        Me.lstIcons.MultiSelect = False
        Me.lstIcons.Name = "lstIcons"
        Me.lstIcons.Size = New System.Drawing.Size(463, 80)
        Me.lstIcons.TabIndex = 18
        Me.lstIcons.TileSize = New System.Drawing.Size(24, 24)
        Me.lstIcons.UseCompatibleStateImageBehavior = False
        Me.lstIcons.View = System.Windows.Forms.View.SmallIcon
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 53)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 16)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Icône :"
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(6, 172)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(137, 54)
        Me.Label48.TabIndex = 16
        Me.Label48.Text = "(Éléments par défaut lors de la création d'un projet)"
        '
        'btnDeleteSublevel
        '
        Me.btnDeleteSublevel.Location = New System.Drawing.Point(532, 139)
        Me.btnDeleteSublevel.Name = "btnDeleteSublevel"
        Me.btnDeleteSublevel.Size = New System.Drawing.Size(80, 27)
        Me.btnDeleteSublevel.TabIndex = 15
        Me.btnDeleteSublevel.Text = "Supprimer"
        Me.btnDeleteSublevel.UseVisualStyleBackColor = True
        '
        'btnAddNewSubLevel
        '
        Me.btnAddNewSubLevel.Location = New System.Drawing.Point(532, 172)
        Me.btnAddNewSubLevel.Name = "btnAddNewSubLevel"
        Me.btnAddNewSubLevel.Size = New System.Drawing.Size(80, 25)
        Me.btnAddNewSubLevel.TabIndex = 14
        Me.btnAddNewSubLevel.Text = "Ajouter"
        Me.btnAddNewSubLevel.UseVisualStyleBackColor = True
        '
        'btnGridCancel
        '
        Me.btnGridCancel.Location = New System.Drawing.Point(336, 363)
        Me.btnGridCancel.Name = "btnGridCancel"
        Me.btnGridCancel.Size = New System.Drawing.Size(90, 28)
        Me.btnGridCancel.TabIndex = 13
        Me.btnGridCancel.Text = "Annuler"
        Me.btnGridCancel.UseVisualStyleBackColor = True
        '
        'btnGridSave
        '
        Me.btnGridSave.Location = New System.Drawing.Point(432, 363)
        Me.btnGridSave.Name = "btnGridSave"
        Me.btnGridSave.Size = New System.Drawing.Size(94, 28)
        Me.btnGridSave.TabIndex = 12
        Me.btnGridSave.Text = "Enregistrer"
        Me.btnGridSave.UseVisualStyleBackColor = True
        '
        'txtLevelName
        '
        Me.txtLevelName.Location = New System.Drawing.Point(149, 25)
        Me.txtLevelName.Name = "txtLevelName"
        Me.txtLevelName.Size = New System.Drawing.Size(178, 22)
        Me.txtLevelName.TabIndex = 11
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 28)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(101, 16)
        Me.Label46.TabIndex = 10
        Me.Label46.Text = "Nom du niveau:"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(6, 139)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(137, 33)
        Me.Label45.TabIndex = 8
        Me.Label45.Text = "Dérivables parent:"
        '
        'dtgDefaultLevels
        '
        Me.dtgDefaultLevels.AllowUserToAddRows = False
        Me.dtgDefaultLevels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgDefaultLevels.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colName, Me.colPcTime, Me.ProductionOrder, Me.AutoAdd})
        Me.dtgDefaultLevels.Location = New System.Drawing.Point(149, 139)
        Me.dtgDefaultLevels.Name = "dtgDefaultLevels"
        Me.dtgDefaultLevels.RowHeadersWidth = 10
        Me.dtgDefaultLevels.Size = New System.Drawing.Size(377, 218)
        Me.dtgDefaultLevels.TabIndex = 9
        '
        'colName
        '
        Me.colName.HeaderText = "Nom"
        Me.colName.Name = "colName"
        '
        'colPcTime
        '
        Me.colPcTime.HeaderText = "%Temps"
        Me.colPcTime.Name = "colPcTime"
        Me.colPcTime.Width = 75
        '
        'ProductionOrder
        '
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = "0"
        Me.ProductionOrder.DefaultCellStyle = DataGridViewCellStyle1
        Me.ProductionOrder.HeaderText = "Ordre Prod"
        Me.ProductionOrder.Name = "ProductionOrder"
        '
        'AutoAdd
        '
        Me.AutoAdd.HeaderText = "Auto."
        Me.AutoAdd.Name = "AutoAdd"
        Me.AutoAdd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AutoAdd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.AutoAdd.Width = 75
        '
        'btnProjectCreate
        '
        Me.btnProjectCreate.Location = New System.Drawing.Point(420, 49)
        Me.btnProjectCreate.Name = "btnProjectCreate"
        Me.btnProjectCreate.Size = New System.Drawing.Size(75, 28)
        Me.btnProjectCreate.TabIndex = 15
        Me.btnProjectCreate.Text = "Créer"
        Me.btnProjectCreate.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(302, 80)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(125, 16)
        Me.Label47.TabIndex = 14
        Me.Label47.Text = "Ex.: Projet Standard"
        '
        'btnProjectDelete
        '
        Me.btnProjectDelete.Location = New System.Drawing.Point(522, 21)
        Me.btnProjectDelete.Name = "btnProjectDelete"
        Me.btnProjectDelete.Size = New System.Drawing.Size(101, 28)
        Me.btnProjectDelete.TabIndex = 13
        Me.btnProjectDelete.Text = "Supprimer"
        Me.btnProjectDelete.UseVisualStyleBackColor = True
        '
        'txtProjectTypeName
        '
        Me.txtProjectTypeName.Location = New System.Drawing.Point(127, 51)
        Me.txtProjectTypeName.Name = "txtProjectTypeName"
        Me.txtProjectTypeName.Size = New System.Drawing.Size(287, 22)
        Me.txtProjectTypeName.TabIndex = 4
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(29, 54)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(87, 16)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "Nom du type:"
        '
        'btnProjectNew
        '
        Me.btnProjectNew.Location = New System.Drawing.Point(441, 21)
        Me.btnProjectNew.Name = "btnProjectNew"
        Me.btnProjectNew.Size = New System.Drawing.Size(75, 28)
        Me.btnProjectNew.TabIndex = 2
        Me.btnProjectNew.Text = "Nouveau"
        Me.btnProjectNew.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(15, 21)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(106, 16)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "Types de projet:"
        '
        'cboTypeProject
        '
        Me.cboTypeProject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeProject.FormattingEnabled = True
        Me.cboTypeProject.Location = New System.Drawing.Point(127, 21)
        Me.cboTypeProject.Name = "cboTypeProject"
        Me.cboTypeProject.Size = New System.Drawing.Size(308, 24)
        Me.cboTypeProject.TabIndex = 0
        '
        'tabUsers
        '
        Me.tabUsers.Controls.Add(Me.BtnAddUser)
        Me.tabUsers.Controls.Add(Me.grpUser)
        Me.tabUsers.Controls.Add(Me.lblUsers)
        Me.tabUsers.Controls.Add(Me.lstUsers)
        Me.tabUsers.Controls.Add(Me.Label13)
        Me.tabUsers.Location = New System.Drawing.Point(4, 25)
        Me.tabUsers.Name = "tabUsers"
        Me.tabUsers.Padding = New System.Windows.Forms.Padding(3)
        Me.tabUsers.Size = New System.Drawing.Size(944, 598)
        Me.tabUsers.TabIndex = 6
        Me.tabUsers.Text = "Usagers & Restrictions"
        Me.tabUsers.UseVisualStyleBackColor = True
        '
        'BtnAddUser
        '
        Me.BtnAddUser.Location = New System.Drawing.Point(116, 291)
        Me.BtnAddUser.Name = "BtnAddUser"
        Me.BtnAddUser.Size = New System.Drawing.Size(149, 28)
        Me.BtnAddUser.TabIndex = 20
        Me.BtnAddUser.Text = "Ajouter nouveau"
        Me.BtnAddUser.UseVisualStyleBackColor = True
        '
        'grpUser
        '
        Me.grpUser.Controls.Add(Me.lnkShowPassword)
        Me.grpUser.Controls.Add(Me.btnDeleteUser)
        Me.grpUser.Controls.Add(Me.btnSaveUser)
        Me.grpUser.Controls.Add(Me.grpAut)
        Me.grpUser.Controls.Add(Me.txtLastName)
        Me.grpUser.Controls.Add(Me.lblLastName)
        Me.grpUser.Controls.Add(Me.txtFirstName)
        Me.grpUser.Controls.Add(Me.lblFirstName)
        Me.grpUser.Controls.Add(Me.txtPassword)
        Me.grpUser.Controls.Add(Me.lblUserPassword)
        Me.grpUser.Controls.Add(Me.txtUserName)
        Me.grpUser.Controls.Add(Me.lblUserName)
        Me.grpUser.Enabled = False
        Me.grpUser.Location = New System.Drawing.Point(302, 65)
        Me.grpUser.Name = "grpUser"
        Me.grpUser.Size = New System.Drawing.Size(550, 477)
        Me.grpUser.TabIndex = 5
        Me.grpUser.TabStop = False
        Me.grpUser.Text = "Détails && Restrictions"
        '
        'lnkShowPassword
        '
        Me.lnkShowPassword.AutoSize = True
        Me.lnkShowPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkShowPassword.Location = New System.Drawing.Point(294, 82)
        Me.lnkShowPassword.Name = "lnkShowPassword"
        Me.lnkShowPassword.Size = New System.Drawing.Size(120, 13)
        Me.lnkShowPassword.TabIndex = 21
        Me.lnkShowPassword.TabStop = True
        Me.lnkShowPassword.Text = "Afficher le mot de passe"
        '
        'btnDeleteUser
        '
        Me.btnDeleteUser.Location = New System.Drawing.Point(24, 433)
        Me.btnDeleteUser.Name = "btnDeleteUser"
        Me.btnDeleteUser.Size = New System.Drawing.Size(101, 28)
        Me.btnDeleteUser.TabIndex = 20
        Me.btnDeleteUser.Text = "Supprimer"
        Me.btnDeleteUser.UseVisualStyleBackColor = True
        '
        'btnSaveUser
        '
        Me.btnSaveUser.Location = New System.Drawing.Point(442, 433)
        Me.btnSaveUser.Name = "btnSaveUser"
        Me.btnSaveUser.Size = New System.Drawing.Size(92, 28)
        Me.btnSaveUser.TabIndex = 19
        Me.btnSaveUser.Text = "Enregistrer"
        Me.btnSaveUser.UseVisualStyleBackColor = True
        '
        'grpAut
        '
        Me.grpAut.Controls.Add(Me.lblAutorisedTo)
        Me.grpAut.Controls.Add(Me.optRh)
        Me.grpAut.Controls.Add(Me.optAdministrator)
        Me.grpAut.Controls.Add(Me.chkTimeBank)
        Me.grpAut.Controls.Add(Me.chkSystem)
        Me.grpAut.Controls.Add(Me.chkAlter)
        Me.grpAut.Controls.Add(Me.chkTreatment)
        Me.grpAut.Controls.Add(Me.chkEmployee)
        Me.grpAut.Location = New System.Drawing.Point(24, 183)
        Me.grpAut.Name = "grpAut"
        Me.grpAut.Size = New System.Drawing.Size(510, 244)
        Me.grpAut.TabIndex = 18
        Me.grpAut.TabStop = False
        Me.grpAut.Text = "Autorisations"
        '
        'lblAutorisedTo
        '
        Me.lblAutorisedTo.AutoSize = True
        Me.lblAutorisedTo.Location = New System.Drawing.Point(61, 93)
        Me.lblAutorisedTo.Name = "lblAutorisedTo"
        Me.lblAutorisedTo.Size = New System.Drawing.Size(91, 16)
        Me.lblAutorisedTo.TabIndex = 7
        Me.lblAutorisedTo.Text = "Autorisations :"
        '
        'optRh
        '
        Me.optRh.AutoSize = True
        Me.optRh.Location = New System.Drawing.Point(33, 59)
        Me.optRh.Name = "optRh"
        Me.optRh.Size = New System.Drawing.Size(328, 20)
        Me.optRh.TabIndex = 6
        Me.optRh.TabStop = True
        Me.optRh.Text = "Chef d'équipe / Employé aux ressources humaines"
        Me.optRh.UseVisualStyleBackColor = True
        '
        'optAdministrator
        '
        Me.optAdministrator.AutoSize = True
        Me.optAdministrator.Location = New System.Drawing.Point(33, 23)
        Me.optAdministrator.Name = "optAdministrator"
        Me.optAdministrator.Size = New System.Drawing.Size(246, 20)
        Me.optAdministrator.TabIndex = 5
        Me.optAdministrator.TabStop = True
        Me.optAdministrator.Text = "Administrateur / Câdre de l'entreprise"
        Me.optAdministrator.UseVisualStyleBackColor = True
        '
        'chkTimeBank
        '
        Me.chkTimeBank.AutoSize = True
        Me.chkTimeBank.Enabled = False
        Me.chkTimeBank.Location = New System.Drawing.Point(169, 205)
        Me.chkTimeBank.Name = "chkTimeBank"
        Me.chkTimeBank.Size = New System.Drawing.Size(211, 20)
        Me.chkTimeBank.TabIndex = 4
        Me.chkTimeBank.Text = "Autorisé aux banques d'heures"
        Me.chkTimeBank.UseVisualStyleBackColor = True
        '
        'chkSystem
        '
        Me.chkSystem.AutoSize = True
        Me.chkSystem.Enabled = False
        Me.chkSystem.Location = New System.Drawing.Point(169, 177)
        Me.chkSystem.Name = "chkSystem"
        Me.chkSystem.Size = New System.Drawing.Size(240, 20)
        Me.chkSystem.TabIndex = 3
        Me.chkSystem.Text = "Modifier la configuration du système"
        Me.chkSystem.UseVisualStyleBackColor = True
        '
        'chkAlter
        '
        Me.chkAlter.AutoSize = True
        Me.chkAlter.Enabled = False
        Me.chkAlter.Location = New System.Drawing.Point(169, 149)
        Me.chkAlter.Name = "chkAlter"
        Me.chkAlter.Size = New System.Drawing.Size(240, 20)
        Me.chkAlter.TabIndex = 2
        Me.chkAlter.Text = "Corrections des erreurs d'employés"
        Me.chkAlter.UseVisualStyleBackColor = True
        '
        'chkTreatment
        '
        Me.chkTreatment.AutoSize = True
        Me.chkTreatment.Enabled = False
        Me.chkTreatment.Location = New System.Drawing.Point(169, 121)
        Me.chkTreatment.Name = "chkTreatment"
        Me.chkTreatment.Size = New System.Drawing.Size(161, 20)
        Me.chkTreatment.TabIndex = 1
        Me.chkTreatment.Text = "Traitement des heures"
        Me.chkTreatment.UseVisualStyleBackColor = True
        '
        'chkEmployee
        '
        Me.chkEmployee.AutoSize = True
        Me.chkEmployee.Enabled = False
        Me.chkEmployee.Location = New System.Drawing.Point(169, 93)
        Me.chkEmployee.Name = "chkEmployee"
        Me.chkEmployee.Size = New System.Drawing.Size(210, 20)
        Me.chkEmployee.TabIndex = 0
        Me.chkEmployee.Text = "Ajouter/modifier des employés"
        Me.chkEmployee.UseVisualStyleBackColor = True
        '
        'txtLastName
        '
        Me.txtLastName.Location = New System.Drawing.Point(168, 136)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(246, 22)
        Me.txtLastName.TabIndex = 17
        '
        'lblLastName
        '
        Me.lblLastName.Location = New System.Drawing.Point(32, 139)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(130, 18)
        Me.lblLastName.TabIndex = 16
        Me.lblLastName.Text = "Nom:"
        Me.lblLastName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFirstName
        '
        Me.txtFirstName.Location = New System.Drawing.Point(168, 104)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(246, 22)
        Me.txtFirstName.TabIndex = 15
        '
        'lblFirstName
        '
        Me.lblFirstName.Location = New System.Drawing.Point(32, 107)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(130, 18)
        Me.lblFirstName.TabIndex = 14
        Me.lblFirstName.Text = "Prénom:"
        Me.lblFirstName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(168, 55)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtPassword.Size = New System.Drawing.Size(246, 22)
        Me.txtPassword.TabIndex = 13
        '
        'lblUserPassword
        '
        Me.lblUserPassword.Location = New System.Drawing.Point(32, 58)
        Me.lblUserPassword.Name = "lblUserPassword"
        Me.lblUserPassword.Size = New System.Drawing.Size(130, 18)
        Me.lblUserPassword.TabIndex = 12
        Me.lblUserPassword.Text = "Mot de passe:"
        Me.lblUserPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(168, 23)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(246, 22)
        Me.txtUserName.TabIndex = 11
        '
        'lblUserName
        '
        Me.lblUserName.Location = New System.Drawing.Point(32, 26)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(130, 18)
        Me.lblUserName.TabIndex = 10
        Me.lblUserName.Text = "Nom d'utilisateur:"
        Me.lblUserName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblUsers
        '
        Me.lblUsers.AutoSize = True
        Me.lblUsers.Location = New System.Drawing.Point(25, 65)
        Me.lblUsers.Name = "lblUsers"
        Me.lblUsers.Size = New System.Drawing.Size(77, 16)
        Me.lblUsers.TabIndex = 4
        Me.lblUsers.Text = "Utilisateurs:"
        '
        'lstUsers
        '
        Me.lstUsers.FormattingEnabled = True
        Me.lstUsers.ItemHeight = 16
        Me.lstUsers.Location = New System.Drawing.Point(116, 65)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.Size = New System.Drawing.Size(149, 212)
        Me.lstUsers.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(25, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(768, 27)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Afin d'utiliser le système, les utilisateurs doivent être inscrits"
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveSettings.Location = New System.Drawing.Point(807, 677)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(142, 28)
        Me.btnSaveSettings.TabIndex = 26
        Me.btnSaveSettings.Text = "Enregistrer"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnCancelSettings
        '
        Me.btnCancelSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelSettings.Location = New System.Drawing.Point(659, 677)
        Me.btnCancelSettings.Name = "btnCancelSettings"
        Me.btnCancelSettings.Size = New System.Drawing.Size(142, 28)
        Me.btnCancelSettings.TabIndex = 27
        Me.btnCancelSettings.Text = "Fermer"
        Me.btnCancelSettings.UseVisualStyleBackColor = True
        '
        'picTitle
        '
        Me.picTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picTitle.BackgroundImage = My.Resources.ResShared.imgWorkspaceGray
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(962, 42)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 0
        Me.picTitle.TabStop = False
        '
        'usrSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.Controls.Add(Me.btnCancelSettings)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.tabSettings)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrSettings"
        Me.Size = New System.Drawing.Size(962, 755)
        Me.tabSettings.ResumeLayout(False)
        Me.tabLocalSettings.ResumeLayout(False)
        Me.tabLocalSettings.PerformLayout()
        Me.pnlSQL.ResumeLayout(False)
        Me.pnlSQL.PerformLayout()
        CType(Me.PicDBIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOLE.ResumeLayout(False)
        Me.pnlOLE.PerformLayout()
        Me.pnlSQLCE.ResumeLayout(False)
        Me.pnlSQLCE.PerformLayout()
        Me.tabBusiness.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.grpSystem.ResumeLayout(False)
        Me.grpSystem.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGeneral.ResumeLayout(False)
        Me.grpGeneral.PerformLayout()
        Me.tabAdminSettings.ResumeLayout(False)
        Me.tabAdmin.ResumeLayout(False)
        Me.tabAdminSettingsWorkPeriod.ResumeLayout(False)
        Me.grpWorkTime.ResumeLayout(False)
        CType(Me.dtgWorkPeriod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAdminSettingsHolidays.ResumeLayout(False)
        CType(Me.dtgHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSecurity.ResumeLayout(False)
        Me.grpSecurity.PerformLayout()
        Me.pnlAutoPerso.ResumeLayout(False)
        Me.pnlAutoPerso.PerformLayout()
        Me.grpBreaks.ResumeLayout(False)
        Me.grpBreaks.PerformLayout()
        Me.tabSoftwareOptions.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.tabTerminals.ResumeLayout(False)
        Me.grpBeav.ResumeLayout(False)
        Me.grpBeav.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpCategory.ResumeLayout(False)
        Me.grpTerminals.ResumeLayout(False)
        Me.grpTerminals.PerformLayout()
        Me.grpTerminalInfo.ResumeLayout(False)
        Me.grpTerminalInfo.PerformLayout()
        Me.tabCtlTerminals.ResumeLayout(False)
        Me.tabTime.ResumeLayout(False)
        Me.tabManage.ResumeLayout(False)
        Me.tabProperties.ResumeLayout(False)
        Me.tabProperties.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dtgTerminals, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDynamics.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.fraContentLevel.ResumeLayout(False)
        Me.fraContentLevel.PerformLayout()
        Me.fraLevels.ResumeLayout(False)
        Me.fraLevels.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgDefaultLevels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabUsers.ResumeLayout(False)
        Me.tabUsers.PerformLayout()
        Me.grpUser.ResumeLayout(False)
        Me.grpUser.PerformLayout()
        Me.grpAut.ResumeLayout(False)
        Me.grpAut.PerformLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
