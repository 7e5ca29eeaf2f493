<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmProdFlow
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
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
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.mnuPans = New System.Windows.Forms.ToolStrip()
		Me.SuspendLayout()
		'
		'mnuPans
		'
		Me.mnuPans.Location = New System.Drawing.Point(0, 0)
		Me.mnuPans.Name = "mnuPans"
		Me.mnuPans.Size = New System.Drawing.Size(817, 25)
		Me.mnuPans.TabIndex = 0
		Me.mnuPans.Text = "ToolStrip1"
		'
		'frmProdFlow
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(817, 514)
		Me.Controls.Add(Me.mnuPans)
		Me.KeyPreview = True
		Me.Name = "frmProdFlow"
		Me.Text = "Production synoptique"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents mnuPans As System.Windows.Forms.ToolStrip

End Class
