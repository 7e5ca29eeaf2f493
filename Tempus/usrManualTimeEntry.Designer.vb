<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrManualTimeEntry
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Projet")
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.grpAlter = New System.Windows.Forms.GroupBox
        Me.lblTotalTime = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAddDays = New System.Windows.Forms.TextBox
        Me.btnToday = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblDetails = New System.Windows.Forms.Label
        Me.txtDetails = New System.Windows.Forms.TextBox
        Me.grpProject = New System.Windows.Forms.GroupBox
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
        Me.lblBadge = New System.Windows.Forms.Label
        Me.btnSelectByBadge = New System.Windows.Forms.Button
        Me.txtBadge = New System.Windows.Forms.TextBox
        Me.lblEmployee = New System.Windows.Forms.Label
        Me.cmbEmployee = New System.Windows.Forms.ComboBox
        Me.btnAdd = New System.Windows.Forms.Button
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAlter.SuspendLayout()
        Me.grpProject.SuspendLayout()
        Me.SuspendLayout()
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(796, 68)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 2
        Me.picTitle.TabStop = False
        '
        'grpAlter
        '
        Me.grpAlter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpAlter.Controls.Add(Me.lblTotalTime)
        Me.grpAlter.Controls.Add(Me.Label2)
        Me.grpAlter.Controls.Add(Me.Label1)
        Me.grpAlter.Controls.Add(Me.txtAddDays)
        Me.grpAlter.Controls.Add(Me.btnToday)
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
        Me.grpAlter.Enabled = False
        Me.grpAlter.Location = New System.Drawing.Point(31, 179)
        Me.grpAlter.Name = "grpAlter"
        Me.grpAlter.Size = New System.Drawing.Size(729, 401)
        Me.grpAlter.TabIndex = 7
        Me.grpAlter.TabStop = False
        Me.grpAlter.Text = "Modification"
        '
        'lblTotalTime
        '
        Me.lblTotalTime.AutoSize = True
        Me.lblTotalTime.Location = New System.Drawing.Point(308, 65)
        Me.lblTotalTime.Name = "lblTotalTime"
        Me.lblTotalTime.Size = New System.Drawing.Size(0, 13)
        Me.lblTotalTime.TabIndex = 56
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(111, 242)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 13)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "jours suivants (additionnels)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 242)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Inscrire : Les"
        '
        'txtAddDays
        '
        Me.txtAddDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddDays.ForeColor = System.Drawing.Color.Black
        Me.txtAddDays.Location = New System.Drawing.Point(78, 238)
        Me.txtAddDays.Name = "txtAddDays"
        Me.txtAddDays.Size = New System.Drawing.Size(26, 21)
        Me.txtAddDays.TabIndex = 53
        Me.txtAddDays.Text = "0"
        Me.txtAddDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnToday
        '
        Me.btnToday.ForeColor = System.Drawing.Color.Black
        Me.btnToday.Location = New System.Drawing.Point(304, 31)
        Me.btnToday.Name = "btnToday"
        Me.btnToday.Size = New System.Drawing.Size(90, 24)
        Me.btnToday.TabIndex = 52
        Me.btnToday.Text = "Aujourd'hui"
        Me.btnToday.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(481, 362)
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
        Me.txtDetails.TabIndex = 13
        '
        'grpProject
        '
        Me.grpProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpProject.Controls.Add(Me.treProjectContent)
        Me.grpProject.Controls.Add(Me.lblProject)
        Me.grpProject.Controls.Add(Me.cmbProjects)
        Me.grpProject.Location = New System.Drawing.Point(426, 16)
        Me.grpProject.Name = "grpProject"
        Me.grpProject.Size = New System.Drawing.Size(280, 340)
        Me.grpProject.TabIndex = 48
        Me.grpProject.TabStop = False
        Me.grpProject.Text = "Projet"
        '
        'treProjectContent
        '
        Me.treProjectContent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.treProjectContent.CheckBoxes = True
        Me.treProjectContent.Location = New System.Drawing.Point(55, 49)
        Me.treProjectContent.Name = "treProjectContent"
        TreeNode2.Name = "Noeud0"
        TreeNode2.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode2.Text = "Projet"
        Me.treProjectContent.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.treProjectContent.Size = New System.Drawing.Size(219, 285)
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
        Me.btnCommit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCommit.ForeColor = System.Drawing.Color.Black
        Me.btnCommit.Location = New System.Drawing.Point(599, 362)
        Me.btnCommit.Name = "btnCommit"
        Me.btnCommit.Size = New System.Drawing.Size(112, 24)
        Me.btnCommit.TabIndex = 14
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
        Me.txtOutSS.TabIndex = 12
        Me.txtOutSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutMM
        '
        Me.txtOutMM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutMM.ForeColor = System.Drawing.Color.Black
        Me.txtOutMM.Location = New System.Drawing.Point(230, 58)
        Me.txtOutMM.Name = "txtOutMM"
        Me.txtOutMM.Size = New System.Drawing.Size(31, 21)
        Me.txtOutMM.TabIndex = 11
        Me.txtOutMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutHH
        '
        Me.txtOutHH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutHH.ForeColor = System.Drawing.Color.Black
        Me.txtOutHH.Location = New System.Drawing.Point(193, 58)
        Me.txtOutHH.Name = "txtOutHH"
        Me.txtOutHH.Size = New System.Drawing.Size(31, 21)
        Me.txtOutHH.TabIndex = 10
        Me.txtOutHH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutDay
        '
        Me.txtOutDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutDay.ForeColor = System.Drawing.Color.Black
        Me.txtOutDay.Location = New System.Drawing.Point(147, 58)
        Me.txtOutDay.Name = "txtOutDay"
        Me.txtOutDay.Size = New System.Drawing.Size(31, 21)
        Me.txtOutDay.TabIndex = 9
        Me.txtOutDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutMonth
        '
        Me.txtOutMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutMonth.ForeColor = System.Drawing.Color.Black
        Me.txtOutMonth.Location = New System.Drawing.Point(110, 58)
        Me.txtOutMonth.Name = "txtOutMonth"
        Me.txtOutMonth.Size = New System.Drawing.Size(31, 21)
        Me.txtOutMonth.TabIndex = 8
        Me.txtOutMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOutYear
        '
        Me.txtOutYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutYear.ForeColor = System.Drawing.Color.Black
        Me.txtOutYear.Location = New System.Drawing.Point(60, 58)
        Me.txtOutYear.Name = "txtOutYear"
        Me.txtOutYear.Size = New System.Drawing.Size(44, 21)
        Me.txtOutYear.TabIndex = 7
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
        Me.txtInSS.TabIndex = 6
        Me.txtInSS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInMM
        '
        Me.txtInMM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInMM.ForeColor = System.Drawing.Color.Black
        Me.txtInMM.Location = New System.Drawing.Point(230, 32)
        Me.txtInMM.Name = "txtInMM"
        Me.txtInMM.Size = New System.Drawing.Size(31, 21)
        Me.txtInMM.TabIndex = 5
        Me.txtInMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInHH
        '
        Me.txtInHH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInHH.ForeColor = System.Drawing.Color.Black
        Me.txtInHH.Location = New System.Drawing.Point(193, 32)
        Me.txtInHH.Name = "txtInHH"
        Me.txtInHH.Size = New System.Drawing.Size(31, 21)
        Me.txtInHH.TabIndex = 4
        Me.txtInHH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInDay
        '
        Me.txtInDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInDay.ForeColor = System.Drawing.Color.Black
        Me.txtInDay.Location = New System.Drawing.Point(147, 32)
        Me.txtInDay.Name = "txtInDay"
        Me.txtInDay.Size = New System.Drawing.Size(31, 21)
        Me.txtInDay.TabIndex = 3
        Me.txtInDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInMonth
        '
        Me.txtInMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInMonth.ForeColor = System.Drawing.Color.Black
        Me.txtInMonth.Location = New System.Drawing.Point(110, 32)
        Me.txtInMonth.Name = "txtInMonth"
        Me.txtInMonth.Size = New System.Drawing.Size(31, 21)
        Me.txtInMonth.TabIndex = 2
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
        'lblBadge
        '
        Me.lblBadge.Location = New System.Drawing.Point(14, 92)
        Me.lblBadge.Name = "lblBadge"
        Me.lblBadge.Size = New System.Drawing.Size(81, 23)
        Me.lblBadge.TabIndex = 39
        Me.lblBadge.Text = "Matricule :"
        Me.lblBadge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSelectByBadge
        '
        Me.btnSelectByBadge.ForeColor = System.Drawing.Color.Black
        Me.btnSelectByBadge.Location = New System.Drawing.Point(207, 93)
        Me.btnSelectByBadge.Name = "btnSelectByBadge"
        Me.btnSelectByBadge.Size = New System.Drawing.Size(74, 23)
        Me.btnSelectByBadge.TabIndex = 40
        Me.btnSelectByBadge.Text = "Sélectionner"
        Me.btnSelectByBadge.UseVisualStyleBackColor = True
        '
        'txtBadge
        '
        Me.txtBadge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBadge.Location = New System.Drawing.Point(101, 94)
        Me.txtBadge.Name = "txtBadge"
        Me.txtBadge.Size = New System.Drawing.Size(100, 22)
        Me.txtBadge.TabIndex = 38
        '
        'lblEmployee
        '
        Me.lblEmployee.Location = New System.Drawing.Point(28, 120)
        Me.lblEmployee.Name = "lblEmployee"
        Me.lblEmployee.Size = New System.Drawing.Size(67, 23)
        Me.lblEmployee.TabIndex = 37
        Me.lblEmployee.Text = "Employé :"
        Me.lblEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbEmployee
        '
        Me.cmbEmployee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEmployee.FormattingEnabled = True
        Me.cmbEmployee.Location = New System.Drawing.Point(101, 122)
        Me.cmbEmployee.MaxDropDownItems = 16
        Me.cmbEmployee.Name = "cmbEmployee"
        Me.cmbEmployee.Size = New System.Drawing.Size(260, 21)
        Me.cmbEmployee.TabIndex = 36
        '
        'btnAdd
        '
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(178, 149)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(183, 24)
        Me.btnAdd.TabIndex = 53
        Me.btnAdd.Text = "Ajouter une nouvelle séquence"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'usrManualTimeEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.lblBadge)
        Me.Controls.Add(Me.btnSelectByBadge)
        Me.Controls.Add(Me.txtBadge)
        Me.Controls.Add(Me.lblEmployee)
        Me.Controls.Add(Me.cmbEmployee)
        Me.Controls.Add(Me.grpAlter)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrManualTimeEntry"
        Me.Size = New System.Drawing.Size(796, 623)
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAlter.ResumeLayout(False)
        Me.grpAlter.PerformLayout()
        Me.grpProject.ResumeLayout(False)
        Me.grpProject.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents grpAlter As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblDetails As System.Windows.Forms.Label
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents grpProject As System.Windows.Forms.GroupBox
    Friend WithEvents treProjectContent As System.Windows.Forms.TreeView
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents cmbProjects As System.Windows.Forms.ComboBox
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
    Friend WithEvents lblHeaderTime As System.Windows.Forms.Label
    Friend WithEvents lblHeaderDate As System.Windows.Forms.Label
    Friend WithEvents lblIn As System.Windows.Forms.Label
    Friend WithEvents txtInSS As System.Windows.Forms.TextBox
    Friend WithEvents txtInMM As System.Windows.Forms.TextBox
    Friend WithEvents txtInHH As System.Windows.Forms.TextBox
    Friend WithEvents txtInDay As System.Windows.Forms.TextBox
    Friend WithEvents txtInMonth As System.Windows.Forms.TextBox
    Friend WithEvents txtInYear As System.Windows.Forms.TextBox
    Friend WithEvents lblBadge As System.Windows.Forms.Label
    Friend WithEvents btnSelectByBadge As System.Windows.Forms.Button
    Friend WithEvents txtBadge As System.Windows.Forms.TextBox
    Friend WithEvents lblEmployee As System.Windows.Forms.Label
    Friend WithEvents cmbEmployee As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAddDays As System.Windows.Forms.TextBox
    Friend WithEvents btnToday As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblTotalTime As System.Windows.Forms.Label

End Class
