<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrTimeBank
    Inherits System.Windows.Forms.UserControl

    'Form overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.cmbEmployee = New System.Windows.Forms.ComboBox
        Me.lblEmployee = New System.Windows.Forms.Label
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.lblFrom = New System.Windows.Forms.Label
        Me.lblTo = New System.Windows.Forms.Label
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.btnShow = New System.Windows.Forms.Button
        Me.dtgSummary = New System.Windows.Forms.DataGridView
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDetails = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colSub = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colAjout = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCumul = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.pagSummary = New System.Windows.Forms.TabPage
        Me.btnPrint = New System.Windows.Forms.Button
        Me.pagTranx = New System.Windows.Forms.TabPage
        Me.lblCurrentBalance = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.tabDomains = New System.Windows.Forms.TabControl
        Me.pagTxSys = New System.Windows.Forms.TabPage
        Me.btnTxSys = New System.Windows.Forms.Button
        Me.txtTxSys = New System.Windows.Forms.TextBox
        Me.lblTxSys = New System.Windows.Forms.Label
        Me.pagWithDraw = New System.Windows.Forms.TabPage
        Me.txtWithDrawDetails = New System.Windows.Forms.TextBox
        Me.lblWithDrawDetails = New System.Windows.Forms.Label
        Me.btnWithDraw = New System.Windows.Forms.Button
        Me.txtWithDraw = New System.Windows.Forms.TextBox
        Me.lblWithDraw = New System.Windows.Forms.Label
        Me.pagAdd = New System.Windows.Forms.TabPage
        Me.txtAddDetails = New System.Windows.Forms.TextBox
        Me.lblAddDetails = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.txtAdd = New System.Windows.Forms.TextBox
        Me.lblAdd = New System.Windows.Forms.Label
        Me.lblDomain = New System.Windows.Forms.Label
        Me.grpEmployeePeriod = New System.Windows.Forms.GroupBox
        Me.lblCurrentBalanceHead = New System.Windows.Forms.Label
        Me.lblSolde = New System.Windows.Forms.Label
        Me.lblActive = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.lblInfoActive = New System.Windows.Forms.Label
        Me.lblInfoName = New System.Windows.Forms.Label
        Me.lblEmpty = New System.Windows.Forms.Label
        Me.btnSelectByBadge = New System.Windows.Forms.Button
        Me.lblBadge = New System.Windows.Forms.Label
        Me.txtBadge = New System.Windows.Forms.TextBox
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.lblWithDrawError = New System.Windows.Forms.Label
        Me.lblAddError = New System.Windows.Forms.Label
        CType(Me.dtgSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.pagSummary.SuspendLayout()
        Me.pagTranx.SuspendLayout()
        Me.tabDomains.SuspendLayout()
        Me.pagTxSys.SuspendLayout()
        Me.pagWithDraw.SuspendLayout()
        Me.pagAdd.SuspendLayout()
        Me.grpEmployeePeriod.SuspendLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbEmployee
        '
        Me.cmbEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmployee.FormattingEnabled = True
        Me.cmbEmployee.Location = New System.Drawing.Point(342, 29)
        Me.cmbEmployee.MaxDropDownItems = 16
        Me.cmbEmployee.Name = "cmbEmployee"
        Me.cmbEmployee.Size = New System.Drawing.Size(306, 21)
        Me.cmbEmployee.TabIndex = 6
        '
        'lblEmployee
        '
        Me.lblEmployee.Location = New System.Drawing.Point(269, 27)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(67, 23)
        Me.lblEmployee.TabIndex = 7
        Me.lblEmployee.Text = "Employé :"
        Me.lblEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dtpFrom
        '
        Me.dtpFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFrom.Location = New System.Drawing.Point(91, 56)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(200, 20)
        Me.dtpFrom.TabIndex = 23
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColor = System.Drawing.Color.Black
        Me.lblFrom.Location = New System.Drawing.Point(37, 60)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(42, 13)
        Me.lblFrom.TabIndex = 24
        Me.lblFrom.Text = "Début :"
        '
        'lblTo
        '
        Me.lblTo.AutoSize = True
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.Color.Black
        Me.lblTo.Location = New System.Drawing.Point(415, 60)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(27, 13)
        Me.lblTo.TabIndex = 26
        Me.lblTo.Text = "Fin :"
        '
        'dtpTo
        '
        Me.dtpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpTo.Location = New System.Drawing.Point(448, 56)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(200, 20)
        Me.dtpTo.TabIndex = 25
        '
        'btnShow
        '
        Me.btnShow.ForeColor = System.Drawing.Color.Black
        Me.btnShow.Location = New System.Drawing.Point(534, 141)
        Me.btnShow.Name = "btnShow"
        Me.btnShow.Size = New System.Drawing.Size(114, 23)
        Me.btnShow.TabIndex = 27
        Me.btnShow.Text = "Afficher le rapport"
        Me.btnShow.UseVisualStyleBackColor = True
        '
        'dtgSummary
        '
        Me.dtgSummary.AllowUserToAddRows = False
        Me.dtgSummary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgSummary.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgSummary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDate, Me.colDetails, Me.colSub, Me.colAjout, Me.colCumul})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dtgSummary.DefaultCellStyle = DataGridViewCellStyle3
        Me.dtgSummary.Location = New System.Drawing.Point(19, 6)
        Me.dtgSummary.Name = "dtgSummary"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgSummary.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dtgSummary.RowHeadersVisible = False
        Me.dtgSummary.Size = New System.Drawing.Size(614, 246)
        Me.dtgSummary.TabIndex = 28
        '
        'colDate
        '
        Me.colDate.HeaderText = "Date"
        Me.colDate.Name = "colDate"
        '
        'colDetails
        '
        Me.colDetails.HeaderText = "Détails"
        Me.colDetails.Name = "colDetails"
        Me.colDetails.Width = 200
        '
        'colSub
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.colSub.DefaultCellStyle = DataGridViewCellStyle2
        Me.colSub.HeaderText = "Débit ( - )"
        Me.colSub.Name = "colSub"
        '
        'colAjout
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Green
        Me.colAjout.DefaultCellStyle = DataGridViewCellStyle5
        Me.colAjout.HeaderText = "Crédit(+)"
        Me.colAjout.Name = "colAjout"
        '
        'colCumul
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCumul.DefaultCellStyle = DataGridViewCellStyle6
        Me.colCumul.HeaderText = "Cumulatif"
        Me.colCumul.Name = "colCumul"
        '
        'tabMain
        '
        Me.tabMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabMain.Controls.Add(Me.pagSummary)
        Me.tabMain.Controls.Add(Me.pagTranx)
        Me.tabMain.Enabled = False
        Me.tabMain.Location = New System.Drawing.Point(20, 264)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(658, 322)
        Me.tabMain.TabIndex = 29
        '
        'pagSummary
        '
        Me.pagSummary.Controls.Add(Me.btnPrint)
        Me.pagSummary.Controls.Add(Me.dtgSummary)
        Me.pagSummary.ForeColor = System.Drawing.Color.Black
        Me.pagSummary.Location = New System.Drawing.Point(4, 22)
        Me.pagSummary.Name = "pagSummary"
        Me.pagSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.pagSummary.Size = New System.Drawing.Size(650, 296)
        Me.pagSummary.TabIndex = 0
        Me.pagSummary.Text = "Historique de la banque d'heures"
        Me.pagSummary.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.Location = New System.Drawing.Point(519, 261)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(114, 23)
        Me.btnPrint.TabIndex = 29
        Me.btnPrint.Text = "Imprimer le relevé"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'pagTranx
        '
        Me.pagTranx.Controls.Add(Me.lblCurrentBalance)
        Me.pagTranx.Controls.Add(Me.lblBalance)
        Me.pagTranx.Controls.Add(Me.tabDomains)
        Me.pagTranx.Controls.Add(Me.lblDomain)
        Me.pagTranx.ForeColor = System.Drawing.Color.Black
        Me.pagTranx.Location = New System.Drawing.Point(4, 22)
        Me.pagTranx.Name = "pagTranx"
        Me.pagTranx.Padding = New System.Windows.Forms.Padding(3)
        Me.pagTranx.Size = New System.Drawing.Size(650, 296)
        Me.pagTranx.TabIndex = 1
        Me.pagTranx.Text = "Effectuer une transaction"
        Me.pagTranx.UseVisualStyleBackColor = True
        '
        'lblCurrentBalance
        '
        Me.lblCurrentBalance.AutoSize = True
        Me.lblCurrentBalance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentBalance.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentBalance.Location = New System.Drawing.Point(176, 25)
        Me.lblCurrentBalance.Name = "lblCurrentBalance"
        Me.lblCurrentBalance.Size = New System.Drawing.Size(36, 16)
        Me.lblCurrentBalance.TabIndex = 4
        Me.lblCurrentBalance.Text = "0:00"
        '
        'lblBalance
        '
        Me.lblBalance.AutoSize = True
        Me.lblBalance.Location = New System.Drawing.Point(25, 25)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(135, 13)
        Me.lblBalance.TabIndex = 3
        Me.lblBalance.Text = "Le solde au compte est de:"
        '
        'tabDomains
        '
        Me.tabDomains.Controls.Add(Me.pagTxSys)
        Me.tabDomains.Controls.Add(Me.pagWithDraw)
        Me.tabDomains.Controls.Add(Me.pagAdd)
        Me.tabDomains.Location = New System.Drawing.Point(28, 80)
        Me.tabDomains.Name = "tabDomains"
        Me.tabDomains.SelectedIndex = 0
        Me.tabDomains.Size = New System.Drawing.Size(561, 162)
        Me.tabDomains.TabIndex = 1
        '
        'pagTxSys
        '
        Me.pagTxSys.Controls.Add(Me.btnTxSys)
        Me.pagTxSys.Controls.Add(Me.txtTxSys)
        Me.pagTxSys.Controls.Add(Me.lblTxSys)
        Me.pagTxSys.ForeColor = System.Drawing.Color.Black
        Me.pagTxSys.Location = New System.Drawing.Point(4, 22)
        Me.pagTxSys.Name = "pagTxSys"
        Me.pagTxSys.Padding = New System.Windows.Forms.Padding(3)
        Me.pagTxSys.Size = New System.Drawing.Size(553, 136)
        Me.pagTxSys.TabIndex = 0
        Me.pagTxSys.Text = "Transferer au système comptable"
        Me.pagTxSys.UseVisualStyleBackColor = True
        '
        'btnTxSys
        '
        Me.btnTxSys.Location = New System.Drawing.Point(344, 57)
        Me.btnTxSys.Name = "btnTxSys"
        Me.btnTxSys.Size = New System.Drawing.Size(114, 23)
        Me.btnTxSys.TabIndex = 28
        Me.btnTxSys.Text = "Transférer"
        Me.btnTxSys.UseVisualStyleBackColor = True
        '
        'txtTxSys
        '
        Me.txtTxSys.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTxSys.Location = New System.Drawing.Point(238, 58)
        Me.txtTxSys.Name = "txtTxSys"
        Me.txtTxSys.Size = New System.Drawing.Size(100, 22)
        Me.txtTxSys.TabIndex = 4
        '
        'lblTxSys
        '
        Me.lblTxSys.Location = New System.Drawing.Point(14, 49)
        Me.lblTxSys.Name = "lblTxSys"
        Me.lblTxSys.Size = New System.Drawing.Size(218, 43)
        Me.lblTxSys.TabIndex = 3
        Me.lblTxSys.Text = "Veuillez entrer le nombre d'heures et de minutes à transférer au système comptable" & _
            ":"
        '
        'pagWithDraw
        '
        Me.pagWithDraw.Controls.Add(Me.lblWithDrawError)
        Me.pagWithDraw.Controls.Add(Me.txtWithDrawDetails)
        Me.pagWithDraw.Controls.Add(Me.lblWithDrawDetails)
        Me.pagWithDraw.Controls.Add(Me.btnWithDraw)
        Me.pagWithDraw.Controls.Add(Me.txtWithDraw)
        Me.pagWithDraw.Controls.Add(Me.lblWithDraw)
        Me.pagWithDraw.ForeColor = System.Drawing.Color.Black
        Me.pagWithDraw.Location = New System.Drawing.Point(4, 22)
        Me.pagWithDraw.Name = "pagWithDraw"
        Me.pagWithDraw.Padding = New System.Windows.Forms.Padding(3)
        Me.pagWithDraw.Size = New System.Drawing.Size(553, 136)
        Me.pagWithDraw.TabIndex = 1
        Me.pagWithDraw.Text = "Retirer des heures ( - )"
        Me.pagWithDraw.UseVisualStyleBackColor = True
        '
        'txtWithDrawDetails
        '
        Me.txtWithDrawDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWithDrawDetails.Location = New System.Drawing.Point(160, 32)
        Me.txtWithDrawDetails.Name = "txtWithDrawDetails"
        Me.txtWithDrawDetails.Size = New System.Drawing.Size(195, 22)
        Me.txtWithDrawDetails.TabIndex = 35
        '
        'lblWithDrawDetails
        '
        Me.lblWithDrawDetails.Location = New System.Drawing.Point(31, 37)
        Me.lblWithDrawDetails.Name = "lblWithDrawDetails"
        Me.lblWithDrawDetails.Size = New System.Drawing.Size(218, 17)
        Me.lblWithDrawDetails.TabIndex = 34
        Me.lblWithDrawDetails.Text = "Détails de la transaction :"
        '
        'btnWithDraw
        '
        Me.btnWithDraw.Location = New System.Drawing.Point(373, 76)
        Me.btnWithDraw.Name = "btnWithDraw"
        Me.btnWithDraw.Size = New System.Drawing.Size(114, 23)
        Me.btnWithDraw.TabIndex = 33
        Me.btnWithDraw.Text = "Retirer"
        Me.btnWithDraw.UseVisualStyleBackColor = True
        '
        'txtWithDraw
        '
        Me.txtWithDraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWithDraw.Location = New System.Drawing.Point(255, 76)
        Me.txtWithDraw.Name = "txtWithDraw"
        Me.txtWithDraw.Size = New System.Drawing.Size(100, 22)
        Me.txtWithDraw.TabIndex = 32
        '
        'lblWithDraw
        '
        Me.lblWithDraw.Location = New System.Drawing.Point(31, 68)
        Me.lblWithDraw.Name = "lblWithDraw"
        Me.lblWithDraw.Size = New System.Drawing.Size(218, 31)
        Me.lblWithDraw.TabIndex = 31
        Me.lblWithDraw.Text = "Veuillez entrer le nombre d'heures et de minutes à retirer de la banque d'heures :" & _
            vbCrLf
        '
        'pagAdd
        '
        Me.pagAdd.Controls.Add(Me.lblAddError)
        Me.pagAdd.Controls.Add(Me.txtAddDetails)
        Me.pagAdd.Controls.Add(Me.lblAddDetails)
        Me.pagAdd.Controls.Add(Me.btnAdd)
        Me.pagAdd.Controls.Add(Me.txtAdd)
        Me.pagAdd.Controls.Add(Me.lblAdd)
        Me.pagAdd.ForeColor = System.Drawing.Color.Black
        Me.pagAdd.Location = New System.Drawing.Point(4, 22)
        Me.pagAdd.Name = "pagAdd"
        Me.pagAdd.Padding = New System.Windows.Forms.Padding(3)
        Me.pagAdd.Size = New System.Drawing.Size(553, 136)
        Me.pagAdd.TabIndex = 2
        Me.pagAdd.Text = "Ajouter des heures (+)"
        Me.pagAdd.UseVisualStyleBackColor = True
        '
        'txtAddDetails
        '
        Me.txtAddDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddDetails.Location = New System.Drawing.Point(181, 32)
        Me.txtAddDetails.Name = "txtAddDetails"
        Me.txtAddDetails.Size = New System.Drawing.Size(195, 22)
        Me.txtAddDetails.TabIndex = 42
        '
        'lblAddDetails
        '
        Me.lblAddDetails.Location = New System.Drawing.Point(52, 37)
        Me.lblAddDetails.Name = "lblAddDetails"
        Me.lblAddDetails.Size = New System.Drawing.Size(218, 17)
        Me.lblAddDetails.TabIndex = 41
        Me.lblAddDetails.Text = "Détails de la transaction :"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(394, 76)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(114, 23)
        Me.btnAdd.TabIndex = 40
        Me.btnAdd.Text = "Ajouter"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'txtAdd
        '
        Me.txtAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdd.Location = New System.Drawing.Point(276, 76)
        Me.txtAdd.Name = "txtAdd"
        Me.txtAdd.Size = New System.Drawing.Size(100, 22)
        Me.txtAdd.TabIndex = 39
        '
        'lblAdd
        '
        Me.lblAdd.Location = New System.Drawing.Point(52, 68)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Size = New System.Drawing.Size(218, 31)
        Me.lblAdd.TabIndex = 38
        Me.lblAdd.Text = "Veuillez entrer le nombre d'heures et de minutes à retirer de la banque d'heures :" & _
            vbCrLf
        '
        'lblDomain
        '
        Me.lblDomain.AutoSize = True
        Me.lblDomain.Location = New System.Drawing.Point(25, 54)
        Me.lblDomain.Name = "lblDomain"
        Me.lblDomain.Size = New System.Drawing.Size(189, 13)
        Me.lblDomain.TabIndex = 0
        Me.lblDomain.Text = "Veuillez choisir un domaine d'opération"
        '
        'grpEmployeePeriod
        '
        Me.grpEmployeePeriod.Controls.Add(Me.lblCurrentBalanceHead)
        Me.grpEmployeePeriod.Controls.Add(Me.lblSolde)
        Me.grpEmployeePeriod.Controls.Add(Me.lblActive)
        Me.grpEmployeePeriod.Controls.Add(Me.lblName)
        Me.grpEmployeePeriod.Controls.Add(Me.lblInfoActive)
        Me.grpEmployeePeriod.Controls.Add(Me.lblInfoName)
        Me.grpEmployeePeriod.Controls.Add(Me.lblEmpty)
        Me.grpEmployeePeriod.Controls.Add(Me.btnSelectByBadge)
        Me.grpEmployeePeriod.Controls.Add(Me.lblBadge)
        Me.grpEmployeePeriod.Controls.Add(Me.txtBadge)
        Me.grpEmployeePeriod.Controls.Add(Me.btnShow)
        Me.grpEmployeePeriod.Controls.Add(Me.dtpFrom)
        Me.grpEmployeePeriod.Controls.Add(Me.lblEmployee)
        Me.grpEmployeePeriod.Controls.Add(Me.lblFrom)
        Me.grpEmployeePeriod.Controls.Add(Me.lblTo)
        Me.grpEmployeePeriod.Controls.Add(Me.dtpTo)
        Me.grpEmployeePeriod.Controls.Add(Me.cmbEmployee)
        Me.grpEmployeePeriod.ForeColor = System.Drawing.Color.Black
        Me.grpEmployeePeriod.Location = New System.Drawing.Point(20, 71)
        Me.grpEmployeePeriod.Name = "grpEmployeePeriod"
        Me.grpEmployeePeriod.Size = New System.Drawing.Size(654, 187)
        Me.grpEmployeePeriod.TabIndex = 30
        Me.grpEmployeePeriod.TabStop = False
        Me.grpEmployeePeriod.Text = "Employé et periode"
        '
        'lblCurrentBalanceHead
        '
        Me.lblCurrentBalanceHead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentBalanceHead.ForeColor = System.Drawing.Color.Black
        Me.lblCurrentBalanceHead.Location = New System.Drawing.Point(93, 141)
        Me.lblCurrentBalanceHead.Name = "lblCurrentBalanceHead"
        Me.lblCurrentBalanceHead.Size = New System.Drawing.Size(98, 20)
        Me.lblCurrentBalanceHead.TabIndex = 37
        Me.lblCurrentBalanceHead.Text = "0:00"
        Me.lblCurrentBalanceHead.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSolde
        '
        Me.lblSolde.Location = New System.Drawing.Point(17, 140)
        Me.lblSolde.Name = "lblSolde"
        Me.lblSolde.Size = New System.Drawing.Size(70, 20)
        Me.lblSolde.TabIndex = 36
        Me.lblSolde.Text = "Solde :"
        Me.lblSolde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblActive
        '
        Me.lblActive.Location = New System.Drawing.Point(93, 120)
        Me.lblActive.Name = "lblActive"
        Me.lblActive.Size = New System.Drawing.Size(281, 20)
        Me.lblActive.TabIndex = 35
        Me.lblActive.Text = "-"
        Me.lblActive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(93, 100)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(281, 20)
        Me.lblName.TabIndex = 34
        Me.lblName.Text = "-"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInfoActive
        '
        Me.lblInfoActive.Location = New System.Drawing.Point(6, 120)
        Me.lblInfoActive.Name = "lblInfoActive"
        Me.lblInfoActive.Size = New System.Drawing.Size(81, 20)
        Me.lblInfoActive.TabIndex = 33
        Me.lblInfoActive.Text = "Actif :"
        Me.lblInfoActive.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblInfoName
        '
        Me.lblInfoName.Location = New System.Drawing.Point(6, 100)
        Me.lblInfoName.Name = "lblInfoName"
        Me.lblInfoName.Size = New System.Drawing.Size(81, 20)
        Me.lblInfoName.TabIndex = 32
        Me.lblInfoName.Text = "Employé :"
        Me.lblInfoName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEmpty
        '
        Me.lblEmpty.AutoSize = True
        Me.lblEmpty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblEmpty.Location = New System.Drawing.Point(553, 167)
        Me.lblEmpty.Name = "lblEmpty"
        Me.lblEmpty.Size = New System.Drawing.Size(95, 13)
        Me.lblEmpty.TabIndex = 31
        Me.lblEmpty.Text = "* Aucune données"
        Me.lblEmpty.Visible = False
        '
        'btnSelectByBadge
        '
        Me.btnSelectByBadge.ForeColor = System.Drawing.Color.Black
        Me.btnSelectByBadge.Location = New System.Drawing.Point(197, 28)
        Me.btnSelectByBadge.Name = "btnSelectByBadge"
        Me.btnSelectByBadge.Size = New System.Drawing.Size(74, 23)
        Me.btnSelectByBadge.TabIndex = 30
        Me.btnSelectByBadge.Text = "Sélectionner"
        Me.btnSelectByBadge.UseVisualStyleBackColor = True
        '
        'lblBadge
        '
        Me.lblBadge.Location = New System.Drawing.Point(6, 27)
        Me.lblBadge.Name = "lblBadge"
        Me.lblBadge.Size = New System.Drawing.Size(81, 23)
        Me.lblBadge.TabIndex = 29
        Me.lblBadge.Text = "Matricule :"
        Me.lblBadge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBadge
        '
        Me.txtBadge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBadge.Location = New System.Drawing.Point(91, 29)
        Me.txtBadge.Name = "txtBadge"
        Me.txtBadge.Size = New System.Drawing.Size(100, 22)
        Me.txtBadge.TabIndex = 28
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(698, 56)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 5
        Me.picTitle.TabStop = False
        '
        'lblWithDrawError
        '
        Me.lblWithDrawError.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWithDrawError.ForeColor = System.Drawing.Color.Red
        Me.lblWithDrawError.Location = New System.Drawing.Point(252, 102)
        Me.lblWithDrawError.Name = "lblWithDrawError"
        Me.lblWithDrawError.Size = New System.Drawing.Size(218, 17)
        Me.lblWithDrawError.TabIndex = 36
        Me.lblWithDrawError.Text = "Vous devez entrer le format '8.00' ou '8:00'"
        Me.lblWithDrawError.Visible = False
        '
        'lblAddError
        '
        Me.lblAddError.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddError.ForeColor = System.Drawing.Color.Red
        Me.lblAddError.Location = New System.Drawing.Point(273, 102)
        Me.lblAddError.Name = "lblAddError"
        Me.lblAddError.Size = New System.Drawing.Size(218, 17)
        Me.lblAddError.TabIndex = 43
        Me.lblAddError.Text = "Vous devez entrer le format '8.00' ou '8:00'"
        Me.lblAddError.Visible = False
        '
        'usrTimeBank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.grpEmployeePeriod)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.picTitle)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "usrTimeBank"
        Me.Size = New System.Drawing.Size(698, 615)
        CType(Me.dtgSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.pagSummary.ResumeLayout(False)
        Me.pagTranx.ResumeLayout(False)
        Me.pagTranx.PerformLayout()
        Me.tabDomains.ResumeLayout(False)
        Me.pagTxSys.ResumeLayout(False)
        Me.pagTxSys.PerformLayout()
        Me.pagWithDraw.ResumeLayout(False)
        Me.pagWithDraw.PerformLayout()
        Me.pagAdd.ResumeLayout(False)
        Me.pagAdd.PerformLayout()
        Me.grpEmployeePeriod.ResumeLayout(False)
        Me.grpEmployeePeriod.PerformLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents cmbEmployee As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnShow As System.Windows.Forms.Button
    Friend WithEvents dtgSummary As System.Windows.Forms.DataGridView
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents pagSummary As System.Windows.Forms.TabPage
    Friend WithEvents pagTranx As System.Windows.Forms.TabPage
    Friend WithEvents tabDomains As System.Windows.Forms.TabControl
    Friend WithEvents pagTxSys As System.Windows.Forms.TabPage
    Friend WithEvents lblTxSys As System.Windows.Forms.Label
    Friend WithEvents pagWithDraw As System.Windows.Forms.TabPage
    Friend WithEvents pagAdd As System.Windows.Forms.TabPage
    Friend WithEvents lblDomain As System.Windows.Forms.Label
    Friend WithEvents grpEmployeePeriod As System.Windows.Forms.GroupBox
    Friend WithEvents btnTxSys As System.Windows.Forms.Button
    Friend WithEvents txtTxSys As System.Windows.Forms.TextBox
    Friend WithEvents txtWithDrawDetails As System.Windows.Forms.TextBox
    Friend WithEvents lblWithDrawDetails As System.Windows.Forms.Label
    Friend WithEvents btnWithDraw As System.Windows.Forms.Button
    Friend WithEvents txtWithDraw As System.Windows.Forms.TextBox
    Friend WithEvents lblWithDraw As System.Windows.Forms.Label
    Friend WithEvents lblCurrentBalance As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents txtAddDetails As System.Windows.Forms.TextBox
    Friend WithEvents lblAddDetails As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtAdd As System.Windows.Forms.TextBox
    Friend WithEvents lblAdd As System.Windows.Forms.Label
    Friend WithEvents lblBadge As System.Windows.Forms.Label
    Friend WithEvents txtBadge As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectByBadge As System.Windows.Forms.Button
    Friend WithEvents lblEmpty As System.Windows.Forms.Label
    Friend WithEvents lblActive As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblInfoActive As System.Windows.Forms.Label
    Friend WithEvents lblInfoName As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblCurrentBalanceHead As System.Windows.Forms.Label
    Friend WithEvents lblSolde As System.Windows.Forms.Label
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSub As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAjout As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCumul As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblWithDrawError As System.Windows.Forms.Label
    Friend WithEvents lblAddError As System.Windows.Forms.Label

End Class
