<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrConverter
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
        Me.pnlHead = New System.Windows.Forms.Panel
        Me.lblHeadConvertMsg = New System.Windows.Forms.Label
        Me.lblConvert = New System.Windows.Forms.Label
        Me.lblOldPath = New System.Windows.Forms.Label
        Me.txtOldPath = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.cklEmployees = New System.Windows.Forms.CheckedListBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTwo = New System.Windows.Forms.Label
        Me.lblOne = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnImportPunch = New System.Windows.Forms.Button
        Me.cklYears = New System.Windows.Forms.CheckedListBox
        Me.btnConvertEmpoyees = New System.Windows.Forms.Button
        Me.lblFoundEmployees = New System.Windows.Forms.Label
        Me.btnEnd = New System.Windows.Forms.Button
        Me.lblWarning = New System.Windows.Forms.Label
        Me.LineShape2 = New elrovo.powerpacks.vs.LineShape
        Me.pnlHead.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHead
        '
        Me.pnlHead.BackColor = System.Drawing.Color.White
        Me.pnlHead.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlHead.Controls.Add(Me.lblHeadConvertMsg)
        Me.pnlHead.Controls.Add(Me.lblConvert)
        Me.pnlHead.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHead.Location = New System.Drawing.Point(0, 0)
        Me.pnlHead.Name = "pnlHead"
        Me.pnlHead.Size = New System.Drawing.Size(579, 81)
        Me.pnlHead.TabIndex = 0
        '
        'lblHeadConvertMsg
        '
        Me.lblHeadConvertMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadConvertMsg.Location = New System.Drawing.Point(22, 31)
        Me.lblHeadConvertMsg.Name = "lblHeadConvertMsg"
        Me.lblHeadConvertMsg.Size = New System.Drawing.Size(442, 34)
        Me.lblHeadConvertMsg.TabIndex = 1
        Me.lblHeadConvertMsg.Text = "Cet utilitaire vous permet de convertir les données des versions antérieures de M" & _
            "aniasoft PunchClock 2005 à 2010 vers Tempus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblConvert
        '
        Me.lblConvert.AutoSize = True
        Me.lblConvert.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConvert.Location = New System.Drawing.Point(10, 4)
        Me.lblConvert.Name = "lblConvert"
        Me.lblConvert.Size = New System.Drawing.Size(241, 23)
        Me.lblConvert.TabIndex = 0
        Me.lblConvert.Text = "Convertisseur de données"
        '
        'lblOldPath
        '
        Me.lblOldPath.Location = New System.Drawing.Point(47, 84)
        Me.lblOldPath.Name = "lblOldPath"
        Me.lblOldPath.Size = New System.Drawing.Size(326, 34)
        Me.lblOldPath.TabIndex = 1
        Me.lblOldPath.Text = "Veuillez sélectionner le chemin complet de la source de donnée de l'ancien système" & _
            " :"
        '
        'txtOldPath
        '
        Me.txtOldPath.Location = New System.Drawing.Point(50, 112)
        Me.txtOldPath.Name = "txtOldPath"
        Me.txtOldPath.Size = New System.Drawing.Size(323, 20)
        Me.txtOldPath.TabIndex = 2
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(379, 108)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(96, 24)
        Me.btnBrowse.TabIndex = 3
        Me.btnBrowse.Text = "Parcourir.."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'cklEmployees
        '
        Me.cklEmployees.FormattingEnabled = True
        Me.cklEmployees.Location = New System.Drawing.Point(50, 25)
        Me.cklEmployees.Name = "cklEmployees"
        Me.cklEmployees.Size = New System.Drawing.Size(366, 154)
        Me.cklEmployees.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblTwo)
        Me.Panel1.Controls.Add(Me.lblOne)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnImportPunch)
        Me.Panel1.Controls.Add(Me.cklYears)
        Me.Panel1.Controls.Add(Me.btnConvertEmpoyees)
        Me.Panel1.Controls.Add(Me.lblFoundEmployees)
        Me.Panel1.Controls.Add(Me.cklEmployees)
        Me.Panel1.Location = New System.Drawing.Point(0, 138)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(554, 333)
        Me.Panel1.TabIndex = 5
        '
        'lblTwo
        '
        Me.lblTwo.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTwo.Location = New System.Drawing.Point(5, 199)
        Me.lblTwo.Name = "lblTwo"
        Me.lblTwo.Size = New System.Drawing.Size(39, 56)
        Me.lblTwo.TabIndex = 11
        Me.lblTwo.Text = "2"
        '
        'lblOne
        '
        Me.lblOne.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOne.Location = New System.Drawing.Point(5, 3)
        Me.lblOne.Name = "lblOne"
        Me.lblOne.Size = New System.Drawing.Size(39, 53)
        Me.lblOne.TabIndex = 10
        Me.lblOne.Text = "1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(47, 199)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(326, 19)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Vous pouvez importer la liste de poinçons"
        '
        'btnImportPunch
        '
        Me.btnImportPunch.Enabled = False
        Me.btnImportPunch.Location = New System.Drawing.Point(422, 290)
        Me.btnImportPunch.Name = "btnImportPunch"
        Me.btnImportPunch.Size = New System.Drawing.Size(129, 40)
        Me.btnImportPunch.TabIndex = 8
        Me.btnImportPunch.Text = "Importer le temps des années sélectionnées"
        Me.btnImportPunch.UseVisualStyleBackColor = True
        '
        'cklYears
        '
        Me.cklYears.FormattingEnabled = True
        Me.cklYears.Location = New System.Drawing.Point(50, 221)
        Me.cklYears.Name = "cklYears"
        Me.cklYears.Size = New System.Drawing.Size(366, 109)
        Me.cklYears.TabIndex = 7
        '
        'btnConvertEmpoyees
        '
        Me.btnConvertEmpoyees.Enabled = False
        Me.btnConvertEmpoyees.Location = New System.Drawing.Point(422, 139)
        Me.btnConvertEmpoyees.Name = "btnConvertEmpoyees"
        Me.btnConvertEmpoyees.Size = New System.Drawing.Size(129, 40)
        Me.btnConvertEmpoyees.TabIndex = 6
        Me.btnConvertEmpoyees.Text = "Importer les employés sélectionnés"
        Me.btnConvertEmpoyees.UseVisualStyleBackColor = True
        '
        'lblFoundEmployees
        '
        Me.lblFoundEmployees.Location = New System.Drawing.Point(47, 3)
        Me.lblFoundEmployees.Name = "lblFoundEmployees"
        Me.lblFoundEmployees.Size = New System.Drawing.Size(326, 19)
        Me.lblFoundEmployees.TabIndex = 5
        Me.lblFoundEmployees.Text = "Vous devez importer la liste d'employés"
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(458, 494)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(96, 24)
        Me.btnEnd.TabIndex = 6
        Me.btnEnd.Text = "Fermer"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.Location = New System.Drawing.Point(47, 494)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(369, 34)
        Me.lblWarning.TabIndex = 7
        Me.lblWarning.Text = "Attention: Vous pouvez exécuter cet opération une seule fois."
        '
        'LineShape2
        '
        Me.LineShape2.BackColor = System.Drawing.Color.Transparent
        Me.LineShape2.BorderColor = System.Drawing.Color.Gray
        Me.LineShape2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.LineShape2.BorderWidth = 1
        Me.LineShape2.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.straight
        Me.LineShape2.Location = New System.Drawing.Point(0, 477)
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.Size = New System.Drawing.Size(600, 8)
        Me.LineShape2.TabIndex = 9
        Me.LineShape2.X1 = 0
        Me.LineShape2.X2 = 600
        Me.LineShape2.Y1 = 477
        Me.LineShape2.Y2 = 485
        '
        'usrConverter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LineShape2)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtOldPath)
        Me.Controls.Add(Me.lblOldPath)
        Me.Controls.Add(Me.pnlHead)
        Me.Name = "usrConverter"
        Me.Size = New System.Drawing.Size(579, 551)
        Me.pnlHead.ResumeLayout(False)
        Me.pnlHead.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlHead As System.Windows.Forms.Panel
    Friend WithEvents lblHeadConvertMsg As System.Windows.Forms.Label
    Friend WithEvents lblConvert As System.Windows.Forms.Label
    Friend WithEvents lblOldPath As System.Windows.Forms.Label
    Friend WithEvents txtOldPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cklEmployees As System.Windows.Forms.CheckedListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnConvertEmpoyees As System.Windows.Forms.Button
    Friend WithEvents lblFoundEmployees As System.Windows.Forms.Label
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnImportPunch As System.Windows.Forms.Button
    Friend WithEvents cklYears As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents lblTwo As System.Windows.Forms.Label
    Friend WithEvents lblOne As System.Windows.Forms.Label
    Friend WithEvents LineShape2 As elrovo.powerpacks.vs.LineShape

End Class
