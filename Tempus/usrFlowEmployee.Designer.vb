<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrFlowEmployee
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
        Me.components = New System.ComponentModel.Container()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblBadgeNum = New System.Windows.Forms.Label()
        Me.lblEmployeeName = New System.Windows.Forms.Label()
        Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1.ErrorImage = My.Resources.ResShared.EmployeeMan16
        Me.PictureBox1.Image = My.Resources.ResShared.EmployeeMan16
        Me.PictureBox1.InitialImage = My.Resources.ResShared.EmployeeMan16
        Me.PictureBox1.Location = New System.Drawing.Point(9, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblBadgeNum
        '
        Me.lblBadgeNum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBadgeNum.BackColor = System.Drawing.Color.MidnightBlue
        Me.lblBadgeNum.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBadgeNum.ForeColor = System.Drawing.Color.White
        Me.lblBadgeNum.Location = New System.Drawing.Point(0, 16)
        Me.lblBadgeNum.Name = "lblBadgeNum"
        Me.lblBadgeNum.Size = New System.Drawing.Size(35, 13)
        Me.lblBadgeNum.TabIndex = 2
        Me.lblBadgeNum.Text = "10001"
        Me.lblBadgeNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblEmployeeName
        '
        Me.lblEmployeeName.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblEmployeeName.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployeeName.Location = New System.Drawing.Point(0, 31)
        Me.lblEmployeeName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblEmployeeName.Name = "lblEmployeeName"
        Me.lblEmployeeName.Size = New System.Drawing.Size(35, 24)
        Me.lblEmployeeName.TabIndex = 3
        Me.lblEmployeeName.Text = "Sam Sample"
        Me.lblEmployeeName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrStart
        '
        Me.tmrStart.Interval = 600
        '
        'usrFlowEmployee
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SkyBlue
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.lblEmployeeName)
        Me.Controls.Add(Me.lblBadgeNum)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "usrFlowEmployee"
        Me.Size = New System.Drawing.Size(35, 55)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblBadgeNum As System.Windows.Forms.Label
    Friend WithEvents lblEmployeeName As System.Windows.Forms.Label
    Friend WithEvents tmrStart As System.Windows.Forms.Timer

End Class
