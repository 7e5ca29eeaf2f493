<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrCertificateInfo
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
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblInfoTitle = New System.Windows.Forms.Label
        Me.grpDetails = New System.Windows.Forms.GroupBox
        Me.lblAudits = New System.Windows.Forms.Label
        Me.lblLAudits = New System.Windows.Forms.Label
        Me.lblFlux = New System.Windows.Forms.Label
        Me.lbllFlux = New System.Windows.Forms.Label
        Me.lblPlanning = New System.Windows.Forms.Label
        Me.lblLPlanning = New System.Windows.Forms.Label
        Me.lblEmpCount = New System.Windows.Forms.Label
        Me.lblLEmpCount = New System.Windows.Forms.Label
        Me.lblContactus = New System.Windows.Forms.Label
        Me.lblBank = New System.Windows.Forms.Label
        Me.lblLbank = New System.Windows.Forms.Label
        Me.lblProject = New System.Windows.Forms.Label
        Me.lblLproject = New System.Windows.Forms.Label
        Me.lblMaxEmp = New System.Windows.Forms.Label
        Me.lblLMaxEmp = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.lblLDate = New System.Windows.Forms.Label
        Me.lblClientName = New System.Windows.Forms.Label
        Me.lblLNameClient = New System.Windows.Forms.Label
        Me.lblClientID = New System.Windows.Forms.Label
        Me.lblLClient = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnDownload = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblValidatedDate = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.grpDetails.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(121, 24)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(100, 24)
        Me.lblTitle.TabIndex = 1
        Me.lblTitle.Text = "Certificat"
        '
        'lblInfoTitle
        '
        Me.lblInfoTitle.Location = New System.Drawing.Point(122, 52)
        Me.lblInfoTitle.Name = "lblInfoTitle"
        Me.lblInfoTitle.Size = New System.Drawing.Size(407, 62)
        Me.lblInfoTitle.TabIndex = 2
        Me.lblInfoTitle.Text = "Le certificat est ce qui vous permet d'utiliser Elrovo PunchClock et ses compo" & _
            "santes. Voici les détails entourant ce certificat:"
        '
        'grpDetails
        '
        Me.grpDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grpDetails.Controls.Add(Me.lblValidatedDate)
        Me.grpDetails.Controls.Add(Me.Label2)
        Me.grpDetails.Controls.Add(Me.lblAudits)
        Me.grpDetails.Controls.Add(Me.lblLAudits)
        Me.grpDetails.Controls.Add(Me.lblFlux)
        Me.grpDetails.Controls.Add(Me.lbllFlux)
        Me.grpDetails.Controls.Add(Me.lblPlanning)
        Me.grpDetails.Controls.Add(Me.lblLPlanning)
        Me.grpDetails.Controls.Add(Me.lblEmpCount)
        Me.grpDetails.Controls.Add(Me.lblLEmpCount)
        Me.grpDetails.Controls.Add(Me.lblContactus)
        Me.grpDetails.Controls.Add(Me.lblBank)
        Me.grpDetails.Controls.Add(Me.lblLbank)
        Me.grpDetails.Controls.Add(Me.lblProject)
        Me.grpDetails.Controls.Add(Me.lblLproject)
        Me.grpDetails.Controls.Add(Me.lblMaxEmp)
        Me.grpDetails.Controls.Add(Me.lblLMaxEmp)
        Me.grpDetails.Controls.Add(Me.lblDate)
        Me.grpDetails.Controls.Add(Me.lblLDate)
        Me.grpDetails.Controls.Add(Me.lblClientName)
        Me.grpDetails.Controls.Add(Me.lblLNameClient)
        Me.grpDetails.Controls.Add(Me.lblClientID)
        Me.grpDetails.Controls.Add(Me.lblLClient)
        Me.grpDetails.Location = New System.Drawing.Point(127, 96)
        Me.grpDetails.Name = "grpDetails"
        Me.grpDetails.Size = New System.Drawing.Size(402, 310)
        Me.grpDetails.TabIndex = 3
        Me.grpDetails.TabStop = False
        Me.grpDetails.Text = "Détails"
        '
        'lblAudits
        '
        Me.lblAudits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAudits.Location = New System.Drawing.Point(151, 216)
        Me.lblAudits.Name = "lblAudits"
        Me.lblAudits.Size = New System.Drawing.Size(244, 13)
        Me.lblAudits.TabIndex = 20
        Me.lblAudits.Text = "N/A"
        Me.lblAudits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLAudits
        '
        Me.lblLAudits.AutoSize = True
        Me.lblLAudits.Location = New System.Drawing.Point(6, 216)
        Me.lblLAudits.Name = "lblLAudits"
        Me.lblLAudits.Size = New System.Drawing.Size(42, 13)
        Me.lblLAudits.TabIndex = 19
        Me.lblLAudits.Text = "Audits :"
        Me.lblLAudits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFlux
        '
        Me.lblFlux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlux.Location = New System.Drawing.Point(151, 194)
        Me.lblFlux.Name = "lblFlux"
        Me.lblFlux.Size = New System.Drawing.Size(244, 13)
        Me.lblFlux.TabIndex = 18
        Me.lblFlux.Text = "N/A"
        Me.lblFlux.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbllFlux
        '
        Me.lbllFlux.AutoSize = True
        Me.lbllFlux.Location = New System.Drawing.Point(6, 194)
        Me.lbllFlux.Name = "lbllFlux"
        Me.lbllFlux.Size = New System.Drawing.Size(100, 13)
        Me.lbllFlux.TabIndex = 17
        Me.lbllFlux.Text = "Flux de production :"
        Me.lbllFlux.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlanning
        '
        Me.lblPlanning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanning.Location = New System.Drawing.Point(151, 172)
        Me.lblPlanning.Name = "lblPlanning"
        Me.lblPlanning.Size = New System.Drawing.Size(244, 13)
        Me.lblPlanning.TabIndex = 16
        Me.lblPlanning.Text = "N/A"
        Me.lblPlanning.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLPlanning
        '
        Me.lblLPlanning.AutoSize = True
        Me.lblLPlanning.Location = New System.Drawing.Point(6, 172)
        Me.lblLPlanning.Name = "lblLPlanning"
        Me.lblLPlanning.Size = New System.Drawing.Size(54, 13)
        Me.lblLPlanning.TabIndex = 15
        Me.lblLPlanning.Text = "Planning :"
        Me.lblLPlanning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmpCount
        '
        Me.lblEmpCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmpCount.Location = New System.Drawing.Point(199, 106)
        Me.lblEmpCount.Name = "lblEmpCount"
        Me.lblEmpCount.Size = New System.Drawing.Size(196, 13)
        Me.lblEmpCount.TabIndex = 14
        Me.lblEmpCount.Text = "N/A"
        Me.lblEmpCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLEmpCount
        '
        Me.lblLEmpCount.AutoSize = True
        Me.lblLEmpCount.Location = New System.Drawing.Point(6, 106)
        Me.lblLEmpCount.Name = "lblLEmpCount"
        Me.lblLEmpCount.Size = New System.Drawing.Size(140, 13)
        Me.lblLEmpCount.TabIndex = 13
        Me.lblLEmpCount.Text = "Nombre d'employés inscrits :"
        Me.lblLEmpCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContactus
        '
        Me.lblContactus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblContactus.Location = New System.Drawing.Point(6, 265)
        Me.lblContactus.Name = "lblContactus"
        Me.lblContactus.Size = New System.Drawing.Size(389, 42)
        Me.lblContactus.TabIndex = 12
        Me.lblContactus.Text = "Pour ajouter ou activer des fonctionnalités veuillez communiquer avec Elrovo a" & _
            "u numéro: (555) 555-0100"
        '
        'lblBank
        '
        Me.lblBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBank.Location = New System.Drawing.Point(151, 150)
        Me.lblBank.Name = "lblBank"
        Me.lblBank.Size = New System.Drawing.Size(244, 13)
        Me.lblBank.TabIndex = 11
        Me.lblBank.Text = "N/A"
        Me.lblBank.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLbank
        '
        Me.lblLbank.AutoSize = True
        Me.lblLbank.Location = New System.Drawing.Point(6, 150)
        Me.lblLbank.Name = "lblLbank"
        Me.lblLbank.Size = New System.Drawing.Size(131, 13)
        Me.lblLbank.TabIndex = 10
        Me.lblLbank.Text = "Banque d'heures activée :"
        Me.lblLbank.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblProject
        '
        Me.lblProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProject.Location = New System.Drawing.Point(202, 128)
        Me.lblProject.Name = "lblProject"
        Me.lblProject.Size = New System.Drawing.Size(193, 13)
        Me.lblProject.TabIndex = 9
        Me.lblProject.Text = "N/A"
        Me.lblProject.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLproject
        '
        Me.lblLproject.AutoSize = True
        Me.lblLproject.Location = New System.Drawing.Point(6, 128)
        Me.lblLproject.Name = "lblLproject"
        Me.lblLproject.Size = New System.Drawing.Size(130, 13)
        Me.lblLproject.TabIndex = 8
        Me.lblLproject.Text = "Gestion de projets activé :"
        Me.lblLproject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMaxEmp
        '
        Me.lblMaxEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxEmp.Location = New System.Drawing.Point(199, 84)
        Me.lblMaxEmp.Name = "lblMaxEmp"
        Me.lblMaxEmp.Size = New System.Drawing.Size(196, 13)
        Me.lblMaxEmp.TabIndex = 7
        Me.lblMaxEmp.Text = "N/A"
        Me.lblMaxEmp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLMaxEmp
        '
        Me.lblLMaxEmp.AutoSize = True
        Me.lblLMaxEmp.Location = New System.Drawing.Point(6, 84)
        Me.lblLMaxEmp.Name = "lblLMaxEmp"
        Me.lblLMaxEmp.Size = New System.Drawing.Size(187, 13)
        Me.lblLMaxEmp.TabIndex = 6
        Me.lblLMaxEmp.Text = "Nombre d'employés maximum acheté :"
        Me.lblLMaxEmp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(151, 62)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(244, 13)
        Me.lblDate.TabIndex = 5
        Me.lblDate.Text = "N/A"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLDate
        '
        Me.lblLDate.AutoSize = True
        Me.lblLDate.Location = New System.Drawing.Point(6, 62)
        Me.lblLDate.Name = "lblLDate"
        Me.lblLDate.Size = New System.Drawing.Size(125, 13)
        Me.lblLDate.TabIndex = 4
        Me.lblLDate.Text = "Dernier certificat émis le :"
        Me.lblLDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClientName
        '
        Me.lblClientName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientName.Location = New System.Drawing.Point(151, 40)
        Me.lblClientName.Name = "lblClientName"
        Me.lblClientName.Size = New System.Drawing.Size(244, 13)
        Me.lblClientName.TabIndex = 3
        Me.lblClientName.Text = "N/A"
        Me.lblClientName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLNameClient
        '
        Me.lblLNameClient.AutoSize = True
        Me.lblLNameClient.Location = New System.Drawing.Point(6, 40)
        Me.lblLNameClient.Name = "lblLNameClient"
        Me.lblLNameClient.Size = New System.Drawing.Size(127, 13)
        Me.lblLNameClient.TabIndex = 2
        Me.lblLNameClient.Text = "Nom du client enregistré :"
        Me.lblLNameClient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClientID
        '
        Me.lblClientID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClientID.Location = New System.Drawing.Point(151, 18)
        Me.lblClientID.Name = "lblClientID"
        Me.lblClientID.Size = New System.Drawing.Size(244, 13)
        Me.lblClientID.TabIndex = 1
        Me.lblClientID.Text = "N/A"
        Me.lblClientID.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLClient
        '
        Me.lblLClient.AutoSize = True
        Me.lblLClient.Location = New System.Drawing.Point(6, 18)
        Me.lblLClient.Name = "lblLClient"
        Me.lblLClient.Size = New System.Drawing.Size(93, 13)
        Me.lblLClient.TabIndex = 0
        Me.lblLClient.Text = "Numéro du client :"
        Me.lblLClient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnClose
        '
        Me.btnClose.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnClose.Location = New System.Drawing.Point(423, 412)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(106, 24)
        Me.btnClose.TabIndex = 25
        Me.btnClose.Text = "Fermer"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnDownload
        '
        Me.btnDownload.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDownload.Image = Global.Tempus.My.Resources.ResShared.IconCertificate
        Me.btnDownload.Location = New System.Drawing.Point(125, 412)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(181, 24)
        Me.btnDownload.TabIndex = 26
        Me.btnDownload.Text = "Obtenir un nouveau certificat"
        Me.btnDownload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Tempus.My.Resources.ResShared.imgCertificate
        Me.PictureBox1.Location = New System.Drawing.Point(25, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(70, 71)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblValidatedDate
        '
        Me.lblValidatedDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidatedDate.Location = New System.Drawing.Point(151, 238)
        Me.lblValidatedDate.Name = "lblValidatedDate"
        Me.lblValidatedDate.Size = New System.Drawing.Size(244, 13)
        Me.lblValidatedDate.TabIndex = 22
        Me.lblValidatedDate.Text = "N/A"
        Me.lblValidatedDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 238)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Certificat validé le :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'usrCertificateInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.grpDetails)
        Me.Controls.Add(Me.lblInfoTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "usrCertificateInfo"
        Me.Size = New System.Drawing.Size(543, 449)
        Me.grpDetails.ResumeLayout(False)
        Me.grpDetails.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblInfoTitle As System.Windows.Forms.Label
    Friend WithEvents grpDetails As System.Windows.Forms.GroupBox
    Friend WithEvents lblClientName As System.Windows.Forms.Label
    Friend WithEvents lblLNameClient As System.Windows.Forms.Label
    Friend WithEvents lblClientID As System.Windows.Forms.Label
    Friend WithEvents lblLClient As System.Windows.Forms.Label
    Friend WithEvents lblBank As System.Windows.Forms.Label
    Friend WithEvents lblLbank As System.Windows.Forms.Label
    Friend WithEvents lblProject As System.Windows.Forms.Label
    Friend WithEvents lblLproject As System.Windows.Forms.Label
    Friend WithEvents lblMaxEmp As System.Windows.Forms.Label
    Friend WithEvents lblLMaxEmp As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblLDate As System.Windows.Forms.Label
    Friend WithEvents lblContactus As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents lblEmpCount As System.Windows.Forms.Label
    Friend WithEvents lblLEmpCount As System.Windows.Forms.Label
    Friend WithEvents lblPlanning As System.Windows.Forms.Label
    Friend WithEvents lblLPlanning As System.Windows.Forms.Label
    Friend WithEvents lblFlux As System.Windows.Forms.Label
    Friend WithEvents lbllFlux As System.Windows.Forms.Label
    Friend WithEvents lblAudits As System.Windows.Forms.Label
    Friend WithEvents lblLAudits As System.Windows.Forms.Label
    Friend WithEvents lblValidatedDate As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
