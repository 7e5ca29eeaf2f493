<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrProductionFlow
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(usrProductionFlow))
        Me.xyShaper = New System.Windows.Forms.Label()
        Me.xyMover = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnuPans = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstRun = New System.Windows.Forms.ToolStripButton()
        Me.tstSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddTerminal = New System.Windows.Forms.ToolStripButton()
        Me.AddSection = New System.Windows.Forms.ToolStripButton()
        Me.AddWall = New System.Windows.Forms.ToolStripButton()
        Me.AddDesk = New System.Windows.Forms.ToolStripButton()
        Me.AddPath = New System.Windows.Forms.ToolStripButton()
        Me.addLabel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.addMetalDesk = New System.Windows.Forms.ToolStripButton()
        Me.tmrSync = New System.Windows.Forms.Timer(Me.components)
        Me.tstColor = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NoirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlancToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xyShaper
        '
        Me.xyShaper.BackColor = System.Drawing.SystemColors.Highlight
        Me.xyShaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xyShaper.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.xyShaper.Location = New System.Drawing.Point(549, 341)
        Me.xyShaper.Name = "xyShaper"
        Me.xyShaper.Size = New System.Drawing.Size(10, 10)
        Me.xyShaper.TabIndex = 3
        Me.xyShaper.Text = "  "
        '
        'xyMover
        '
        Me.xyMover.BackColor = System.Drawing.SystemColors.Highlight
        Me.xyMover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xyMover.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.xyMover.Location = New System.Drawing.Point(287, 279)
        Me.xyMover.Name = "xyMover"
        Me.xyMover.Size = New System.Drawing.Size(10, 10)
        Me.xyMover.TabIndex = 6
        Me.xyMover.Text = "  "
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPans, Me.tstRun, Me.tstSave, Me.ToolStripSeparator2, Me.Delete, Me.ToolStripSeparator3, Me.tstColor, Me.AddTerminal, Me.AddSection, Me.AddWall, Me.AddDesk, Me.AddPath, Me.addLabel, Me.ToolStripSeparator1, Me.addMetalDesk})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1003, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnuPans
        '
        Me.mnuPans.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DdToolStripMenuItem})
        Me.mnuPans.Image = My.Resources.ResShared.ProjectIcon16Off
        Me.mnuPans.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuPans.Name = "mnuPans"
        Me.mnuPans.Size = New System.Drawing.Size(74, 22)
        Me.mnuPans.Text = "[Aucun]"
        '
        'DdToolStripMenuItem
        '
        Me.DdToolStripMenuItem.Name = "DdToolStripMenuItem"
        Me.DdToolStripMenuItem.Size = New System.Drawing.Size(97, 22)
        Me.DdToolStripMenuItem.Text = "dd"
        '
        'tstRun
        '
        Me.tstRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tstRun.Image = My.Resources.ResShared.imgRun
        Me.tstRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstRun.Name = "tstRun"
        Me.tstRun.Size = New System.Drawing.Size(23, 22)
        Me.tstRun.Text = "ToolStripButton1"
        '
        'tstSave
        '
        Me.tstSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tstSave.Image = My.Resources.ResShared.IconSave
        Me.tstSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstSave.Name = "tstSave"
        Me.tstSave.Size = New System.Drawing.Size(23, 22)
        Me.tstSave.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'Delete
        '
        Me.Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Delete.Image = My.Resources.ResShared.IconClose
        Me.Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(23, 22)
        Me.Delete.Text = "Supprimer"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'AddTerminal
        '
        Me.AddTerminal.Image = My.Resources.ResShared.IconCal
        Me.AddTerminal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddTerminal.Name = "AddTerminal"
        Me.AddTerminal.Size = New System.Drawing.Size(143, 22)
        Me.AddTerminal.Text = "Ajouter Station d'acceuil"
        '
        'AddSection
        '
        Me.AddSection.Image = My.Resources.ResShared.iconSection
        Me.AddSection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddSection.Name = "AddSection"
        Me.AddSection.Size = New System.Drawing.Size(121, 22)
        Me.AddSection.Text = "Ajouter une section"
        '
        'AddWall
        '
        Me.AddWall.Image = CType(resources.GetObject("AddWall.Image"), System.Drawing.Image)
        Me.AddWall.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddWall.Name = "AddWall"
        Me.AddWall.Size = New System.Drawing.Size(84, 22)
        Me.AddWall.Text = "Ajouter mur"
        '
        'AddDesk
        '
        Me.AddDesk.Image = CType(resources.GetObject("AddDesk.Image"), System.Drawing.Image)
        Me.AddDesk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddDesk.Name = "AddDesk"
        Me.AddDesk.Size = New System.Drawing.Size(100, 22)
        Me.AddDesk.Text = "Ajouter meuble"
        '
        'AddPath
        '
        Me.AddPath.Image = CType(resources.GetObject("AddPath.Image"), System.Drawing.Image)
        Me.AddPath.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AddPath.Name = "AddPath"
        Me.AddPath.Size = New System.Drawing.Size(114, 22)
        Me.AddPath.Text = "Ajouter circulation"
        '
        'addLabel
        '
        Me.addLabel.Image = CType(resources.GetObject("addLabel.Image"), System.Drawing.Image)
        Me.addLabel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.addLabel.Name = "addLabel"
        Me.addLabel.Size = New System.Drawing.Size(110, 22)
        Me.addLabel.Text = "Ajouter étiquette"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'addMetalDesk
        '
        Me.addMetalDesk.Image = CType(resources.GetObject("addMetalDesk.Image"), System.Drawing.Image)
        Me.addMetalDesk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.addMetalDesk.Name = "addMetalDesk"
        Me.addMetalDesk.Size = New System.Drawing.Size(92, 22)
        Me.addMetalDesk.Text = "Ajouter Table"
        '
        'tmrSync
        '
        Me.tmrSync.Interval = 2000
        '
        'tstColor
        '
        Me.tstColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tstColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoirToolStripMenuItem, Me.BlancToolStripMenuItem})
        Me.tstColor.Image = CType(resources.GetObject("tstColor.Image"), System.Drawing.Image)
        Me.tstColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tstColor.Name = "tstColor"
        Me.tstColor.Size = New System.Drawing.Size(44, 22)
        Me.tstColor.Text = "Fond"
        '
        'NoirToolStripMenuItem
        '
        Me.NoirToolStripMenuItem.CheckOnClick = True
        Me.NoirToolStripMenuItem.Name = "NoirToolStripMenuItem"
        Me.NoirToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NoirToolStripMenuItem.Text = "Noir"
        '
        'BlancToolStripMenuItem
        '
        Me.BlancToolStripMenuItem.Checked = True
        Me.BlancToolStripMenuItem.CheckOnClick = True
        Me.BlancToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BlancToolStripMenuItem.Name = "BlancToolStripMenuItem"
        Me.BlancToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BlancToolStripMenuItem.Text = "Blanc"
        '
        'usrProductionFlow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.ResShared.ImgGrid
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.xyMover)
        Me.Controls.Add(Me.xyShaper)
        Me.Name = "usrProductionFlow"
        Me.Size = New System.Drawing.Size(1003, 451)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xyShaper As System.Windows.Forms.Label
    Friend WithEvents xyMover As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents AddTerminal As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddSection As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddWall As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddDesk As System.Windows.Forms.ToolStripButton
    Friend WithEvents AddPath As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuPans As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addLabel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmrSync As System.Windows.Forms.Timer
    Friend WithEvents tstRun As System.Windows.Forms.ToolStripButton
    Friend WithEvents addMetalDesk As System.Windows.Forms.ToolStripButton
    Friend WithEvents tstColor As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NoirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlancToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
