<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrSchedule
    Inherits System.Windows.Forms.UserControl

    'UserControl1 invalide la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpSchedule = New System.Windows.Forms.GroupBox()
        Me.pnlSchedule = New System.Windows.Forms.Panel()
        Me.lnkLastMonth = New System.Windows.Forms.LinkLabel()
        Me.lnkNextMonth = New System.Windows.Forms.LinkLabel()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnShowGDI = New System.Windows.Forms.Button()
        Me.btnShowScheduleForAll = New System.Windows.Forms.Button()
        Me.cmbEmployee = New System.Windows.Forms.ComboBox()
        Me.lblEmployee = New System.Windows.Forms.Label()
        Me.txtBadge = New System.Windows.Forms.TextBox()
        Me.btnSelectByBadge = New System.Windows.Forms.Button()
        Me.lblBadge = New System.Windows.Forms.Label()
        Me.dtgInOut = New System.Windows.Forms.DataGridView()
        Me.colIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.grpType = New System.Windows.Forms.GroupBox()
        Me.numYear = New System.Windows.Forms.NumericUpDown()
        Me.cmbMonth = New System.Windows.Forms.ComboBox()
        Me.optDefault = New System.Windows.Forms.RadioButton()
        Me.optDetailed = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpFields = New System.Windows.Forms.GroupBox()
        Me.lblTimeTotalWeek = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.grpHoliday = New System.Windows.Forms.GroupBox()
        Me.btnHolidayOK = New System.Windows.Forms.Button()
        Me.lblHolidayText = New System.Windows.Forms.Label()
        Me.txtHolidayText = New System.Windows.Forms.TextBox()
        Me.chkHoliday = New System.Windows.Forms.CheckBox()
        Me.btnHoliday = New System.Windows.Forms.Button()
        Me.btnPrintScheduleForall = New System.Windows.Forms.Button()
        Me.CopierLesSéquencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollerLesSéquencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupprimerLesSéquencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.grpSchedule.SuspendLayout()
        Me.pnlSchedule.SuspendLayout()
        CType(Me.dtgInOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuEdit.SuspendLayout()
        Me.grpType.SuspendLayout()
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFields.SuspendLayout()
        Me.grpHoliday.SuspendLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpSchedule
        '
        Me.grpSchedule.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grpSchedule.Controls.Add(Me.pnlSchedule)
        Me.grpSchedule.Location = New System.Drawing.Point(6, 256)
        Me.grpSchedule.Name = "grpSchedule"
        Me.grpSchedule.Size = New System.Drawing.Size(884, 380)
        Me.grpSchedule.TabIndex = 38
        Me.grpSchedule.TabStop = False
        Me.grpSchedule.Text = "Horaire"
        '
        'pnlSchedule
        '
        Me.pnlSchedule.AutoScroll = True
        Me.pnlSchedule.Controls.Add(Me.lnkLastMonth)
        Me.pnlSchedule.Controls.Add(Me.lnkNextMonth)
        Me.pnlSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSchedule.Location = New System.Drawing.Point(3, 16)
        Me.pnlSchedule.Name = "pnlSchedule"
        Me.pnlSchedule.Size = New System.Drawing.Size(878, 361)
        Me.pnlSchedule.TabIndex = 0
        '
        'lnkLastMonth
        '
        Me.lnkLastMonth.AutoSize = True
        Me.lnkLastMonth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkLastMonth.Location = New System.Drawing.Point(9, 10)
        Me.lnkLastMonth.Name = "lnkLastMonth"
        Me.lnkLastMonth.Size = New System.Drawing.Size(72, 14)
        Me.lnkLastMonth.TabIndex = 1
        Me.lnkLastMonth.TabStop = True
        Me.lnkLastMonth.Text = "Mois suivant"
        Me.lnkLastMonth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lnkNextMonth
        '
        Me.lnkNextMonth.AutoSize = True
        Me.lnkNextMonth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkNextMonth.Location = New System.Drawing.Point(710, 324)
        Me.lnkNextMonth.Name = "lnkNextMonth"
        Me.lnkNextMonth.Size = New System.Drawing.Size(72, 14)
        Me.lnkNextMonth.TabIndex = 0
        Me.lnkNextMonth.TabStop = True
        Me.lnkNextMonth.Text = "Mois suivant"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Enabled = False
        Me.btnPrint.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.Location = New System.Drawing.Point(761, 642)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(129, 23)
        Me.btnPrint.TabIndex = 41
        Me.btnPrint.Text = "Imprimer l'horaire"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnShowGDI
        '
        Me.btnShowGDI.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowGDI.Enabled = False
        Me.btnShowGDI.ForeColor = System.Drawing.Color.Black
        Me.btnShowGDI.Location = New System.Drawing.Point(609, 642)
        Me.btnShowGDI.Name = "btnShowGDI"
        Me.btnShowGDI.Size = New System.Drawing.Size(146, 23)
        Me.btnShowGDI.TabIndex = 42
        Me.btnShowGDI.Text = "Afficher l'horaire en HTML"
        Me.btnShowGDI.UseVisualStyleBackColor = True
        '
        'btnShowScheduleForAll
        '
        Me.btnShowScheduleForAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnShowScheduleForAll.Location = New System.Drawing.Point(9, 642)
        Me.btnShowScheduleForAll.Name = "btnShowScheduleForAll"
        Me.btnShowScheduleForAll.Size = New System.Drawing.Size(223, 25)
        Me.btnShowScheduleForAll.TabIndex = 43
        Me.btnShowScheduleForAll.Text = "Afficher l'horaire global de cette semaine"
        Me.btnShowScheduleForAll.UseVisualStyleBackColor = True
        '
        'cmbEmployee
        '
        Me.cmbEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmployee.FormattingEnabled = True
        Me.cmbEmployee.Location = New System.Drawing.Point(93, 138)
        Me.cmbEmployee.MaxDropDownItems = 16
        Me.cmbEmployee.Name = "cmbEmployee"
        Me.cmbEmployee.Size = New System.Drawing.Size(260, 21)
        Me.cmbEmployee.TabIndex = 31
        '
        'lblEmployee
        '
        Me.lblEmployee.Location = New System.Drawing.Point(20, 136)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(67, 23)
        Me.lblEmployee.TabIndex = 32
        Me.lblEmployee.Text = "Employé :"
        Me.lblEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBadge
        '
        Me.txtBadge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBadge.Location = New System.Drawing.Point(93, 110)
        Me.txtBadge.Name = "txtBadge"
        Me.txtBadge.Size = New System.Drawing.Size(100, 22)
        Me.txtBadge.TabIndex = 33
        '
        'btnSelectByBadge
        '
        Me.btnSelectByBadge.ForeColor = System.Drawing.Color.Black
        Me.btnSelectByBadge.Location = New System.Drawing.Point(199, 109)
        Me.btnSelectByBadge.Name = "btnSelectByBadge"
        Me.btnSelectByBadge.Size = New System.Drawing.Size(74, 23)
        Me.btnSelectByBadge.TabIndex = 35
        Me.btnSelectByBadge.Text = "Sélectionner"
        Me.btnSelectByBadge.UseVisualStyleBackColor = True
        '
        'lblBadge
        '
        Me.lblBadge.Location = New System.Drawing.Point(6, 109)
        Me.lblBadge.Name = "lblBadge"
        Me.lblBadge.Size = New System.Drawing.Size(81, 23)
        Me.lblBadge.TabIndex = 34
        Me.lblBadge.Text = "Matricule :"
        Me.lblBadge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtgInOut
        '
        Me.dtgInOut.AllowUserToAddRows = False
        Me.dtgInOut.AllowUserToResizeColumns = False
        Me.dtgInOut.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgInOut.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgInOut.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgInOut.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colIN, Me.colOut})
        Me.dtgInOut.ContextMenuStrip = Me.mnuEdit
        Me.dtgInOut.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.dtgInOut.Enabled = False
        Me.dtgInOut.Location = New System.Drawing.Point(357, 30)
        Me.dtgInOut.Name = "dtgInOut"
        Me.dtgInOut.RowHeadersVisible = False
        Me.dtgInOut.Size = New System.Drawing.Size(233, 134)
        Me.dtgInOut.StandardTab = True
        Me.dtgInOut.TabIndex = 37
        '
        'colIN
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.colIN.DefaultCellStyle = DataGridViewCellStyle2
        Me.colIN.HeaderText = "Entrée"
        Me.colIN.Name = "colIN"
        '
        'colOut
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.colOut.DefaultCellStyle = DataGridViewCellStyle3
        Me.colOut.HeaderText = "Sortie"
        Me.colOut.Name = "colOut"
        '
        'mnuEdit
        '
        Me.mnuEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopierLesSéquencesToolStripMenuItem, Me.CollerLesSéquencesToolStripMenuItem, Me.SupprimerLesSéquencesToolStripMenuItem})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(227, 92)
        '
        'btnAdd
        '
        Me.btnAdd.Enabled = False
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(596, 29)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(129, 23)
        Me.btnAdd.TabIndex = 38
        Me.btnAdd.Text = "Ajouter une séquence"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Location = New System.Drawing.Point(596, 58)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(129, 23)
        Me.btnDelete.TabIndex = 39
        Me.btnDelete.Text = "Supprimer la séquence"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Enabled = False
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Location = New System.Drawing.Point(596, 87)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(129, 23)
        Me.btnSave.TabIndex = 40
        Me.btnSave.Text = "Valider la journée"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(593, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 19)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Format ex.: 8:00 ou 8.00"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(93, 89)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(167, 17)
        Me.chkAll.TabIndex = 44
        Me.chkAll.Text = "Spécifique pour tout le monde"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'grpType
        '
        Me.grpType.Controls.Add(Me.numYear)
        Me.grpType.Controls.Add(Me.cmbMonth)
        Me.grpType.Controls.Add(Me.optDefault)
        Me.grpType.Controls.Add(Me.optDetailed)
        Me.grpType.Location = New System.Drawing.Point(7, 16)
        Me.grpType.Name = "grpType"
        Me.grpType.Size = New System.Drawing.Size(342, 65)
        Me.grpType.TabIndex = 45
        Me.grpType.TabStop = False
        Me.grpType.Text = "Type d'horaire"
        '
        'numYear
        '
        Me.numYear.Location = New System.Drawing.Point(260, 18)
        Me.numYear.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.numYear.Minimum = New Decimal(New Integer() {2011, 0, 0, 0})
        Me.numYear.Name = "numYear"
        Me.numYear.Size = New System.Drawing.Size(59, 20)
        Me.numYear.TabIndex = 45
        Me.numYear.Value = New Decimal(New Integer() {2013, 0, 0, 0})
        '
        'cmbMonth
        '
        Me.cmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth.FormattingEnabled = True
        Me.cmbMonth.Items.AddRange(New Object() {"Janvier", "Février", "Mars", "Avril", "Mai", "Juin", "Juillet", "Août", "Septembre", "Octobre", "Novembre", "Décembre"})
        Me.cmbMonth.Location = New System.Drawing.Point(121, 18)
        Me.cmbMonth.MaxDropDownItems = 12
        Me.cmbMonth.Name = "cmbMonth"
        Me.cmbMonth.Size = New System.Drawing.Size(133, 21)
        Me.cmbMonth.TabIndex = 44
        '
        'optDefault
        '
        Me.optDefault.AutoSize = True
        Me.optDefault.Location = New System.Drawing.Point(6, 45)
        Me.optDefault.Name = "optDefault"
        Me.optDefault.Size = New System.Drawing.Size(135, 17)
        Me.optDefault.TabIndex = 43
        Me.optDefault.Text = "Universelle (Par defaut)"
        Me.optDefault.UseVisualStyleBackColor = True
        '
        'optDetailed
        '
        Me.optDetailed.AutoSize = True
        Me.optDetailed.Checked = True
        Me.optDetailed.Location = New System.Drawing.Point(6, 19)
        Me.optDetailed.Name = "optDetailed"
        Me.optDetailed.Size = New System.Drawing.Size(109, 17)
        Me.optDetailed.TabIndex = 42
        Me.optDetailed.TabStop = True
        Me.optDetailed.Text = "Détaillé par Mois :"
        Me.optDetailed.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(354, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 16)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Séquences de la journée sélectionnée:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpFields
        '
        Me.grpFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpFields.Controls.Add(Me.lblTimeTotalWeek)
        Me.grpFields.Controls.Add(Me.lblTotal)
        Me.grpFields.Controls.Add(Me.grpHoliday)
        Me.grpFields.Controls.Add(Me.btnHoliday)
        Me.grpFields.Controls.Add(Me.Label2)
        Me.grpFields.Controls.Add(Me.grpType)
        Me.grpFields.Controls.Add(Me.chkAll)
        Me.grpFields.Controls.Add(Me.Label1)
        Me.grpFields.Controls.Add(Me.btnSave)
        Me.grpFields.Controls.Add(Me.btnDelete)
        Me.grpFields.Controls.Add(Me.btnAdd)
        Me.grpFields.Controls.Add(Me.dtgInOut)
        Me.grpFields.Controls.Add(Me.lblBadge)
        Me.grpFields.Controls.Add(Me.btnSelectByBadge)
        Me.grpFields.Controls.Add(Me.txtBadge)
        Me.grpFields.Controls.Add(Me.lblEmployee)
        Me.grpFields.Controls.Add(Me.cmbEmployee)
        Me.grpFields.ForeColor = System.Drawing.Color.Black
        Me.grpFields.Location = New System.Drawing.Point(3, 62)
        Me.grpFields.Name = "grpFields"
        Me.grpFields.Size = New System.Drawing.Size(884, 188)
        Me.grpFields.TabIndex = 37
        Me.grpFields.TabStop = False
        Me.grpFields.Text = "Sélection de l'horaire"
        '
        'lblTimeTotalWeek
        '
        Me.lblTimeTotalWeek.Location = New System.Drawing.Point(6, 162)
        Me.lblTimeTotalWeek.Name = "lblTimeTotalWeek"
        Me.lblTimeTotalWeek.Size = New System.Drawing.Size(81, 23)
        Me.lblTimeTotalWeek.TabIndex = 50
        Me.lblTimeTotalWeek.Text = "Temps (sem) :"
        Me.lblTimeTotalWeek.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(93, 166)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(129, 19)
        Me.lblTotal.TabIndex = 49
        Me.lblTotal.Text = "-"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpHoliday
        '
        Me.grpHoliday.Controls.Add(Me.btnHolidayOK)
        Me.grpHoliday.Controls.Add(Me.lblHolidayText)
        Me.grpHoliday.Controls.Add(Me.txtHolidayText)
        Me.grpHoliday.Controls.Add(Me.chkHoliday)
        Me.grpHoliday.Location = New System.Drawing.Point(746, 25)
        Me.grpHoliday.Name = "grpHoliday"
        Me.grpHoliday.Size = New System.Drawing.Size(125, 150)
        Me.grpHoliday.TabIndex = 48
        Me.grpHoliday.TabStop = False
        Me.grpHoliday.Text = "Jour férié"
        Me.grpHoliday.Visible = False
        '
        'btnHolidayOK
        '
        Me.btnHolidayOK.ForeColor = System.Drawing.Color.Black
        Me.btnHolidayOK.Location = New System.Drawing.Point(42, 121)
        Me.btnHolidayOK.Name = "btnHolidayOK"
        Me.btnHolidayOK.Size = New System.Drawing.Size(77, 23)
        Me.btnHolidayOK.TabIndex = 48
        Me.btnHolidayOK.Text = "OK"
        Me.btnHolidayOK.UseVisualStyleBackColor = True
        '
        'lblHolidayText
        '
        Me.lblHolidayText.Location = New System.Drawing.Point(6, 48)
        Me.lblHolidayText.Name = "lblHolidayText"
        Me.lblHolidayText.Size = New System.Drawing.Size(81, 23)
        Me.lblHolidayText.TabIndex = 35
        Me.lblHolidayText.Text = "Détails:"
        Me.lblHolidayText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHolidayText
        '
        Me.txtHolidayText.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHolidayText.Location = New System.Drawing.Point(6, 74)
        Me.txtHolidayText.Name = "txtHolidayText"
        Me.txtHolidayText.Size = New System.Drawing.Size(111, 22)
        Me.txtHolidayText.TabIndex = 34
        '
        'chkHoliday
        '
        Me.chkHoliday.AutoSize = True
        Me.chkHoliday.Location = New System.Drawing.Point(14, 24)
        Me.chkHoliday.Name = "chkHoliday"
        Me.chkHoliday.Size = New System.Drawing.Size(69, 17)
        Me.chkHoliday.TabIndex = 0
        Me.chkHoliday.Text = "Jour férié"
        Me.chkHoliday.UseVisualStyleBackColor = True
        '
        'btnHoliday
        '
        Me.btnHoliday.Enabled = False
        Me.btnHoliday.ForeColor = System.Drawing.Color.Black
        Me.btnHoliday.Location = New System.Drawing.Point(596, 140)
        Me.btnHoliday.Name = "btnHoliday"
        Me.btnHoliday.Size = New System.Drawing.Size(129, 23)
        Me.btnHoliday.TabIndex = 47
        Me.btnHoliday.Text = "Jour férié..."
        Me.btnHoliday.UseVisualStyleBackColor = True
        '
        'btnPrintScheduleForall
        '
        Me.btnPrintScheduleForall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrintScheduleForall.Location = New System.Drawing.Point(238, 642)
        Me.btnPrintScheduleForall.Name = "btnPrintScheduleForall"
        Me.btnPrintScheduleForall.Size = New System.Drawing.Size(223, 25)
        Me.btnPrintScheduleForall.TabIndex = 44
        Me.btnPrintScheduleForall.Text = "Imprimer l'horaire global de cette semaine"
        Me.btnPrintScheduleForall.UseVisualStyleBackColor = True
        '
        'CopierLesSéquencesToolStripMenuItem
        '
        Me.CopierLesSéquencesToolStripMenuItem.Image = My.Resources.ResShared.imgCopy
        Me.CopierLesSéquencesToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.CopierLesSéquencesToolStripMenuItem.Name = "CopierLesSéquencesToolStripMenuItem"
        Me.CopierLesSéquencesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopierLesSéquencesToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CopierLesSéquencesToolStripMenuItem.Text = "Copier les séquences"
        '
        'CollerLesSéquencesToolStripMenuItem
        '
        Me.CollerLesSéquencesToolStripMenuItem.Enabled = False
        Me.CollerLesSéquencesToolStripMenuItem.Image = My.Resources.ResShared.imgPaste
        Me.CollerLesSéquencesToolStripMenuItem.Name = "CollerLesSéquencesToolStripMenuItem"
        Me.CollerLesSéquencesToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.CollerLesSéquencesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.CollerLesSéquencesToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.CollerLesSéquencesToolStripMenuItem.Text = "Coller les séquences"
        '
        'SupprimerLesSéquencesToolStripMenuItem
        '
        Me.SupprimerLesSéquencesToolStripMenuItem.Image = My.Resources.ResShared.imgCopy1
        Me.SupprimerLesSéquencesToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.SupprimerLesSéquencesToolStripMenuItem.Name = "SupprimerLesSéquencesToolStripMenuItem"
        Me.SupprimerLesSéquencesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.SupprimerLesSéquencesToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.SupprimerLesSéquencesToolStripMenuItem.Text = "Supprimer les Séquences"
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(905, 56)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 5
        Me.picTitle.TabStop = False
        '
        'usrSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.btnPrintScheduleForall)
        Me.Controls.Add(Me.btnShowScheduleForAll)
        Me.Controls.Add(Me.btnShowGDI)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.grpSchedule)
        Me.Controls.Add(Me.grpFields)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrSchedule"
        Me.Size = New System.Drawing.Size(905, 695)
        Me.grpSchedule.ResumeLayout(False)
        Me.pnlSchedule.ResumeLayout(False)
        Me.pnlSchedule.PerformLayout()
        CType(Me.dtgInOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuEdit.ResumeLayout(False)
        Me.grpType.ResumeLayout(False)
        Me.grpType.PerformLayout()
        CType(Me.numYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFields.ResumeLayout(False)
        Me.grpFields.PerformLayout()
        Me.grpHoliday.ResumeLayout(False)
        Me.grpHoliday.PerformLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents grpSchedule As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnShowGDI As System.Windows.Forms.Button
    Friend WithEvents pnlSchedule As System.Windows.Forms.Panel
    Friend WithEvents btnShowScheduleForAll As System.Windows.Forms.Button
    Friend WithEvents cmbEmployee As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents txtBadge As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectByBadge As System.Windows.Forms.Button
    Friend WithEvents lblBadge As System.Windows.Forms.Label
    Friend WithEvents dtgInOut As System.Windows.Forms.DataGridView
    Friend WithEvents colIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents grpType As System.Windows.Forms.GroupBox
    Friend WithEvents numYear As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents optDefault As System.Windows.Forms.RadioButton
    Friend WithEvents optDetailed As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpFields As System.Windows.Forms.GroupBox
    Friend WithEvents btnHoliday As System.Windows.Forms.Button
    Friend WithEvents grpHoliday As System.Windows.Forms.GroupBox
    Friend WithEvents txtHolidayText As System.Windows.Forms.TextBox
    Friend WithEvents chkHoliday As System.Windows.Forms.CheckBox
    Friend WithEvents btnHolidayOK As System.Windows.Forms.Button
    Friend WithEvents lblHolidayText As System.Windows.Forms.Label
    Friend WithEvents lblTimeTotalWeek As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents btnPrintScheduleForall As System.Windows.Forms.Button
    Friend WithEvents lnkNextMonth As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkLastMonth As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuEdit As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopierLesSéquencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollerLesSéquencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupprimerLesSéquencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
