<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrFlowSectionProperties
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
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblTerminal = New System.Windows.Forms.Label
        Me.cboTerminals = New System.Windows.Forms.ComboBox
        Me.lstDefaults = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstTypeSection = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(150, 183)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(77, 23)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblTerminal
        '
        Me.lblTerminal.AutoSize = True
        Me.lblTerminal.Location = New System.Drawing.Point(2, 48)
        Me.lblTerminal.Name = "lblTerminal"
        Me.lblTerminal.Size = New System.Drawing.Size(90, 13)
        Me.lblTerminal.TabIndex = 4
        Me.lblTerminal.Text = "Forcer le terminal:"
        '
        'cboTerminals
        '
        Me.cboTerminals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTerminals.FormattingEnabled = True
        Me.cboTerminals.Location = New System.Drawing.Point(97, 45)
        Me.cboTerminals.Name = "cboTerminals"
        Me.cboTerminals.Size = New System.Drawing.Size(130, 21)
        Me.cboTerminals.TabIndex = 3
        '
        'lstDefaults
        '
        Me.lstDefaults.FormattingEnabled = True
        Me.lstDefaults.Location = New System.Drawing.Point(97, 69)
        Me.lstDefaults.Name = "lstDefaults"
        Me.lstDefaults.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstDefaults.Size = New System.Drawing.Size(130, 108)
        Me.lstDefaults.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 45)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Nomenclature des projets dérivés :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Type de section:"
        '
        'lstTypeSection
        '
        Me.lstTypeSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstTypeSection.FormattingEnabled = True
        Me.lstTypeSection.Location = New System.Drawing.Point(97, 21)
        Me.lstTypeSection.Name = "lstTypeSection"
        Me.lstTypeSection.Size = New System.Drawing.Size(130, 21)
        Me.lstTypeSection.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SteelBlue
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(230, 18)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Propriétés de l'élément"
        '
        'usrFlowSectionProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstTypeSection)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstDefaults)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblTerminal)
        Me.Controls.Add(Me.cboTerminals)
        Me.Name = "usrFlowSectionProperties"
        Me.Size = New System.Drawing.Size(230, 211)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblTerminal As System.Windows.Forms.Label
    Friend WithEvents cboTerminals As System.Windows.Forms.ComboBox
    Friend WithEvents lstDefaults As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstTypeSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
