<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrFlowProjectDetails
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
        Me.lblJobNumber = New System.Windows.Forms.Label
        Me.lblOverallProgress = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblJobNumber
        '
        Me.lblJobNumber.BackColor = System.Drawing.Color.Gold
        Me.lblJobNumber.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblJobNumber.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJobNumber.Location = New System.Drawing.Point(0, 0)
        Me.lblJobNumber.Name = "lblJobNumber"
        Me.lblJobNumber.Size = New System.Drawing.Size(210, 14)
        Me.lblJobNumber.TabIndex = 1
        Me.lblJobNumber.Text = "M13-0012"
        '
        'lblOverallProgress
        '
        Me.lblOverallProgress.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lblOverallProgress.BackColor = System.Drawing.Color.LimeGreen
        Me.lblOverallProgress.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOverallProgress.ForeColor = System.Drawing.Color.White
        Me.lblOverallProgress.Location = New System.Drawing.Point(-1, 46)
        Me.lblOverallProgress.Name = "lblOverallProgress"
        Me.lblOverallProgress.Size = New System.Drawing.Size(214, 16)
        Me.lblOverallProgress.TabIndex = 7
        Me.lblOverallProgress.Text = "30%"
        Me.lblOverallProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'usrFlowProjectDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblOverallProgress)
        Me.Controls.Add(Me.lblJobNumber)
        Me.Name = "usrFlowProjectDetails"
        Me.Size = New System.Drawing.Size(210, 62)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblJobNumber As System.Windows.Forms.Label
    Friend WithEvents lblOverallProgress As System.Windows.Forms.Label

End Class
