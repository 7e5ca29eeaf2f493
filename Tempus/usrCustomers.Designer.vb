<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrCustomers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrCustomers))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtClientExt = New System.Windows.Forms.TextBox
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
        Me.btnSave = New System.Windows.Forms.Button
        Me.grpInfo = New System.Windows.Forms.GroupBox
        Me.lblCountry = New System.Windows.Forms.Label
        Me.txtClientCountry = New System.Windows.Forms.TextBox
        Me.lblError = New System.Windows.Forms.Label
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnFind = New System.Windows.Forms.Button
        Me.chkActiveCustomer = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.grpProjects = New System.Windows.Forms.GroupBox
        Me.chkActiveProjects = New System.Windows.Forms.CheckBox
        Me.lblShowProjects = New System.Windows.Forms.Label
        Me.btnShowProjects = New System.Windows.Forms.Button
        Me.btnNewProject = New System.Windows.Forms.Button
        Me.btnOpen = New System.Windows.Forms.Button
        Me.dtgProjects = New System.Windows.Forms.DataGridView
        Me.colJobNumber = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTitle = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDate = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grpTasks = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtAs = New System.Windows.Forms.TextBox
        Me.btnPrintAS = New System.Windows.Forms.Button
        Me.btnPrintShipping811 = New System.Windows.Forms.Button
        Me.grpInfo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpProjects.SuspendLayout()
        CType(Me.dtgProjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTasks.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(363, 155)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(28, 13)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "Ext :"
        '
        'txtClientExt
        '
        Me.txtClientExt.Location = New System.Drawing.Point(397, 151)
        Me.txtClientExt.Name = "txtClientExt"
        Me.txtClientExt.Size = New System.Drawing.Size(89, 20)
        Me.txtClientExt.TabIndex = 46
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(94, 235)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 18)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "Responsable :"
        '
        'txtClientResp
        '
        Me.txtClientResp.Location = New System.Drawing.Point(199, 230)
        Me.txtClientResp.Name = "txtClientResp"
        Me.txtClientResp.Size = New System.Drawing.Size(201, 20)
        Me.txtClientResp.TabIndex = 44
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(94, 207)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 18)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "Courriel :"
        '
        'txtClientEmail
        '
        Me.txtClientEmail.Location = New System.Drawing.Point(199, 204)
        Me.txtClientEmail.Name = "txtClientEmail"
        Me.txtClientEmail.Size = New System.Drawing.Size(201, 20)
        Me.txtClientEmail.TabIndex = 42
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(94, 181)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 18)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Télécopieur :"
        '
        'txtClientFax
        '
        Me.txtClientFax.Location = New System.Drawing.Point(199, 178)
        Me.txtClientFax.Name = "txtClientFax"
        Me.txtClientFax.Size = New System.Drawing.Size(201, 20)
        Me.txtClientFax.TabIndex = 40
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(94, 155)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 18)
        Me.Label19.TabIndex = 37
        Me.Label19.Text = "Téléphone :"
        '
        'txtClientPhone
        '
        Me.txtClientPhone.Location = New System.Drawing.Point(199, 152)
        Me.txtClientPhone.Name = "txtClientPhone"
        Me.txtClientPhone.Size = New System.Drawing.Size(158, 20)
        Me.txtClientPhone.TabIndex = 38
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(320, 129)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Code Postal :"
        '
        'txtClientPostalCode
        '
        Me.txtClientPostalCode.Location = New System.Drawing.Point(396, 126)
        Me.txtClientPostalCode.Name = "txtClientPostalCode"
        Me.txtClientPostalCode.Size = New System.Drawing.Size(89, 20)
        Me.txtClientPostalCode.TabIndex = 36
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(94, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 18)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Province :"
        '
        'txtClientState
        '
        Me.txtClientState.Location = New System.Drawing.Point(199, 100)
        Me.txtClientState.Name = "txtClientState"
        Me.txtClientState.Size = New System.Drawing.Size(116, 20)
        Me.txtClientState.TabIndex = 34
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(94, 77)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 18)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Ville :"
        '
        'txtClientTown
        '
        Me.txtClientTown.Location = New System.Drawing.Point(199, 74)
        Me.txtClientTown.Name = "txtClientTown"
        Me.txtClientTown.Size = New System.Drawing.Size(287, 20)
        Me.txtClientTown.TabIndex = 32
        '
        'Label15
        '
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(94, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 18)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Adresse :"
        '
        'txtClientAddress
        '
        Me.txtClientAddress.Location = New System.Drawing.Point(199, 48)
        Me.txtClientAddress.Name = "txtClientAddress"
        Me.txtClientAddress.Size = New System.Drawing.Size(287, 20)
        Me.txtClientAddress.TabIndex = 30
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(94, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 18)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Client :"
        '
        'txtClientName
        '
        Me.txtClientName.Location = New System.Drawing.Point(199, 22)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.Size = New System.Drawing.Size(287, 20)
        Me.txtClientName.TabIndex = 28
        '
        'btnSave
        '
        Me.btnSave.ForeColor = System.Drawing.Color.Black
        Me.btnSave.Location = New System.Drawing.Point(397, 269)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(100, 23)
        Me.btnSave.TabIndex = 47
        Me.btnSave.Text = "Enregistrer"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'grpInfo
        '
        Me.grpInfo.Controls.Add(Me.lblCountry)
        Me.grpInfo.Controls.Add(Me.txtClientCountry)
        Me.grpInfo.Controls.Add(Me.lblError)
        Me.grpInfo.Controls.Add(Me.btnNew)
        Me.grpInfo.Controls.Add(Me.btnFind)
        Me.grpInfo.Controls.Add(Me.chkActiveCustomer)
        Me.grpInfo.Controls.Add(Me.PictureBox1)
        Me.grpInfo.Controls.Add(Me.btnSave)
        Me.grpInfo.Controls.Add(Me.Label32)
        Me.grpInfo.Controls.Add(Me.txtClientExt)
        Me.grpInfo.Controls.Add(Me.Label22)
        Me.grpInfo.Controls.Add(Me.txtClientResp)
        Me.grpInfo.Controls.Add(Me.Label21)
        Me.grpInfo.Controls.Add(Me.txtClientEmail)
        Me.grpInfo.Controls.Add(Me.Label20)
        Me.grpInfo.Controls.Add(Me.txtClientFax)
        Me.grpInfo.Controls.Add(Me.Label19)
        Me.grpInfo.Controls.Add(Me.txtClientPhone)
        Me.grpInfo.Controls.Add(Me.Label18)
        Me.grpInfo.Controls.Add(Me.txtClientPostalCode)
        Me.grpInfo.Controls.Add(Me.Label17)
        Me.grpInfo.Controls.Add(Me.txtClientState)
        Me.grpInfo.Controls.Add(Me.Label16)
        Me.grpInfo.Controls.Add(Me.txtClientTown)
        Me.grpInfo.Controls.Add(Me.Label15)
        Me.grpInfo.Controls.Add(Me.txtClientAddress)
        Me.grpInfo.Controls.Add(Me.Label14)
        Me.grpInfo.Controls.Add(Me.txtClientName)
        Me.grpInfo.Location = New System.Drawing.Point(26, 77)
        Me.grpInfo.Name = "grpInfo"
        Me.grpInfo.Size = New System.Drawing.Size(617, 306)
        Me.grpInfo.TabIndex = 48
        Me.grpInfo.TabStop = False
        Me.grpInfo.Text = "Informations du client"
        '
        'lblCountry
        '
        Me.lblCountry.ForeColor = System.Drawing.Color.Black
        Me.lblCountry.Location = New System.Drawing.Point(93, 129)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(100, 18)
        Me.lblCountry.TabIndex = 53
        Me.lblCountry.Text = "Pays :"
        '
        'txtClientCountry
        '
        Me.txtClientCountry.Location = New System.Drawing.Point(199, 126)
        Me.txtClientCountry.Name = "txtClientCountry"
        Me.txtClientCountry.Size = New System.Drawing.Size(116, 20)
        Me.txtClientCountry.TabIndex = 54
        '
        'lblError
        '
        Me.lblError.AutoSize = True
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(363, 253)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(141, 13)
        Me.lblError.TabIndex = 52
        Me.lblError.Text = "¤ Veuillez remplir les champs"
        Me.lblError.Visible = False
        '
        'btnNew
        '
        Me.btnNew.ForeColor = System.Drawing.Color.Black
        Me.btnNew.Location = New System.Drawing.Point(511, 49)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(100, 23)
        Me.btnNew.TabIndex = 51
        Me.btnNew.Text = "Nouveau"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnFind
        '
        Me.btnFind.ForeColor = System.Drawing.Color.Black
        Me.btnFind.Location = New System.Drawing.Point(511, 20)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(100, 23)
        Me.btnFind.TabIndex = 50
        Me.btnFind.Text = "Rechercher.."
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'chkActiveCustomer
        '
        Me.chkActiveCustomer.AutoSize = True
        Me.chkActiveCustomer.ForeColor = System.Drawing.Color.Black
        Me.chkActiveCustomer.Location = New System.Drawing.Point(199, 252)
        Me.chkActiveCustomer.Name = "chkActiveCustomer"
        Me.chkActiveCustomer.Size = New System.Drawing.Size(76, 17)
        Me.chkActiveCustomer.TabIndex = 49
        Me.chkActiveCustomer.Text = "Client Actif"
        Me.chkActiveCustomer.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(15, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 48
        Me.PictureBox1.TabStop = False
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = Global.Tempus.My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(890, 56)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 4
        Me.picTitle.TabStop = False
        '
        'grpProjects
        '
        Me.grpProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpProjects.Controls.Add(Me.chkActiveProjects)
        Me.grpProjects.Controls.Add(Me.lblShowProjects)
        Me.grpProjects.Controls.Add(Me.btnShowProjects)
        Me.grpProjects.Controls.Add(Me.btnNewProject)
        Me.grpProjects.Controls.Add(Me.btnOpen)
        Me.grpProjects.Controls.Add(Me.dtgProjects)
        Me.grpProjects.Location = New System.Drawing.Point(26, 389)
        Me.grpProjects.Name = "grpProjects"
        Me.grpProjects.Size = New System.Drawing.Size(617, 203)
        Me.grpProjects.TabIndex = 49
        Me.grpProjects.TabStop = False
        Me.grpProjects.Text = "Projets du client"
        '
        'chkActiveProjects
        '
        Me.chkActiveProjects.AutoSize = True
        Me.chkActiveProjects.ForeColor = System.Drawing.Color.Black
        Me.chkActiveProjects.Location = New System.Drawing.Point(271, 49)
        Me.chkActiveProjects.Name = "chkActiveProjects"
        Me.chkActiveProjects.Size = New System.Drawing.Size(103, 17)
        Me.chkActiveProjects.TabIndex = 52
        Me.chkActiveProjects.Text = "Actifs seulement"
        Me.chkActiveProjects.UseVisualStyleBackColor = True
        '
        'lblShowProjects
        '
        Me.lblShowProjects.ForeColor = System.Drawing.Color.Black
        Me.lblShowProjects.Location = New System.Drawing.Point(94, 24)
        Me.lblShowProjects.Name = "lblShowProjects"
        Me.lblShowProjects.Size = New System.Drawing.Size(306, 18)
        Me.lblShowProjects.TabIndex = 51
        Me.lblShowProjects.Text = "Vous pouvez voir les projets attribués à ce client"
        '
        'btnShowProjects
        '
        Me.btnShowProjects.ForeColor = System.Drawing.Color.Black
        Me.btnShowProjects.Location = New System.Drawing.Point(97, 45)
        Me.btnShowProjects.Name = "btnShowProjects"
        Me.btnShowProjects.Size = New System.Drawing.Size(168, 23)
        Me.btnShowProjects.TabIndex = 50
        Me.btnShowProjects.Text = "Afficher les projets"
        Me.btnShowProjects.UseVisualStyleBackColor = True
        '
        'btnNewProject
        '
        Me.btnNewProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNewProject.ForeColor = System.Drawing.Color.Black
        Me.btnNewProject.Location = New System.Drawing.Point(511, 162)
        Me.btnNewProject.Name = "btnNewProject"
        Me.btnNewProject.Size = New System.Drawing.Size(100, 23)
        Me.btnNewProject.TabIndex = 49
        Me.btnNewProject.Text = "Ajouter un projet"
        Me.btnNewProject.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.ForeColor = System.Drawing.Color.Black
        Me.btnOpen.Location = New System.Drawing.Point(511, 134)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(100, 23)
        Me.btnOpen.TabIndex = 48
        Me.btnOpen.Text = "Ouvrir"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'dtgProjects
        '
        Me.dtgProjects.AllowUserToAddRows = False
        Me.dtgProjects.AllowUserToDeleteRows = False
        Me.dtgProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtgProjects.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgProjects.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colJobNumber, Me.colTitle, Me.colDate})
        Me.dtgProjects.GridColor = System.Drawing.SystemColors.ControlDarkDark
        Me.dtgProjects.Location = New System.Drawing.Point(97, 74)
        Me.dtgProjects.Name = "dtgProjects"
        Me.dtgProjects.ReadOnly = True
        Me.dtgProjects.RowHeadersVisible = False
        Me.dtgProjects.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgProjects.Size = New System.Drawing.Size(408, 112)
        Me.dtgProjects.TabIndex = 0
        '
        'colJobNumber
        '
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.colJobNumber.DefaultCellStyle = DataGridViewCellStyle1
        Me.colJobNumber.HeaderText = "# Projet"
        Me.colJobNumber.Name = "colJobNumber"
        Me.colJobNumber.ReadOnly = True
        Me.colJobNumber.Width = 110
        '
        'colTitle
        '
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.colTitle.DefaultCellStyle = DataGridViewCellStyle2
        Me.colTitle.HeaderText = "Titre du projet"
        Me.colTitle.Name = "colTitle"
        Me.colTitle.ReadOnly = True
        Me.colTitle.Width = 170
        '
        'colDate
        '
        Me.colDate.HeaderText = "Date"
        Me.colDate.Name = "colDate"
        Me.colDate.ReadOnly = True
        '
        'grpTasks
        '
        Me.grpTasks.Controls.Add(Me.Label1)
        Me.grpTasks.Controls.Add(Me.txtAs)
        Me.grpTasks.Controls.Add(Me.btnPrintAS)
        Me.grpTasks.Controls.Add(Me.btnPrintShipping811)
        Me.grpTasks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTasks.Location = New System.Drawing.Point(649, 77)
        Me.grpTasks.Name = "grpTasks"
        Me.grpTasks.Size = New System.Drawing.Size(220, 306)
        Me.grpTasks.TabIndex = 50
        Me.grpTasks.TabStop = False
        Me.grpTasks.Text = "Tâches additionnelles"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 18)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "A/S:"
        '
        'txtAs
        '
        Me.txtAs.Location = New System.Drawing.Point(42, 120)
        Me.txtAs.Name = "txtAs"
        Me.txtAs.Size = New System.Drawing.Size(148, 20)
        Me.txtAs.TabIndex = 54
        '
        'btnPrintAS
        '
        Me.btnPrintAS.ForeColor = System.Drawing.Color.Black
        Me.btnPrintAS.Location = New System.Drawing.Point(6, 76)
        Me.btnPrintAS.Name = "btnPrintAS"
        Me.btnPrintAS.Size = New System.Drawing.Size(184, 38)
        Me.btnPrintAS.TabIndex = 52
        Me.btnPrintAS.Text = "Imprimer une étiquettes d'envoi assignée (A/S)"
        Me.btnPrintAS.UseVisualStyleBackColor = True
        '
        'btnPrintShipping811
        '
        Me.btnPrintShipping811.ForeColor = System.Drawing.Color.Black
        Me.btnPrintShipping811.Location = New System.Drawing.Point(6, 20)
        Me.btnPrintShipping811.Name = "btnPrintShipping811"
        Me.btnPrintShipping811.Size = New System.Drawing.Size(184, 38)
        Me.btnPrintShipping811.TabIndex = 51
        Me.btnPrintShipping811.Text = "Imprimer une étiquettes d'envoi"
        Me.btnPrintShipping811.UseVisualStyleBackColor = True
        '
        'usrCustomers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.grpTasks)
        Me.Controls.Add(Me.grpProjects)
        Me.Controls.Add(Me.grpInfo)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrCustomers"
        Me.Size = New System.Drawing.Size(890, 630)
        Me.grpInfo.ResumeLayout(False)
        Me.grpInfo.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpProjects.ResumeLayout(False)
        Me.grpProjects.PerformLayout()
        CType(Me.dtgProjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTasks.ResumeLayout(False)
        Me.grpTasks.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtClientExt As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtClientResp As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtClientEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtClientFax As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtClientPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtClientPostalCode As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtClientState As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtClientTown As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtClientAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents grpInfo As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents grpProjects As System.Windows.Forms.GroupBox
    Friend WithEvents dtgProjects As System.Windows.Forms.DataGridView
    Friend WithEvents lblShowProjects As System.Windows.Forms.Label
    Friend WithEvents btnShowProjects As System.Windows.Forms.Button
    Friend WithEvents btnNewProject As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents chkActiveCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents chkActiveProjects As System.Windows.Forms.CheckBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents colJobNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpTasks As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrintShipping811 As System.Windows.Forms.Button
    Friend WithEvents lblCountry As System.Windows.Forms.Label
    Friend WithEvents txtClientCountry As System.Windows.Forms.TextBox
    Friend WithEvents btnPrintAS As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtAs As System.Windows.Forms.TextBox

End Class
