<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrProjectAnalyser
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.picTitle = New System.Windows.Forms.PictureBox()
        Me.fraFilter = New System.Windows.Forms.GroupBox()
        Me.LineShape2 = New elrovo.powerpacks.vs.LineShape()
        Me.LineShape1 = New elrovo.powerpacks.vs.LineShape()
        Me.LineShape4 = New elrovo.powerpacks.vs.LineShape()
        Me.btnShowProjects = New System.Windows.Forms.Button()
        Me.cklEmployees = New System.Windows.Forms.CheckedListBox()
        Me.chkFilterEmployees = New System.Windows.Forms.CheckBox()
        Me.chkXAfterSpan = New System.Windows.Forms.CheckBox()
        Me.chkXBeforeSpan = New System.Windows.Forms.CheckBox()
        Me.cklDept = New System.Windows.Forms.CheckedListBox()
        Me.chkFilterDept = New System.Windows.Forms.CheckBox()
        Me.chkFilterTimeSpan = New System.Windows.Forms.CheckBox()
        Me.dtpAnlStart = New System.Windows.Forms.DateTimePicker()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cklProjectType = New System.Windows.Forms.CheckedListBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.chkFilterType = New System.Windows.Forms.CheckBox()
        Me.dtpAnlEnd = New System.Windows.Forms.DateTimePicker()
        Me.fraResults = New System.Windows.Forms.GroupBox()
        Me.dtgTable = New System.Windows.Forms.DataGridView()
        Me.colPaidYN = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colDay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEnd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColProject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnGlobal = New System.Windows.Forms.Button()
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraFilter.SuspendLayout()
        Me.fraResults.SuspendLayout()
        CType(Me.dtgTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTitle
        '
        Me.picTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.picTitle.Image = My.Resources.ResShared.Header
        Me.picTitle.Location = New System.Drawing.Point(0, 0)
        Me.picTitle.Name = "picTitle"
        Me.picTitle.Size = New System.Drawing.Size(845, 68)
        Me.picTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picTitle.TabIndex = 3
        Me.picTitle.TabStop = False
        '
        'fraFilter
        '
        Me.fraFilter.Controls.Add(Me.LineShape2)
        Me.fraFilter.Controls.Add(Me.LineShape1)
        Me.fraFilter.Controls.Add(Me.LineShape4)
        Me.fraFilter.Controls.Add(Me.btnShowProjects)
        Me.fraFilter.Controls.Add(Me.cklEmployees)
        Me.fraFilter.Controls.Add(Me.chkFilterEmployees)
        Me.fraFilter.Controls.Add(Me.chkXAfterSpan)
        Me.fraFilter.Controls.Add(Me.chkXBeforeSpan)
        Me.fraFilter.Controls.Add(Me.cklDept)
        Me.fraFilter.Controls.Add(Me.chkFilterDept)
        Me.fraFilter.Controls.Add(Me.chkFilterTimeSpan)
        Me.fraFilter.Controls.Add(Me.dtpAnlStart)
        Me.fraFilter.Controls.Add(Me.Label37)
        Me.fraFilter.Controls.Add(Me.cklProjectType)
        Me.fraFilter.Controls.Add(Me.Label38)
        Me.fraFilter.Controls.Add(Me.chkFilterType)
        Me.fraFilter.Controls.Add(Me.dtpAnlEnd)
        Me.fraFilter.Location = New System.Drawing.Point(14, 85)
        Me.fraFilter.Name = "fraFilter"
        Me.fraFilter.Size = New System.Drawing.Size(315, 643)
        Me.fraFilter.TabIndex = 29
        Me.fraFilter.TabStop = False
        Me.fraFilter.Text = "Critères de sélection && filtres"
        '
        'LineShape2
        '
        Me.LineShape2.BackColor = System.Drawing.Color.Transparent
        Me.LineShape2.BorderColor = System.Drawing.Color.Black
        Me.LineShape2.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.LineShape2.BorderWidth = 1
        Me.LineShape2.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Straight
        Me.LineShape2.Location = New System.Drawing.Point(18, 384)
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.Size = New System.Drawing.Size(276, 8)
        Me.LineShape2.TabIndex = 34
        Me.LineShape2.X1 = 18
        Me.LineShape2.X2 = 294
        Me.LineShape2.Y1 = 384
        Me.LineShape2.Y2 = 392
        '
        'LineShape1
        '
        Me.LineShape1.BackColor = System.Drawing.Color.Transparent
        Me.LineShape1.BorderColor = System.Drawing.Color.Black
        Me.LineShape1.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.LineShape1.BorderWidth = 1
        Me.LineShape1.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Straight
        Me.LineShape1.Location = New System.Drawing.Point(16, 267)
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.Size = New System.Drawing.Size(276, 8)
        Me.LineShape1.TabIndex = 33
        Me.LineShape1.X1 = 16
        Me.LineShape1.X2 = 292
        Me.LineShape1.Y1 = 267
        Me.LineShape1.Y2 = 275
        '
        'LineShape4
        '
        Me.LineShape4.BackColor = System.Drawing.Color.Transparent
        Me.LineShape4.BorderColor = System.Drawing.Color.Black
        Me.LineShape4.BorderStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.LineShape4.BorderWidth = 1
        Me.LineShape4.ConnectorType = elrovo.powerpacks.vs.LineShape.LineConnectorType.Straight
        Me.LineShape4.Location = New System.Drawing.Point(16, 114)
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.Size = New System.Drawing.Size(276, 8)
        Me.LineShape4.TabIndex = 32
        Me.LineShape4.X1 = 16
        Me.LineShape4.X2 = 292
        Me.LineShape4.Y1 = 114
        Me.LineShape4.Y2 = 122
        '
        'btnShowProjects
        '
        Me.btnShowProjects.ForeColor = System.Drawing.Color.Black
        Me.btnShowProjects.Location = New System.Drawing.Point(184, 592)
        Me.btnShowProjects.Name = "btnShowProjects"
        Me.btnShowProjects.Size = New System.Drawing.Size(110, 27)
        Me.btnShowProjects.TabIndex = 31
        Me.btnShowProjects.Text = "Afficher les projets"
        Me.btnShowProjects.UseVisualStyleBackColor = True
        '
        'cklEmployees
        '
        Me.cklEmployees.CheckOnClick = True
        Me.cklEmployees.Enabled = False
        Me.cklEmployees.ForeColor = System.Drawing.Color.Black
        Me.cklEmployees.FormattingEnabled = True
        Me.cklEmployees.Location = New System.Drawing.Point(62, 421)
        Me.cklEmployees.Name = "cklEmployees"
        Me.cklEmployees.Size = New System.Drawing.Size(194, 154)
        Me.cklEmployees.TabIndex = 30
        '
        'chkFilterEmployees
        '
        Me.chkFilterEmployees.AutoSize = True
        Me.chkFilterEmployees.ForeColor = System.Drawing.Color.Black
        Me.chkFilterEmployees.Location = New System.Drawing.Point(37, 398)
        Me.chkFilterEmployees.Name = "chkFilterEmployees"
        Me.chkFilterEmployees.Size = New System.Drawing.Size(116, 17)
        Me.chkFilterEmployees.TabIndex = 29
        Me.chkFilterEmployees.Text = "Filtrer par employés"
        Me.chkFilterEmployees.UseVisualStyleBackColor = True
        '
        'chkXAfterSpan
        '
        Me.chkXAfterSpan.AutoSize = True
        Me.chkXAfterSpan.ForeColor = System.Drawing.Color.Black
        Me.chkXAfterSpan.Location = New System.Drawing.Point(37, 244)
        Me.chkXAfterSpan.Name = "chkXAfterSpan"
        Me.chkXAfterSpan.Size = New System.Drawing.Size(231, 17)
        Me.chkXAfterSpan.TabIndex = 28
        Me.chkXAfterSpan.Text = "Exclure les projets terminés après la période"
        Me.chkXAfterSpan.UseVisualStyleBackColor = True
        '
        'chkXBeforeSpan
        '
        Me.chkXBeforeSpan.AutoSize = True
        Me.chkXBeforeSpan.ForeColor = System.Drawing.Color.Black
        Me.chkXBeforeSpan.Location = New System.Drawing.Point(37, 222)
        Me.chkXBeforeSpan.Name = "chkXBeforeSpan"
        Me.chkXBeforeSpan.Size = New System.Drawing.Size(274, 17)
        Me.chkXBeforeSpan.TabIndex = 27
        Me.chkXBeforeSpan.Text = "Exclure les projets ayant commencé avant la période"
        Me.chkXBeforeSpan.UseVisualStyleBackColor = True
        '
        'cklDept
        '
        Me.cklDept.CheckOnClick = True
        Me.cklDept.Enabled = False
        Me.cklDept.ForeColor = System.Drawing.Color.Black
        Me.cklDept.FormattingEnabled = True
        Me.cklDept.Location = New System.Drawing.Point(62, 318)
        Me.cklDept.Name = "cklDept"
        Me.cklDept.Size = New System.Drawing.Size(194, 64)
        Me.cklDept.TabIndex = 26
        '
        'chkFilterDept
        '
        Me.chkFilterDept.AutoSize = True
        Me.chkFilterDept.ForeColor = System.Drawing.Color.Black
        Me.chkFilterDept.Location = New System.Drawing.Point(37, 295)
        Me.chkFilterDept.Name = "chkFilterDept"
        Me.chkFilterDept.Size = New System.Drawing.Size(136, 17)
        Me.chkFilterDept.TabIndex = 25
        Me.chkFilterDept.Text = "Filtrer par départements"
        Me.chkFilterDept.UseVisualStyleBackColor = True
        '
        'chkFilterTimeSpan
        '
        Me.chkFilterTimeSpan.AutoSize = True
        Me.chkFilterTimeSpan.ForeColor = System.Drawing.Color.Black
        Me.chkFilterTimeSpan.Location = New System.Drawing.Point(37, 135)
        Me.chkFilterTimeSpan.Name = "chkFilterTimeSpan"
        Me.chkFilterTimeSpan.Size = New System.Drawing.Size(153, 17)
        Me.chkFilterTimeSpan.TabIndex = 24
        Me.chkFilterTimeSpan.Text = "Filtrer par période de travail"
        Me.chkFilterTimeSpan.UseVisualStyleBackColor = True
        '
        'dtpAnlStart
        '
        Me.dtpAnlStart.Enabled = False
        Me.dtpAnlStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAnlStart.Location = New System.Drawing.Point(118, 158)
        Me.dtpAnlStart.Name = "dtpAnlStart"
        Me.dtpAnlStart.Size = New System.Drawing.Size(151, 24)
        Me.dtpAnlStart.TabIndex = 19
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(64, 162)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(55, 18)
        Me.Label37.TabIndex = 20
        Me.Label37.Text = "Début :"
        '
        'cklProjectType
        '
        Me.cklProjectType.CheckOnClick = True
        Me.cklProjectType.Enabled = False
        Me.cklProjectType.ForeColor = System.Drawing.Color.Black
        Me.cklProjectType.FormattingEnabled = True
        Me.cklProjectType.Location = New System.Drawing.Point(62, 44)
        Me.cklProjectType.Name = "cklProjectType"
        Me.cklProjectType.Size = New System.Drawing.Size(179, 64)
        Me.cklProjectType.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(64, 196)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(36, 18)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "Fin :"
        '
        'chkFilterType
        '
        Me.chkFilterType.AutoSize = True
        Me.chkFilterType.ForeColor = System.Drawing.Color.Black
        Me.chkFilterType.Location = New System.Drawing.Point(37, 21)
        Me.chkFilterType.Name = "chkFilterType"
        Me.chkFilterType.Size = New System.Drawing.Size(141, 17)
        Me.chkFilterType.TabIndex = 0
        Me.chkFilterType.Text = "Filtrer par type de projets"
        Me.chkFilterType.UseVisualStyleBackColor = True
        '
        'dtpAnlEnd
        '
        Me.dtpAnlEnd.Enabled = False
        Me.dtpAnlEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpAnlEnd.Location = New System.Drawing.Point(118, 192)
        Me.dtpAnlEnd.Name = "dtpAnlEnd"
        Me.dtpAnlEnd.Size = New System.Drawing.Size(151, 24)
        Me.dtpAnlEnd.TabIndex = 21
        '
        'fraResults
        '
        Me.fraResults.Controls.Add(Me.dtgTable)
        Me.fraResults.Controls.Add(Me.btnGlobal)
        Me.fraResults.Location = New System.Drawing.Point(335, 85)
        Me.fraResults.Name = "fraResults"
        Me.fraResults.Size = New System.Drawing.Size(507, 639)
        Me.fraResults.TabIndex = 30
        Me.fraResults.TabStop = False
        Me.fraResults.Text = "Projets trouvés"
        '
        'dtgTable
        '
        Me.dtgTable.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.dtgTable.AllowUserToAddRows = False
        Me.dtgTable.AllowUserToDeleteRows = False
        Me.dtgTable.AllowUserToOrderColumns = True
        Me.dtgTable.AllowUserToResizeRows = False
        Me.dtgTable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgTable.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPaidYN, Me.colDay, Me.colStart, Me.colEnd, Me.ColProject})
        Me.dtgTable.GridColor = System.Drawing.Color.Black
        Me.dtgTable.Location = New System.Drawing.Point(6, 20)
        Me.dtgTable.Name = "dtgTable"
        Me.dtgTable.ReadOnly = True
        Me.dtgTable.RowHeadersVisible = False
        Me.dtgTable.RowHeadersWidth = 20
        Me.dtgTable.Size = New System.Drawing.Size(482, 555)
        Me.dtgTable.TabIndex = 33
        '
        'colPaidYN
        '
        Me.colPaidYN.HeaderText = "¤"
        Me.colPaidYN.MinimumWidth = 25
        Me.colPaidYN.Name = "colPaidYN"
        Me.colPaidYN.ReadOnly = True
        Me.colPaidYN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colPaidYN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colPaidYN.Width = 25
        '
        'colDay
        '
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        Me.colDay.DefaultCellStyle = DataGridViewCellStyle1
        Me.colDay.HeaderText = "# Contrat"
        Me.colDay.Name = "colDay"
        Me.colDay.ReadOnly = True
        Me.colDay.Width = 75
        '
        'colStart
        '
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.colStart.DefaultCellStyle = DataGridViewCellStyle2
        Me.colStart.HeaderText = "Titre"
        Me.colStart.Name = "colStart"
        Me.colStart.ReadOnly = True
        Me.colStart.Width = 120
        '
        'colEnd
        '
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.colEnd.DefaultCellStyle = DataGridViewCellStyle3
        Me.colEnd.HeaderText = "Début"
        Me.colEnd.Name = "colEnd"
        Me.colEnd.ReadOnly = True
        Me.colEnd.Width = 90
        '
        'ColProject
        '
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.ColProject.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColProject.HeaderText = "Fin"
        Me.ColProject.Name = "ColProject"
        Me.ColProject.ReadOnly = True
        Me.ColProject.Width = 90
        '
        'btnGlobal
        '
        Me.btnGlobal.Enabled = False
        Me.btnGlobal.ForeColor = System.Drawing.Color.Black
        Me.btnGlobal.Location = New System.Drawing.Point(275, 592)
        Me.btnGlobal.Name = "btnGlobal"
        Me.btnGlobal.Size = New System.Drawing.Size(213, 27)
        Me.btnGlobal.TabIndex = 32
        Me.btnGlobal.Text = "Afficher le rapport globale d'analyse"
        Me.btnGlobal.UseVisualStyleBackColor = True
        '
        'usrProjectAnalyser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.Controls.Add(Me.fraResults)
        Me.Controls.Add(Me.fraFilter)
        Me.Controls.Add(Me.picTitle)
        Me.Name = "usrProjectAnalyser"
        Me.Size = New System.Drawing.Size(845, 731)
        CType(Me.picTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraFilter.ResumeLayout(False)
        Me.fraFilter.PerformLayout()
        Me.fraResults.ResumeLayout(False)
        CType(Me.dtgTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picTitle As System.Windows.Forms.PictureBox
    Friend WithEvents fraFilter As System.Windows.Forms.GroupBox
    Friend WithEvents cklProjectType As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkFilterType As System.Windows.Forms.CheckBox
    Friend WithEvents fraResults As System.Windows.Forms.GroupBox
    Friend WithEvents dtpAnlStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents dtpAnlEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkFilterTimeSpan As System.Windows.Forms.CheckBox
    Friend WithEvents cklDept As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkFilterDept As System.Windows.Forms.CheckBox
    Friend WithEvents chkXBeforeSpan As System.Windows.Forms.CheckBox
    Friend WithEvents btnShowProjects As System.Windows.Forms.Button
    Friend WithEvents cklEmployees As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkFilterEmployees As System.Windows.Forms.CheckBox
    Friend WithEvents chkXAfterSpan As System.Windows.Forms.CheckBox
    Friend WithEvents btnGlobal As System.Windows.Forms.Button
    Friend WithEvents dtgTable As System.Windows.Forms.DataGridView
    Friend WithEvents colPaidYN As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colDay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colEnd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColProject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LineShape2 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape1 As elrovo.powerpacks.vs.LineShape
    Friend WithEvents LineShape4 As elrovo.powerpacks.vs.LineShape

End Class
