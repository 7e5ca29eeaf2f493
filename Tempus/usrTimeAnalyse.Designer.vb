<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrTimeAnalyse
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.grpDetails = New System.Windows.Forms.GroupBox
        Me.lblTimeTotal = New System.Windows.Forms.Label
        Me.lblTTotal = New System.Windows.Forms.Label
        Me.lblTimeHoliday = New System.Windows.Forms.Label
        Me.lblTimeBank = New System.Windows.Forms.Label
        Me.lblTimeComp = New System.Windows.Forms.Label
        Me.lblTPause = New System.Windows.Forms.Label
        Me.lblTBank = New System.Windows.Forms.Label
        Me.lblTComp = New System.Windows.Forms.Label
        Me.btnPrintReport = New System.Windows.Forms.Button
        Me.btnActivityReport = New System.Windows.Forms.Button
        Me.dtgTable = New System.Windows.Forms.DataGridView
        Me.colDay = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colStart = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEnd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTime = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColProject = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDetails = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPaidYN = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colBilledYN = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colCustomer = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCorr = New System.Windows.Forms.DataGridViewLinkColumn
        Me.grpMore = New System.Windows.Forms.GroupBox
        Me.txtDetails = New System.Windows.Forms.TextBox
        Me.tabReports = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblWarning = New System.Windows.Forms.Label
        Me.lblSimpleReport = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnPrintActivityReport = New System.Windows.Forms.Button
        Me.lblActivityReport = New System.Windows.Forms.Label
        Me.grpDetails.SuspendLayout()
        CType(Me.dtgTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpMore.SuspendLayout()
        Me.tabReports.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDetails
        '
        Me.grpDetails.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.grpDetails.Controls.Add(Me.lblTimeTotal)
        Me.grpDetails.Controls.Add(Me.lblTTotal)
        Me.grpDetails.Controls.Add(Me.lblTimeHoliday)
        Me.grpDetails.Controls.Add(Me.lblTimeBank)
        Me.grpDetails.Controls.Add(Me.lblTimeComp)
        Me.grpDetails.Controls.Add(Me.lblTPause)
        Me.grpDetails.Controls.Add(Me.lblTBank)
        Me.grpDetails.Controls.Add(Me.lblTComp)
        Me.grpDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDetails.Location = New System.Drawing.Point(5, 252)
        Me.grpDetails.Margin = New System.Windows.Forms.Padding(0)
        Me.grpDetails.Name = "grpDetails"
        Me.grpDetails.Padding = New System.Windows.Forms.Padding(0)
        Me.grpDetails.Size = New System.Drawing.Size(277, 141)
        Me.grpDetails.TabIndex = 1
        Me.grpDetails.TabStop = False
        Me.grpDetails.Text = "Données"
        '
        'lblTimeTotal
        '
        Me.lblTimeTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeTotal.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblTimeTotal.Location = New System.Drawing.Point(183, 91)
        Me.lblTimeTotal.Name = "lblTimeTotal"
        Me.lblTimeTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTimeTotal.Size = New System.Drawing.Size(91, 23)
        Me.lblTimeTotal.TabIndex = 15
        Me.lblTimeTotal.Text = ":00"
        Me.lblTimeTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTTotal
        '
        Me.lblTTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTTotal.ForeColor = System.Drawing.Color.Black
        Me.lblTTotal.Location = New System.Drawing.Point(10, 91)
        Me.lblTTotal.Name = "lblTTotal"
        Me.lblTTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTTotal.Size = New System.Drawing.Size(171, 23)
        Me.lblTTotal.TabIndex = 14
        Me.lblTTotal.Text = "Temps total :"
        Me.lblTTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTimeHoliday
        '
        Me.lblTimeHoliday.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeHoliday.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblTimeHoliday.Location = New System.Drawing.Point(183, 45)
        Me.lblTimeHoliday.Name = "lblTimeHoliday"
        Me.lblTimeHoliday.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTimeHoliday.Size = New System.Drawing.Size(87, 23)
        Me.lblTimeHoliday.TabIndex = 13
        Me.lblTimeHoliday.Text = ":00"
        Me.lblTimeHoliday.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTimeBank
        '
        Me.lblTimeBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeBank.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblTimeBank.Location = New System.Drawing.Point(183, 68)
        Me.lblTimeBank.Name = "lblTimeBank"
        Me.lblTimeBank.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTimeBank.Size = New System.Drawing.Size(91, 23)
        Me.lblTimeBank.TabIndex = 12
        Me.lblTimeBank.Text = ":00"
        Me.lblTimeBank.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTimeComp
        '
        Me.lblTimeComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeComp.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblTimeComp.Location = New System.Drawing.Point(183, 22)
        Me.lblTimeComp.Name = "lblTimeComp"
        Me.lblTimeComp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTimeComp.Size = New System.Drawing.Size(91, 23)
        Me.lblTimeComp.TabIndex = 11
        Me.lblTimeComp.Text = ":00"
        Me.lblTimeComp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTPause
        '
        Me.lblTPause.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTPause.ForeColor = System.Drawing.Color.Black
        Me.lblTPause.Location = New System.Drawing.Point(10, 45)
        Me.lblTPause.Name = "lblTPause"
        Me.lblTPause.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTPause.Size = New System.Drawing.Size(171, 23)
        Me.lblTPause.TabIndex = 10
        Me.lblTPause.Text = "Temps férié :"
        Me.lblTPause.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTBank
        '
        Me.lblTBank.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTBank.ForeColor = System.Drawing.Color.Black
        Me.lblTBank.Location = New System.Drawing.Point(10, 68)
        Me.lblTBank.Name = "lblTBank"
        Me.lblTBank.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTBank.Size = New System.Drawing.Size(168, 23)
        Me.lblTBank.TabIndex = 9
        Me.lblTBank.Text = "Temps en banque :"
        Me.lblTBank.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTComp
        '
        Me.lblTComp.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTComp.ForeColor = System.Drawing.Color.Black
        Me.lblTComp.Location = New System.Drawing.Point(10, 22)
        Me.lblTComp.Name = "lblTComp"
        Me.lblTComp.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTComp.Size = New System.Drawing.Size(168, 23)
        Me.lblTComp.TabIndex = 8
        Me.lblTComp.Text = "Temps compilé :"
        Me.lblTComp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPrintReport
        '
        Me.btnPrintReport.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnPrintReport.ForeColor = System.Drawing.Color.Black
        Me.btnPrintReport.Location = New System.Drawing.Point(49, 47)
        Me.btnPrintReport.Name = "btnPrintReport"
        Me.btnPrintReport.Size = New System.Drawing.Size(167, 26)
        Me.btnPrintReport.TabIndex = 27
        Me.btnPrintReport.Text = "Imprimer le rapport"
        Me.btnPrintReport.UseVisualStyleBackColor = True
        '
        'btnActivityReport
        '
        Me.btnActivityReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnActivityReport.ForeColor = System.Drawing.Color.Black
        Me.btnActivityReport.Location = New System.Drawing.Point(89, 48)
        Me.btnActivityReport.Name = "btnActivityReport"
        Me.btnActivityReport.Size = New System.Drawing.Size(152, 26)
        Me.btnActivityReport.TabIndex = 25
        Me.btnActivityReport.Text = "Afficher le rapport"
        Me.btnActivityReport.UseVisualStyleBackColor = True
        '
        'dtgTable
        '
        Me.dtgTable.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dtgTable.AllowUserToAddRows = False
        Me.dtgTable.AllowUserToDeleteRows = False
        Me.dtgTable.AllowUserToOrderColumns = True
        Me.dtgTable.AllowUserToResizeRows = False
        Me.dtgTable.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtgTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDay, Me.colStart, Me.colEnd, Me.colTime, Me.ColProject, Me.colDetails, Me.colPaidYN, Me.colBilledYN, Me.colCustomer, Me.colCorr})
        Me.dtgTable.GridColor = System.Drawing.Color.Black
        Me.dtgTable.Location = New System.Drawing.Point(5, 3)
        Me.dtgTable.Name = "dtgTable"
        Me.dtgTable.ReadOnly = True
        Me.dtgTable.Size = New System.Drawing.Size(781, 246)
        Me.dtgTable.TabIndex = 0
        '
        'colDay
        '
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.colDay.DefaultCellStyle = DataGridViewCellStyle1
        Me.colDay.HeaderText = "Jour"
        Me.colDay.Name = "colDay"
        Me.colDay.ReadOnly = True
        Me.colDay.Width = 70
        '
        'colStart
        '
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.colStart.DefaultCellStyle = DataGridViewCellStyle2
        Me.colStart.HeaderText = "Début"
        Me.colStart.Name = "colStart"
        Me.colStart.ReadOnly = True
        Me.colStart.Width = 120
        '
        'colEnd
        '
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.colEnd.DefaultCellStyle = DataGridViewCellStyle3
        Me.colEnd.HeaderText = "Fin"
        Me.colEnd.Name = "colEnd"
        Me.colEnd.ReadOnly = True
        Me.colEnd.Width = 120
        '
        'colTime
        '
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.colTime.DefaultCellStyle = DataGridViewCellStyle4
        Me.colTime.HeaderText = "Temps"
        Me.colTime.Name = "colTime"
        Me.colTime.ReadOnly = True
        Me.colTime.Width = 60
        '
        'ColProject
        '
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        Me.ColProject.DefaultCellStyle = DataGridViewCellStyle5
        Me.ColProject.HeaderText = "Projet"
        Me.ColProject.Name = "ColProject"
        Me.ColProject.ReadOnly = True
        Me.ColProject.Width = 80
        '
        'colDetails
        '
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        Me.colDetails.DefaultCellStyle = DataGridViewCellStyle6
        Me.colDetails.HeaderText = "Détails"
        Me.colDetails.Name = "colDetails"
        Me.colDetails.ReadOnly = True
        Me.colDetails.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colDetails.Width = 150
        '
        'colPaidYN
        '
        Me.colPaidYN.HeaderText = "Traité"
        Me.colPaidYN.Name = "colPaidYN"
        Me.colPaidYN.ReadOnly = True
        Me.colPaidYN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPaidYN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colPaidYN.Width = 40
        '
        'colBilledYN
        '
        Me.colBilledYN.HeaderText = "Facturé"
        Me.colBilledYN.Name = "colBilledYN"
        Me.colBilledYN.ReadOnly = True
        Me.colBilledYN.Width = 60
        '
        'colCustomer
        '
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        Me.colCustomer.DefaultCellStyle = DataGridViewCellStyle7
        Me.colCustomer.HeaderText = "Client"
        Me.colCustomer.Name = "colCustomer"
        Me.colCustomer.ReadOnly = True
        Me.colCustomer.Width = 75
        '
        'colCorr
        '
        Me.colCorr.HeaderText = "Correction"
        Me.colCorr.Name = "colCorr"
        Me.colCorr.ReadOnly = True
        Me.colCorr.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCorr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colCorr.Width = 75
        '
        'grpMore
        '
        Me.grpMore.Controls.Add(Me.txtDetails)
        Me.grpMore.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMore.Location = New System.Drawing.Point(285, 252)
        Me.grpMore.Name = "grpMore"
        Me.grpMore.Size = New System.Drawing.Size(228, 141)
        Me.grpMore.TabIndex = 3
        Me.grpMore.TabStop = False
        Me.grpMore.Text = "Détails"
        '
        'txtDetails
        '
        Me.txtDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetails.Location = New System.Drawing.Point(8, 18)
        Me.txtDetails.Multiline = True
        Me.txtDetails.Name = "txtDetails"
        Me.txtDetails.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetails.Size = New System.Drawing.Size(214, 116)
        Me.txtDetails.TabIndex = 0
        Me.txtDetails.WordWrap = False
        '
        'tabReports
        '
        Me.tabReports.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabReports.Controls.Add(Me.TabPage1)
        Me.tabReports.Controls.Add(Me.TabPage2)
        Me.tabReports.Location = New System.Drawing.Point(519, 255)
        Me.tabReports.Name = "tabReports"
        Me.tabReports.SelectedIndex = 0
        Me.tabReports.Size = New System.Drawing.Size(267, 138)
        Me.tabReports.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblWarning)
        Me.TabPage1.Controls.Add(Me.lblSimpleReport)
        Me.TabPage1.Controls.Add(Me.btnPrintReport)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(259, 112)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Rapport simple (Paie)"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.lblWarning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblWarning.Location = New System.Drawing.Point(9, 76)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(247, 36)
        Me.lblWarning.TabIndex = 29
        '
        'lblSimpleReport
        '
        Me.lblSimpleReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSimpleReport.Location = New System.Drawing.Point(6, 3)
        Me.lblSimpleReport.Name = "lblSimpleReport"
        Me.lblSimpleReport.Size = New System.Drawing.Size(251, 40)
        Me.lblSimpleReport.TabIndex = 28
        Me.lblSimpleReport.Text = "Pour imprimer le rapport de temps de l'employé, cliquez sur ce bouton. Vous aurez " & _
            "aussi l'option de de classer les heures comme était traitées"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnPrintActivityReport)
        Me.TabPage2.Controls.Add(Me.lblActivityReport)
        Me.TabPage2.Controls.Add(Me.btnActivityReport)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(259, 112)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Rapport d'activités (Facturation)"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnPrintActivityReport
        '
        Me.btnPrintActivityReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintActivityReport.ForeColor = System.Drawing.Color.Black
        Me.btnPrintActivityReport.Location = New System.Drawing.Point(89, 80)
        Me.btnPrintActivityReport.Name = "btnPrintActivityReport"
        Me.btnPrintActivityReport.Size = New System.Drawing.Size(152, 26)
        Me.btnPrintActivityReport.TabIndex = 31
        Me.btnPrintActivityReport.Text = "Imprimer le rapport"
        Me.btnPrintActivityReport.UseVisualStyleBackColor = True
        '
        'lblActivityReport
        '
        Me.lblActivityReport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblActivityReport.ForeColor = System.Drawing.Color.Black
        Me.lblActivityReport.Location = New System.Drawing.Point(6, 3)
        Me.lblActivityReport.Name = "lblActivityReport"
        Me.lblActivityReport.Size = New System.Drawing.Size(260, 42)
        Me.lblActivityReport.TabIndex = 29
        Me.lblActivityReport.Text = "Les projets seront inclus dans le rapport d'activités. Vous pouvez utiliser le te" & _
            "mps dans ce rapport pour fins de facturation."
        '
        'usrTimeAnalyse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.tabReports)
        Me.Controls.Add(Me.grpMore)
        Me.Controls.Add(Me.dtgTable)
        Me.Controls.Add(Me.grpDetails)
        Me.Name = "usrTimeAnalyse"
        Me.Size = New System.Drawing.Size(789, 414)
        Me.grpDetails.ResumeLayout(False)
        CType(Me.dtgTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpMore.ResumeLayout(False)
        Me.grpMore.PerformLayout()
        Me.tabReports.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTPause As System.Windows.Forms.Label
    Friend WithEvents lblTBank As System.Windows.Forms.Label
    Friend WithEvents lblTComp As System.Windows.Forms.Label
    Friend WithEvents lblTimeHoliday As System.Windows.Forms.Label
    Friend WithEvents lblTimeBank As System.Windows.Forms.Label
    Friend WithEvents lblTimeComp As System.Windows.Forms.Label
    Friend WithEvents lblTimeTotal As System.Windows.Forms.Label
    Friend WithEvents lblTTotal As System.Windows.Forms.Label
    Friend WithEvents btnPrintReport As System.Windows.Forms.Button
    Friend WithEvents btnActivityReport As System.Windows.Forms.Button
    Friend WithEvents dtgTable As System.Windows.Forms.DataGridView
    Private WithEvents grpDetails As System.Windows.Forms.GroupBox
    Friend WithEvents grpMore As System.Windows.Forms.GroupBox
    Friend WithEvents txtDetails As System.Windows.Forms.TextBox
    Friend WithEvents tabReports As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblSimpleReport As System.Windows.Forms.Label
    Friend WithEvents lblActivityReport As System.Windows.Forms.Label
    Friend WithEvents btnPrintActivityReport As System.Windows.Forms.Button
    Friend WithEvents colDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColProject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colPaidYN As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colBilledYN As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colCustomer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colCorr As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents lblWarning As System.Windows.Forms.Label

End Class
