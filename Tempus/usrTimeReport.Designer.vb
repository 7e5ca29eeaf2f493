<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrTimeReport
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
        Me.lstchkDept = New System.Windows.Forms.CheckedListBox
        Me.lstchkEmployees = New System.Windows.Forms.CheckedListBox
        Me.grpSpan = New System.Windows.Forms.GroupBox
        Me.lblTo = New System.Windows.Forms.Label
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.lblFrom = New System.Windows.Forms.Label
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.optTimeSpan = New System.Windows.Forms.RadioButton
        Me.optCurrentWeek = New System.Windows.Forms.RadioButton
        Me.optLastWeek = New System.Windows.Forms.RadioButton
        Me.grpTSeq = New System.Windows.Forms.GroupBox
        Me.optPaid = New System.Windows.Forms.RadioButton
        Me.optUnpaid = New System.Windows.Forms.RadioButton
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.btnAnalyse = New System.Windows.Forms.Button
        Me.tabList = New System.Windows.Forms.TabControl
        Me.btnPrintAllReports = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optBilledYes = New System.Windows.Forms.RadioButton
        Me.optBilledNo = New System.Windows.Forms.RadioButton
        Me.optBilledBoth = New System.Windows.Forms.RadioButton
        Me.grpCustomers = New System.Windows.Forms.GroupBox
        Me.cklCustomers = New System.Windows.Forms.CheckedListBox
        Me.grpProjects = New System.Windows.Forms.GroupBox
        Me.cklProjects = New System.Windows.Forms.CheckedListBox
        Me.picTitle = New System.Windows.Forms.PictureBox
        Me.btnPrintSummary = New System.Windows.Forms.Button
        Me.btnPrintBudget = New System.Windows.Forms.Button
        Me.grpSpan.SuspendLayout()
        Me.grpTSeq.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grpCustomers.SuspendLayout()
        Me.grpProjects.SuspendLayout()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstchkDept
        '
        Me.lstchkDept.CheckOnClick = True
        Me.lstchkDept.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstchkDept.FormattingEnabled = True
        Me.lstchkDept.Location = New System.Drawing.Point(6, 21)
        Me.lstchkDept.Name = "lstchkDept"
        Me.lstchkDept.Size = New System.Drawing.Size(178, 76)
        Me.lstchkDept.TabIndex = 6
        '
        'lstchkEmployees
        '
        Me.lstchkEmployees.CheckOnClick = True
        Me.lstchkEmployees.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstchkEmployees.FormattingEnabled = True
        Me.lstchkEmployees.Location = New System.Drawing.Point(6, 20)
        Me.lstchkEmployees.Name = "lstchkEmployees"
        Me.lstchkEmployees.Size = New System.Drawing.Size(180, 220)
        Me.lstchkEmployees.TabIndex = 8
        '
        'grpSpan
        '
        Me.grpSpan.Controls.Add(Me.lblTo)
        Me.grpSpan.Controls.Add(Me.dtpTo)
        Me.grpSpan.Controls.Add(Me.lblFrom)
        Me.grpSpan.Controls.Add(Me.dtpFrom)
        Me.grpSpan.Controls.Add(Me.optTimeSpan)
        Me.grpSpan.Controls.Add(Me.optCurrentWeek)
        Me.grpSpan.Controls.Add(Me.optLastWeek)
        Me.grpSpan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSpan.Location = New System.Drawing.Point(18, 58)
        Me.grpSpan.Name = "grpSpan"
        Me.grpSpan.Size = New System.Drawing.Size(460, 142)
        Me.grpSpan.TabIndex = 9
        Me.grpSpan.TabStop = False
        Me.grpSpan.Text = "Période"
        '
        'lblTo
        '
        Me.lblTo.Enabled = False
        Me.lblTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTo.ForeColor = System.Drawing.Color.Black
        Me.lblTo.Location = New System.Drawing.Point(223, 111)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblTo.Size = New System.Drawing.Size(31, 23)
        Me.lblTo.TabIndex = 38
        Me.lblTo.Text = "Au:"
        '
        'dtpTo
        '
        Me.dtpTo.Enabled = False
        Me.dtpTo.Location = New System.Drawing.Point(260, 108)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(174, 22)
        Me.dtpTo.TabIndex = 37
        '
        'lblFrom
        '
        Me.lblFrom.Enabled = False
        Me.lblFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrom.ForeColor = System.Drawing.Color.Black
        Me.lblFrom.Location = New System.Drawing.Point(6, 111)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblFrom.Size = New System.Drawing.Size(31, 23)
        Me.lblFrom.TabIndex = 36
        Me.lblFrom.Text = "Du:"
        '
        'dtpFrom
        '
        Me.dtpFrom.Enabled = False
        Me.dtpFrom.Location = New System.Drawing.Point(43, 108)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(174, 22)
        Me.dtpFrom.TabIndex = 35
        '
        'optTimeSpan
        '
        Me.optTimeSpan.AutoSize = True
        Me.optTimeSpan.ForeColor = System.Drawing.Color.Black
        Me.optTimeSpan.Location = New System.Drawing.Point(6, 76)
        Me.optTimeSpan.Name = "optTimeSpan"
        Me.optTimeSpan.Size = New System.Drawing.Size(132, 18)
        Me.optTimeSpan.TabIndex = 34
        Me.optTimeSpan.Text = "Période spécifique :"
        Me.optTimeSpan.UseVisualStyleBackColor = True
        '
        'optCurrentWeek
        '
        Me.optCurrentWeek.AutoSize = True
        Me.optCurrentWeek.ForeColor = System.Drawing.Color.Black
        Me.optCurrentWeek.Location = New System.Drawing.Point(6, 48)
        Me.optCurrentWeek.Name = "optCurrentWeek"
        Me.optCurrentWeek.Size = New System.Drawing.Size(122, 18)
        Me.optCurrentWeek.TabIndex = 33
        Me.optCurrentWeek.Text = "Semaine en cours"
        Me.optCurrentWeek.UseVisualStyleBackColor = True
        '
        'optLastWeek
        '
        Me.optLastWeek.AutoSize = True
        Me.optLastWeek.Checked = True
        Me.optLastWeek.ForeColor = System.Drawing.Color.Black
        Me.optLastWeek.Location = New System.Drawing.Point(6, 20)
        Me.optLastWeek.Name = "optLastWeek"
        Me.optLastWeek.Size = New System.Drawing.Size(120, 18)
        Me.optLastWeek.TabIndex = 32
        Me.optLastWeek.TabStop = True
        Me.optLastWeek.Text = "Semaine dernière"
        Me.optLastWeek.UseVisualStyleBackColor = True
        '
        'grpTSeq
        '
        Me.grpTSeq.Controls.Add(Me.optPaid)
        Me.grpTSeq.Controls.Add(Me.optUnpaid)
        Me.grpTSeq.Controls.Add(Me.optAll)
        Me.grpTSeq.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTSeq.Location = New System.Drawing.Point(18, 206)
        Me.grpTSeq.Name = "grpTSeq"
        Me.grpTSeq.Size = New System.Drawing.Size(126, 116)
        Me.grpTSeq.TabIndex = 40
        Me.grpTSeq.TabStop = False
        Me.grpTSeq.Text = "Heures Employés"
        '
        'optPaid
        '
        Me.optPaid.AutoSize = True
        Me.optPaid.ForeColor = System.Drawing.Color.Black
        Me.optPaid.Location = New System.Drawing.Point(14, 72)
        Me.optPaid.Name = "optPaid"
        Me.optPaid.Size = New System.Drawing.Size(69, 18)
        Me.optPaid.TabIndex = 37
        Me.optPaid.Text = "Traitées"
        Me.optPaid.UseVisualStyleBackColor = True
        '
        'optUnpaid
        '
        Me.optUnpaid.AutoSize = True
        Me.optUnpaid.Checked = True
        Me.optUnpaid.ForeColor = System.Drawing.Color.Black
        Me.optUnpaid.Location = New System.Drawing.Point(14, 44)
        Me.optUnpaid.Name = "optUnpaid"
        Me.optUnpaid.Size = New System.Drawing.Size(92, 18)
        Me.optUnpaid.TabIndex = 36
        Me.optUnpaid.TabStop = True
        Me.optUnpaid.Text = "Non-traitées"
        Me.optUnpaid.UseVisualStyleBackColor = True
        '
        'optAll
        '
        Me.optAll.AutoSize = True
        Me.optAll.ForeColor = System.Drawing.Color.Black
        Me.optAll.Location = New System.Drawing.Point(14, 16)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(52, 18)
        Me.optAll.TabIndex = 35
        Me.optAll.Text = "Tous"
        Me.optAll.UseVisualStyleBackColor = True
        '
        'btnAnalyse
        '
        Me.btnAnalyse.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnalyse.ForeColor = System.Drawing.Color.Black
        Me.btnAnalyse.Location = New System.Drawing.Point(689, 291)
        Me.btnAnalyse.Name = "btnAnalyse"
        Me.btnAnalyse.Size = New System.Drawing.Size(205, 29)
        Me.btnAnalyse.TabIndex = 39
        Me.btnAnalyse.Text = "Analyser"
        Me.btnAnalyse.UseVisualStyleBackColor = True
        '
        'tabList
        '
        Me.tabList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabList.Location = New System.Drawing.Point(18, 325)
        Me.tabList.Name = "tabList"
        Me.tabList.SelectedIndex = 0
        Me.tabList.Size = New System.Drawing.Size(876, 233)
        Me.tabList.TabIndex = 10
        '
        'btnPrintAllReports
        '
        Me.btnPrintAllReports.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintAllReports.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintAllReports.ForeColor = System.Drawing.Color.Black
        Me.btnPrintAllReports.Location = New System.Drawing.Point(694, 564)
        Me.btnPrintAllReports.Name = "btnPrintAllReports"
        Me.btnPrintAllReports.Size = New System.Drawing.Size(200, 29)
        Me.btnPrintAllReports.TabIndex = 40
        Me.btnPrintAllReports.Text = "Imprimer tous les rapports"
        Me.btnPrintAllReports.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAll)
        Me.GroupBox1.Controls.Add(Me.lstchkEmployees)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(484, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(199, 264)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Employés"
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(133, 243)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(53, 18)
        Me.chkAll.TabIndex = 9
        Me.chkAll.Text = "Tous"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lstchkDept)
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(288, 206)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(190, 116)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Départements"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optBilledYes)
        Me.GroupBox3.Controls.Add(Me.optBilledNo)
        Me.GroupBox3.Controls.Add(Me.optBilledBoth)
        Me.GroupBox3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(152, 206)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(130, 116)
        Me.GroupBox3.TabIndex = 42
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Facturation clients"
        '
        'optBilledYes
        '
        Me.optBilledYes.AutoSize = True
        Me.optBilledYes.ForeColor = System.Drawing.Color.Black
        Me.optBilledYes.Location = New System.Drawing.Point(14, 72)
        Me.optBilledYes.Name = "optBilledYes"
        Me.optBilledYes.Size = New System.Drawing.Size(78, 18)
        Me.optBilledYes.TabIndex = 37
        Me.optBilledYes.Text = "Facturées"
        Me.optBilledYes.UseVisualStyleBackColor = True
        '
        'optBilledNo
        '
        Me.optBilledNo.AutoSize = True
        Me.optBilledNo.Checked = True
        Me.optBilledNo.ForeColor = System.Drawing.Color.Black
        Me.optBilledNo.Location = New System.Drawing.Point(14, 44)
        Me.optBilledNo.Name = "optBilledNo"
        Me.optBilledNo.Size = New System.Drawing.Size(102, 18)
        Me.optBilledNo.TabIndex = 36
        Me.optBilledNo.TabStop = True
        Me.optBilledNo.Text = "Non-facturées"
        Me.optBilledNo.UseVisualStyleBackColor = True
        '
        'optBilledBoth
        '
        Me.optBilledBoth.AutoSize = True
        Me.optBilledBoth.ForeColor = System.Drawing.Color.Black
        Me.optBilledBoth.Location = New System.Drawing.Point(14, 16)
        Me.optBilledBoth.Name = "optBilledBoth"
        Me.optBilledBoth.Size = New System.Drawing.Size(52, 18)
        Me.optBilledBoth.TabIndex = 35
        Me.optBilledBoth.Text = "Tous"
        Me.optBilledBoth.UseVisualStyleBackColor = True
        '
        'grpCustomers
        '
        Me.grpCustomers.Controls.Add(Me.cklCustomers)
        Me.grpCustomers.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCustomers.Location = New System.Drawing.Point(689, 58)
        Me.grpCustomers.Name = "grpCustomers"
        Me.grpCustomers.Size = New System.Drawing.Size(211, 102)
        Me.grpCustomers.TabIndex = 42
        Me.grpCustomers.TabStop = False
        Me.grpCustomers.Text = "Clients"
        '
        'cklCustomers
        '
        Me.cklCustomers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cklCustomers.CheckOnClick = True
        Me.cklCustomers.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cklCustomers.FormattingEnabled = True
        Me.cklCustomers.Location = New System.Drawing.Point(15, 20)
        Me.cklCustomers.Name = "cklCustomers"
        Me.cklCustomers.Size = New System.Drawing.Size(190, 76)
        Me.cklCustomers.TabIndex = 6
        '
        'grpProjects
        '
        Me.grpProjects.Controls.Add(Me.cklProjects)
        Me.grpProjects.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpProjects.Location = New System.Drawing.Point(689, 166)
        Me.grpProjects.Name = "grpProjects"
        Me.grpProjects.Size = New System.Drawing.Size(211, 119)
        Me.grpProjects.TabIndex = 43
        Me.grpProjects.TabStop = False
        Me.grpProjects.Text = "Projets"
        '
        'cklProjects
        '
        Me.cklProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cklProjects.CheckOnClick = True
        Me.cklProjects.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cklProjects.FormattingEnabled = True
        Me.cklProjects.Location = New System.Drawing.Point(15, 20)
        Me.cklProjects.Name = "cklProjects"
        Me.cklProjects.Size = New System.Drawing.Size(190, 94)
        Me.cklProjects.TabIndex = 6
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(906, 52)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 2
        Me.picTitle.TabStop = False
        '
        'btnPrintSummary
        '
        Me.btnPrintSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintSummary.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintSummary.ForeColor = System.Drawing.Color.Black
        Me.btnPrintSummary.Location = New System.Drawing.Point(452, 564)
        Me.btnPrintSummary.Name = "btnPrintSummary"
        Me.btnPrintSummary.Size = New System.Drawing.Size(236, 29)
        Me.btnPrintSummary.TabIndex = 44
        Me.btnPrintSummary.Text = "Imprimer le sommaire condensé"
        Me.btnPrintSummary.UseVisualStyleBackColor = True
        '
        'btnPrintBudget
        '
        Me.btnPrintBudget.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintBudget.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintBudget.ForeColor = System.Drawing.Color.Black
        Me.btnPrintBudget.Location = New System.Drawing.Point(210, 564)
        Me.btnPrintBudget.Name = "btnPrintBudget"
        Me.btnPrintBudget.Size = New System.Drawing.Size(236, 29)
        Me.btnPrintBudget.TabIndex = 45
        Me.btnPrintBudget.Text = "Imprimer le rapport Budgetaire"
        Me.btnPrintBudget.UseVisualStyleBackColor = True
        '
        'usrTimeReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.btnPrintBudget)
        Me.Controls.Add(Me.btnPrintSummary)
        Me.Controls.Add(Me.grpProjects)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.grpCustomers)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpTSeq)
        Me.Controls.Add(Me.btnAnalyse)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnPrintAllReports)
        Me.Controls.Add(Me.tabList)
        Me.Controls.Add(Me.grpSpan)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrTimeReport"
        Me.Size = New System.Drawing.Size(906, 605)
        Me.grpSpan.ResumeLayout(False)
        Me.grpSpan.PerformLayout()
        Me.grpTSeq.ResumeLayout(False)
        Me.grpTSeq.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.grpCustomers.ResumeLayout(False)
        Me.grpProjects.ResumeLayout(False)
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents lstchkDept As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstchkEmployees As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpSpan As System.Windows.Forms.GroupBox
    Friend WithEvents optTimeSpan As System.Windows.Forms.RadioButton
    Friend WithEvents optCurrentWeek As System.Windows.Forms.RadioButton
    Friend WithEvents optLastWeek As System.Windows.Forms.RadioButton
    Friend WithEvents lblTo As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblFrom As System.Windows.Forms.Label
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnAnalyse As System.Windows.Forms.Button
    Friend WithEvents tabList As System.Windows.Forms.TabControl
    Friend WithEvents grpTSeq As System.Windows.Forms.GroupBox
    Friend WithEvents optPaid As System.Windows.Forms.RadioButton
    Friend WithEvents optUnpaid As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents btnPrintAllReports As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optBilledYes As System.Windows.Forms.RadioButton
    Friend WithEvents optBilledNo As System.Windows.Forms.RadioButton
    Friend WithEvents optBilledBoth As System.Windows.Forms.RadioButton
    Friend WithEvents grpCustomers As System.Windows.Forms.GroupBox
    Friend WithEvents cklCustomers As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpProjects As System.Windows.Forms.GroupBox
    Friend WithEvents cklProjects As System.Windows.Forms.CheckedListBox
    Friend WithEvents btnPrintSummary As System.Windows.Forms.Button
    Friend WithEvents btnPrintBudget As System.Windows.Forms.Button

End Class
