Partial Class frmManager
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManager))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FichierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DéconnexionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.AuditsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConversionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmployésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GestionDesEmployésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ActifsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InactifsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.AfficherLesMatriculesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AfficherLeNomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.GérerLesEmployésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.AjouterUnEmployéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DésactiverUnEmployéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimerMatriculeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.GestionDesBanquesDheuresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.GestionDesHorairesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TempsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RapportsDeTempsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RapportsDétaillésToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.AfficherHMIMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.RapportParProjetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CorrectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AffichageDesProjetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsProjectActive = New System.Windows.Forms.ToolStripMenuItem
        Me.tsProjectInactive = New System.Windows.Forms.ToolStripMenuItem
        Me.tsProjectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.tsShowProjectNumber = New System.Windows.Forms.ToolStripMenuItem
        Me.tsShowProjectTitle = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.AnnéeEnCoursToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnnéeDernièreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProjetsTousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.AvancementGlobalDesProjetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.NouveauProjetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DésactiverUnProjetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClonerUnProjetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TempsDeProjetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnalyserPlusieursProjetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuditsDesProjetsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.BonsDeTravailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimerLeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimerLeBTCompletExploséToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GestionDesClientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RessourcesHumainesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GestionDesHorairesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GestionDesPériodesDeTravailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimerLhoraireGlobalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.JournalDesCorrectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProdFlow = New System.Windows.Forms.ToolStripMenuItem
        Me.DdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SystèmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFindRFID = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FichierDaideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InformationSurMonCertificatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ObtenirUnNouveauCertificatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.SupportTechniqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ÀProposDePunchClockTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tstStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tstProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.tsRegistrationInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.tstConnectionStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.layBase = New System.Windows.Forms.TableLayoutPanel
        Me.tstContainer = New System.Windows.Forms.ToolStripContainer
        Me.picCloseTab = New System.Windows.Forms.PictureBox
        Me.imgCloseProperties = New System.Windows.Forms.PictureBox
        Me.lblElementsTitle = New System.Windows.Forms.Label
        Me.layToolbox = New System.Windows.Forms.FlowLayoutPanel
        Me.btnTitleEmployee = New System.Windows.Forms.Button
        Me.ContextMenuUser = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tstUIShowEmployees = New System.Windows.Forms.ToolStripMenuItem
        Me.tstUIShowProjects = New System.Windows.Forms.ToolStripMenuItem
        Me.pnlToolBoxEmployees = New System.Windows.Forms.Panel
        Me.btnTitleProject = New System.Windows.Forms.Button
        Me.pnlToolBoxProjects = New System.Windows.Forms.Panel
        Me.btnTitleCustomers = New System.Windows.Forms.Button
        Me.pnlToolboxCustomers = New System.Windows.Forms.Panel
        Me.lblLayToolboxTip = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tabInstances = New System.Windows.Forms.TabControl
        Me.ContextMenuEmployee = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GérerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuPunchOut = New System.Windows.Forms.ToolStripMenuItem
        Me.tssPunchOut = New System.Windows.Forms.ToolStripSeparator
        Me.ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GérerLesHorairesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GérerLesBanqueDheuresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuditsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.InscrireDuTempsManuelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CorrectionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuProject = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OuvrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnalyserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ÉtatDavancementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.ImprimerLeBTSimpleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClonerDupliquerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AuditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ComplétéToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LivréToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DésactiverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuCustomers = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GérerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImprimerUneÉtiquetteDenvoiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RapportDactivitésFacturationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SemaineEnCoursToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SemaineDernièreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoisEnCoursToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoisDernierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tmrRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tstContainer.ContentPanel.SuspendLayout()
        Me.tstContainer.TopToolStripPanel.SuspendLayout()
        Me.tstContainer.SuspendLayout()
        CType(Me.picCloseTab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCloseProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.layToolbox.SuspendLayout()
        Me.ContextMenuUser.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuEmployee.SuspendLayout()
        Me.ContextMenuProject.SuspendLayout()
        Me.ContextMenuCustomers.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichierToolStripMenuItem, Me.EmployésToolStripMenuItem, Me.TempsToolStripMenuItem, Me.ProjetsToolStripMenuItem, Me.ClientsToolStripMenuItem, Me.RessourcesHumainesToolStripMenuItem, Me.mnuProdFlow, Me.SystèmeToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(1278, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FichierToolStripMenuItem
        '
        Me.FichierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DéconnexionToolStripMenuItem, Me.ToolStripSeparator11, Me.AuditsToolStripMenuItem, Me.ConversionToolStripMenuItem, Me.ToolStripSeparator9, Me.mnuPrint, Me.ToolStripSeparator23, Me.QuitterToolStripMenuItem})
        Me.FichierToolStripMenuItem.Name = "FichierToolStripMenuItem"
        Me.FichierToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.FichierToolStripMenuItem.Text = "Fichier"
        '
        'DéconnexionToolStripMenuItem
        '
        Me.DéconnexionToolStripMenuItem.Image = My.Resources.ResShared.IconDisconnect
        Me.DéconnexionToolStripMenuItem.Name = "DéconnexionToolStripMenuItem"
        Me.DéconnexionToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.DéconnexionToolStripMenuItem.Text = "Déconnexion"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(144, 6)
        '
        'AuditsToolStripMenuItem
        '
        Me.AuditsToolStripMenuItem.Enabled = False
        Me.AuditsToolStripMenuItem.Name = "AuditsToolStripMenuItem"
        Me.AuditsToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.AuditsToolStripMenuItem.Text = "Audits"
        '
        'ConversionToolStripMenuItem
        '
        Me.ConversionToolStripMenuItem.Name = "ConversionToolStripMenuItem"
        Me.ConversionToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ConversionToolStripMenuItem.Text = "Conversion"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(144, 6)
        '
        'mnuPrint
        '
        Me.mnuPrint.Image = My.Resources.ResShared.imgPrintSmall
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(147, 22)
        Me.mnuPrint.Text = "Imprimer.."
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(144, 6)
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.QuitterToolStripMenuItem.Text = "Quitter"
        '
        'EmployésToolStripMenuItem
        '
        Me.EmployésToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GestionDesEmployésToolStripMenuItem, Me.ToolStripSeparator4, Me.GérerLesEmployésToolStripMenuItem, Me.ToolStripSeparator10, Me.AjouterUnEmployéToolStripMenuItem, Me.DésactiverUnEmployéToolStripMenuItem, Me.ImprimerMatriculeToolStripMenuItem, Me.ToolStripSeparator3, Me.GestionDesBanquesDheuresToolStripMenuItem, Me.ToolStripSeparator6, Me.GestionDesHorairesToolStripMenuItem1})
        Me.EmployésToolStripMenuItem.Name = "EmployésToolStripMenuItem"
        Me.EmployésToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.EmployésToolStripMenuItem.Text = "Employés"
        '
        'GestionDesEmployésToolStripMenuItem
        '
        Me.GestionDesEmployésToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActifsToolStripMenuItem, Me.InactifsToolStripMenuItem, Me.TousToolStripMenuItem, Me.ToolStripSeparator5, Me.AfficherLesMatriculesToolStripMenuItem, Me.AfficherLeNomToolStripMenuItem})
        Me.GestionDesEmployésToolStripMenuItem.Name = "GestionDesEmployésToolStripMenuItem"
        Me.GestionDesEmployésToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.GestionDesEmployésToolStripMenuItem.Text = "Affichage des employés"
        '
        'ActifsToolStripMenuItem
        '
        Me.ActifsToolStripMenuItem.Checked = True
        Me.ActifsToolStripMenuItem.CheckOnClick = True
        Me.ActifsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ActifsToolStripMenuItem.Name = "ActifsToolStripMenuItem"
        Me.ActifsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ActifsToolStripMenuItem.Text = "Actifs"
        '
        'InactifsToolStripMenuItem
        '
        Me.InactifsToolStripMenuItem.CheckOnClick = True
        Me.InactifsToolStripMenuItem.Name = "InactifsToolStripMenuItem"
        Me.InactifsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.InactifsToolStripMenuItem.Text = "Inactifs"
        '
        'TousToolStripMenuItem
        '
        Me.TousToolStripMenuItem.CheckOnClick = True
        Me.TousToolStripMenuItem.Name = "TousToolStripMenuItem"
        Me.TousToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TousToolStripMenuItem.Text = "Tous"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(193, 6)
        '
        'AfficherLesMatriculesToolStripMenuItem
        '
        Me.AfficherLesMatriculesToolStripMenuItem.Name = "AfficherLesMatriculesToolStripMenuItem"
        Me.AfficherLesMatriculesToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.AfficherLesMatriculesToolStripMenuItem.Text = "Afficher le # Matricules"
        '
        'AfficherLeNomToolStripMenuItem
        '
        Me.AfficherLeNomToolStripMenuItem.Checked = True
        Me.AfficherLeNomToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AfficherLeNomToolStripMenuItem.Name = "AfficherLeNomToolStripMenuItem"
        Me.AfficherLeNomToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.AfficherLeNomToolStripMenuItem.Text = "Afficher le Nom"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(226, 6)
        '
        'GérerLesEmployésToolStripMenuItem
        '
        Me.GérerLesEmployésToolStripMenuItem.Name = "GérerLesEmployésToolStripMenuItem"
        Me.GérerLesEmployésToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.GérerLesEmployésToolStripMenuItem.Text = "Gérer les employés"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(226, 6)
        '
        'AjouterUnEmployéToolStripMenuItem
        '
        Me.AjouterUnEmployéToolStripMenuItem.Image = My.Resources.ResShared.IconAddEmployee
        Me.AjouterUnEmployéToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.AjouterUnEmployéToolStripMenuItem.Name = "AjouterUnEmployéToolStripMenuItem"
        Me.AjouterUnEmployéToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.AjouterUnEmployéToolStripMenuItem.Text = "Ajouter un employé"
        '
        'DésactiverUnEmployéToolStripMenuItem
        '
        Me.DésactiverUnEmployéToolStripMenuItem.Image = My.Resources.ResShared.EmployeeMan16Inactive
        Me.DésactiverUnEmployéToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.DésactiverUnEmployéToolStripMenuItem.Name = "DésactiverUnEmployéToolStripMenuItem"
        Me.DésactiverUnEmployéToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.DésactiverUnEmployéToolStripMenuItem.Text = "Désactiver un employé"
        '
        'ImprimerMatriculeToolStripMenuItem
        '
        Me.ImprimerMatriculeToolStripMenuItem.Image = My.Resources.ResShared.IconBadge
        Me.ImprimerMatriculeToolStripMenuItem.Name = "ImprimerMatriculeToolStripMenuItem"
        Me.ImprimerMatriculeToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.ImprimerMatriculeToolStripMenuItem.Text = "Imprimer matricule"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(226, 6)
        '
        'GestionDesBanquesDheuresToolStripMenuItem
        '
        Me.GestionDesBanquesDheuresToolStripMenuItem.Image = My.Resources.ResShared.IconTimebank
        Me.GestionDesBanquesDheuresToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.GestionDesBanquesDheuresToolStripMenuItem.Name = "GestionDesBanquesDheuresToolStripMenuItem"
        Me.GestionDesBanquesDheuresToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.GestionDesBanquesDheuresToolStripMenuItem.Text = "Gestion des banques d'heures"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(226, 6)
        '
        'GestionDesHorairesToolStripMenuItem1
        '
        Me.GestionDesHorairesToolStripMenuItem1.Image = My.Resources.ResShared.IconSchedule
        Me.GestionDesHorairesToolStripMenuItem1.Name = "GestionDesHorairesToolStripMenuItem1"
        Me.GestionDesHorairesToolStripMenuItem1.Size = New System.Drawing.Size(229, 22)
        Me.GestionDesHorairesToolStripMenuItem1.Text = "Gestion des horaires"
        '
        'TempsToolStripMenuItem
        '
        Me.TempsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RapportsDeTempsToolStripMenuItem, Me.RapportsDétaillésToolStripMenuItem, Me.ToolStripSeparator1, Me.AfficherHMIMenuItem, Me.ToolStripSeparator12, Me.RapportParProjetsToolStripMenuItem, Me.CorrectionsToolStripMenuItem, Me.ToolStripSeparator7, Me.ToolStripMenuItem3})
        Me.TempsToolStripMenuItem.Name = "TempsToolStripMenuItem"
        Me.TempsToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.TempsToolStripMenuItem.Text = "Temps"
        '
        'RapportsDeTempsToolStripMenuItem
        '
        Me.RapportsDeTempsToolStripMenuItem.Image = My.Resources.ResShared.IconReport
        Me.RapportsDeTempsToolStripMenuItem.Name = "RapportsDeTempsToolStripMenuItem"
        Me.RapportsDeTempsToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.RapportsDeTempsToolStripMenuItem.Text = "Rapports de temps"
        '
        'RapportsDétaillésToolStripMenuItem
        '
        Me.RapportsDétaillésToolStripMenuItem.Name = "RapportsDétaillésToolStripMenuItem"
        Me.RapportsDétaillésToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.RapportsDétaillésToolStripMenuItem.Text = "Rapports détaillés"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(230, 6)
        '
        'AfficherHMIMenuItem
        '
        Me.AfficherHMIMenuItem.Image = My.Resources.ResShared.IconHmi
        Me.AfficherHMIMenuItem.Name = "AfficherHMIMenuItem"
        Me.AfficherHMIMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.AfficherHMIMenuItem.Text = "Afficher l'application Client HMI"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(230, 6)
        '
        'RapportParProjetsToolStripMenuItem
        '
        Me.RapportParProjetsToolStripMenuItem.Name = "RapportParProjetsToolStripMenuItem"
        Me.RapportParProjetsToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.RapportParProjetsToolStripMenuItem.Text = "Rapport par projets"
        '
        'CorrectionsToolStripMenuItem
        '
        Me.CorrectionsToolStripMenuItem.Image = My.Resources.ResShared.iconCorrection
        Me.CorrectionsToolStripMenuItem.Name = "CorrectionsToolStripMenuItem"
        Me.CorrectionsToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.CorrectionsToolStripMenuItem.Text = "Corrections"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(230, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.ResShared.IconManualTime
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(233, 22)
        Me.ToolStripMenuItem3.Text = "Inscription manuelle de temps"
        '
        'ProjetsToolStripMenuItem
        '
        Me.ProjetsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffichageDesProjetsToolStripMenuItem, Me.ToolStripSeparator14, Me.AvancementGlobalDesProjetsToolStripMenuItem, Me.ToolStripSeparator22, Me.NouveauProjetToolStripMenuItem, Me.DésactiverUnProjetToolStripMenuItem, Me.ClonerUnProjetToolStripMenuItem, Me.ToolStripSeparator2, Me.TempsDeProjetsToolStripMenuItem, Me.AnalyserPlusieursProjetsToolStripMenuItem, Me.AuditsDesProjetsToolStripMenuItem, Me.ToolStripSeparator13, Me.BonsDeTravailToolStripMenuItem})
        Me.ProjetsToolStripMenuItem.Name = "ProjetsToolStripMenuItem"
        Me.ProjetsToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ProjetsToolStripMenuItem.Text = "Projets"
        '
        'AffichageDesProjetsToolStripMenuItem
        '
        Me.AffichageDesProjetsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsProjectActive, Me.tsProjectInactive, Me.tsProjectAll, Me.ToolStripSeparator15, Me.tsShowProjectNumber, Me.tsShowProjectTitle, Me.ToolStripSeparator16, Me.AnnéeEnCoursToolStripMenuItem, Me.AnnéeDernièreToolStripMenuItem, Me.ProjetsTousToolStripMenuItem})
        Me.AffichageDesProjetsToolStripMenuItem.Name = "AffichageDesProjetsToolStripMenuItem"
        Me.AffichageDesProjetsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AffichageDesProjetsToolStripMenuItem.Text = "Affichage des projets"
        '
        'tsProjectActive
        '
        Me.tsProjectActive.Checked = True
        Me.tsProjectActive.CheckOnClick = True
        Me.tsProjectActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsProjectActive.Name = "tsProjectActive"
        Me.tsProjectActive.Size = New System.Drawing.Size(204, 22)
        Me.tsProjectActive.Text = "Actifs"
        '
        'tsProjectInactive
        '
        Me.tsProjectInactive.Name = "tsProjectInactive"
        Me.tsProjectInactive.Size = New System.Drawing.Size(204, 22)
        Me.tsProjectInactive.Text = "InActifs"
        '
        'tsProjectAll
        '
        Me.tsProjectAll.Name = "tsProjectAll"
        Me.tsProjectAll.Size = New System.Drawing.Size(204, 22)
        Me.tsProjectAll.Text = "Tous"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(201, 6)
        '
        'tsShowProjectNumber
        '
        Me.tsShowProjectNumber.Checked = True
        Me.tsShowProjectNumber.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsShowProjectNumber.Name = "tsShowProjectNumber"
        Me.tsShowProjectNumber.Size = New System.Drawing.Size(204, 22)
        Me.tsShowProjectNumber.Text = "Afficher le # de projet"
        '
        'tsShowProjectTitle
        '
        Me.tsShowProjectTitle.Checked = True
        Me.tsShowProjectTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsShowProjectTitle.Name = "tsShowProjectTitle"
        Me.tsShowProjectTitle.Size = New System.Drawing.Size(204, 22)
        Me.tsShowProjectTitle.Text = "Afficher le titre du projet"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(201, 6)
        '
        'AnnéeEnCoursToolStripMenuItem
        '
        Me.AnnéeEnCoursToolStripMenuItem.Name = "AnnéeEnCoursToolStripMenuItem"
        Me.AnnéeEnCoursToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AnnéeEnCoursToolStripMenuItem.Text = "Année en cours"
        '
        'AnnéeDernièreToolStripMenuItem
        '
        Me.AnnéeDernièreToolStripMenuItem.Name = "AnnéeDernièreToolStripMenuItem"
        Me.AnnéeDernièreToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.AnnéeDernièreToolStripMenuItem.Text = "Année dernière"
        '
        'ProjetsTousToolStripMenuItem
        '
        Me.ProjetsTousToolStripMenuItem.Checked = True
        Me.ProjetsTousToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ProjetsTousToolStripMenuItem.Name = "ProjetsTousToolStripMenuItem"
        Me.ProjetsTousToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ProjetsTousToolStripMenuItem.Text = "Tous"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(210, 6)
        '
        'AvancementGlobalDesProjetsToolStripMenuItem
        '
        Me.AvancementGlobalDesProjetsToolStripMenuItem.Image = My.Resources.ResShared.IconProgress
        Me.AvancementGlobalDesProjetsToolStripMenuItem.Name = "AvancementGlobalDesProjetsToolStripMenuItem"
        Me.AvancementGlobalDesProjetsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AvancementGlobalDesProjetsToolStripMenuItem.Text = "Suivi de production globale"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(210, 6)
        '
        'NouveauProjetToolStripMenuItem
        '
        Me.NouveauProjetToolStripMenuItem.Image = My.Resources.ResShared.IconAddProject
        Me.NouveauProjetToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.NouveauProjetToolStripMenuItem.Name = "NouveauProjetToolStripMenuItem"
        Me.NouveauProjetToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.NouveauProjetToolStripMenuItem.Text = "Nouveau Projet"
        '
        'DésactiverUnProjetToolStripMenuItem
        '
        Me.DésactiverUnProjetToolStripMenuItem.Image = My.Resources.ResShared.ProjectIcon16Off
        Me.DésactiverUnProjetToolStripMenuItem.Name = "DésactiverUnProjetToolStripMenuItem"
        Me.DésactiverUnProjetToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.DésactiverUnProjetToolStripMenuItem.Text = "Désactiver un projet"
        '
        'ClonerUnProjetToolStripMenuItem
        '
        Me.ClonerUnProjetToolStripMenuItem.Image = My.Resources.ResShared.IconClone
        Me.ClonerUnProjetToolStripMenuItem.Name = "ClonerUnProjetToolStripMenuItem"
        Me.ClonerUnProjetToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ClonerUnProjetToolStripMenuItem.Text = "Cloner un projet"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(210, 6)
        '
        'TempsDeProjetsToolStripMenuItem
        '
        Me.TempsDeProjetsToolStripMenuItem.Image = My.Resources.ResShared.IconProject
        Me.TempsDeProjetsToolStripMenuItem.Name = "TempsDeProjetsToolStripMenuItem"
        Me.TempsDeProjetsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.TempsDeProjetsToolStripMenuItem.Text = "Temps de projets"
        '
        'AnalyserPlusieursProjetsToolStripMenuItem
        '
        Me.AnalyserPlusieursProjetsToolStripMenuItem.Image = My.Resources.ResShared.IconProjects
        Me.AnalyserPlusieursProjetsToolStripMenuItem.Name = "AnalyserPlusieursProjetsToolStripMenuItem"
        Me.AnalyserPlusieursProjetsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AnalyserPlusieursProjetsToolStripMenuItem.Text = "Analyser plusieurs projets"
        '
        'AuditsDesProjetsToolStripMenuItem
        '
        Me.AuditsDesProjetsToolStripMenuItem.Enabled = False
        Me.AuditsDesProjetsToolStripMenuItem.Name = "AuditsDesProjetsToolStripMenuItem"
        Me.AuditsDesProjetsToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.AuditsDesProjetsToolStripMenuItem.Text = "Audits des projets"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(210, 6)
        '
        'BonsDeTravailToolStripMenuItem
        '
        Me.BonsDeTravailToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimerLeToolStripMenuItem, Me.ImprimerLeBTCompletExploséToolStripMenuItem})
        Me.BonsDeTravailToolStripMenuItem.Image = My.Resources.ResShared.IconBT
        Me.BonsDeTravailToolStripMenuItem.Name = "BonsDeTravailToolStripMenuItem"
        Me.BonsDeTravailToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.BonsDeTravailToolStripMenuItem.Text = "Bons de travail"
        '
        'ImprimerLeToolStripMenuItem
        '
        Me.ImprimerLeToolStripMenuItem.Image = My.Resources.ResShared.imgPrintSmall
        Me.ImprimerLeToolStripMenuItem.Name = "ImprimerLeToolStripMenuItem"
        Me.ImprimerLeToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ImprimerLeToolStripMenuItem.Text = "Imprimer le BT Simple"
        '
        'ImprimerLeBTCompletExploséToolStripMenuItem
        '
        Me.ImprimerLeBTCompletExploséToolStripMenuItem.Image = My.Resources.ResShared.IconPrintLarge
        Me.ImprimerLeBTCompletExploséToolStripMenuItem.Name = "ImprimerLeBTCompletExploséToolStripMenuItem"
        Me.ImprimerLeBTCompletExploséToolStripMenuItem.Size = New System.Drawing.Size(243, 22)
        Me.ImprimerLeBTCompletExploséToolStripMenuItem.Text = "Imprimer le BT Complet (Explosé)"
        '
        'ClientsToolStripMenuItem
        '
        Me.ClientsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GestionDesClientsToolStripMenuItem})
        Me.ClientsToolStripMenuItem.Name = "ClientsToolStripMenuItem"
        Me.ClientsToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.ClientsToolStripMenuItem.Text = "Clients"
        '
        'GestionDesClientsToolStripMenuItem
        '
        Me.GestionDesClientsToolStripMenuItem.Image = My.Resources.ResShared.CustomerIcon16Act
        Me.GestionDesClientsToolStripMenuItem.Name = "GestionDesClientsToolStripMenuItem"
        Me.GestionDesClientsToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.GestionDesClientsToolStripMenuItem.Text = "Gestion des clients"
        '
        'RessourcesHumainesToolStripMenuItem
        '
        Me.RessourcesHumainesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GestionDesHorairesToolStripMenuItem, Me.GestionDesPériodesDeTravailToolStripMenuItem, Me.ImprimerLhoraireGlobalToolStripMenuItem, Me.ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem, Me.ToolStripSeparator24, Me.JournalDesCorrectionsToolStripMenuItem})
        Me.RessourcesHumainesToolStripMenuItem.Name = "RessourcesHumainesToolStripMenuItem"
        Me.RessourcesHumainesToolStripMenuItem.Size = New System.Drawing.Size(122, 20)
        Me.RessourcesHumainesToolStripMenuItem.Text = "Ressources humaines"
        '
        'GestionDesHorairesToolStripMenuItem
        '
        Me.GestionDesHorairesToolStripMenuItem.Image = My.Resources.ResShared.IconSchedule
        Me.GestionDesHorairesToolStripMenuItem.Name = "GestionDesHorairesToolStripMenuItem"
        Me.GestionDesHorairesToolStripMenuItem.Size = New System.Drawing.Size(317, 22)
        Me.GestionDesHorairesToolStripMenuItem.Text = "Gestion des horaires"
        '
        'GestionDesPériodesDeTravailToolStripMenuItem
        '
        Me.GestionDesPériodesDeTravailToolStripMenuItem.Enabled = False
        Me.GestionDesPériodesDeTravailToolStripMenuItem.Name = "GestionDesPériodesDeTravailToolStripMenuItem"
        Me.GestionDesPériodesDeTravailToolStripMenuItem.Size = New System.Drawing.Size(317, 22)
        Me.GestionDesPériodesDeTravailToolStripMenuItem.Text = "Gestion des périodes de travail"
        '
        'ImprimerLhoraireGlobalToolStripMenuItem
        '
        Me.ImprimerLhoraireGlobalToolStripMenuItem.Image = My.Resources.ResShared.IconScheduleThisWeek
        Me.ImprimerLhoraireGlobalToolStripMenuItem.Name = "ImprimerLhoraireGlobalToolStripMenuItem"
        Me.ImprimerLhoraireGlobalToolStripMenuItem.Size = New System.Drawing.Size(317, 22)
        Me.ImprimerLhoraireGlobalToolStripMenuItem.Text = "Imprimer l'horaire global de cette semaine"
        '
        'ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem
        '
        Me.ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem.Image = My.Resources.ResShared.IconScheduleNextWeek
        Me.ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem.Name = "ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem"
        Me.ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem.Size = New System.Drawing.Size(317, 22)
        Me.ImprimerLhoraireGlobalDeLaSemaineProchaineToolStripMenuItem.Text = "Imprimer l'horaire global de la semaine prochaine"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(314, 6)
        '
        'JournalDesCorrectionsToolStripMenuItem
        '
        Me.JournalDesCorrectionsToolStripMenuItem.Image = My.Resources.ResShared.imgCorrLog
        Me.JournalDesCorrectionsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.JournalDesCorrectionsToolStripMenuItem.Name = "JournalDesCorrectionsToolStripMenuItem"
        Me.JournalDesCorrectionsToolStripMenuItem.Size = New System.Drawing.Size(317, 22)
        Me.JournalDesCorrectionsToolStripMenuItem.Text = "Journal des corrections"
        '
        'mnuProdFlow
        '
        Me.mnuProdFlow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DdToolStripMenuItem})
        Me.mnuProdFlow.Enabled = False
        Me.mnuProdFlow.Name = "mnuProdFlow"
        Me.mnuProdFlow.Size = New System.Drawing.Size(126, 20)
        Me.mnuProdFlow.Text = "Production synoptique"
        '
        'DdToolStripMenuItem
        '
        Me.DdToolStripMenuItem.Name = "DdToolStripMenuItem"
        Me.DdToolStripMenuItem.Size = New System.Drawing.Size(95, 22)
        Me.DdToolStripMenuItem.Text = "{}"
        '
        'SystèmeToolStripMenuItem
        '
        Me.SystèmeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConfigurationToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripSeparator20, Me.mnuFindRFID})
        Me.SystèmeToolStripMenuItem.Name = "SystèmeToolStripMenuItem"
        Me.SystèmeToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.SystèmeToolStripMenuItem.Text = "Système"
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.Image = My.Resources.ResShared.IconSettings
        Me.ConfigurationToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.ResShared.imgUpdate
        Me.ToolStripMenuItem2.ImageTransparentColor = System.Drawing.Color.White
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(204, 22)
        Me.ToolStripMenuItem2.Text = "Mise à jour"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(201, 6)
        '
        'mnuFindRFID
        '
        Me.mnuFindRFID.Image = My.Resources.ResShared.IconRFID
        Me.mnuFindRFID.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuFindRFID.Name = "mnuFindRFID"
        Me.mnuFindRFID.Size = New System.Drawing.Size(204, 22)
        Me.mnuFindRFID.Text = "Rechercher une clé RFID"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichierDaideToolStripMenuItem, Me.InformationSurMonCertificatToolStripMenuItem, Me.ObtenirUnNouveauCertificatToolStripMenuItem, Me.ToolStripSeparator8, Me.SupportTechniqueToolStripMenuItem, Me.ÀProposDePunchClockTimeToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'FichierDaideToolStripMenuItem
        '
        Me.FichierDaideToolStripMenuItem.Image = My.Resources.ResShared.IconHelp
        Me.FichierDaideToolStripMenuItem.Name = "FichierDaideToolStripMenuItem"
        Me.FichierDaideToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.FichierDaideToolStripMenuItem.Text = "Fichier d'aide"
        '
        'InformationSurMonCertificatToolStripMenuItem
        '
        Me.InformationSurMonCertificatToolStripMenuItem.Image = My.Resources.ResShared.IconCertificateInfo
        Me.InformationSurMonCertificatToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.InformationSurMonCertificatToolStripMenuItem.Name = "InformationSurMonCertificatToolStripMenuItem"
        Me.InformationSurMonCertificatToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.InformationSurMonCertificatToolStripMenuItem.Text = "Informations sur mon Certificat"
        '
        'ObtenirUnNouveauCertificatToolStripMenuItem
        '
        Me.ObtenirUnNouveauCertificatToolStripMenuItem.Image = My.Resources.ResShared.IconCertificate
        Me.ObtenirUnNouveauCertificatToolStripMenuItem.Name = "ObtenirUnNouveauCertificatToolStripMenuItem"
        Me.ObtenirUnNouveauCertificatToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ObtenirUnNouveauCertificatToolStripMenuItem.Text = "Obtenir un nouveau Certificat"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(231, 6)
        '
        'SupportTechniqueToolStripMenuItem
        '
        Me.SupportTechniqueToolStripMenuItem.Name = "SupportTechniqueToolStripMenuItem"
        Me.SupportTechniqueToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.SupportTechniqueToolStripMenuItem.Text = "Support technique"
        '
        'ÀProposDePunchClockTimeToolStripMenuItem
        '
        Me.ÀProposDePunchClockTimeToolStripMenuItem.Name = "ÀProposDePunchClockTimeToolStripMenuItem"
        Me.ÀProposDePunchClockTimeToolStripMenuItem.Size = New System.Drawing.Size(234, 22)
        Me.ÀProposDePunchClockTimeToolStripMenuItem.Text = "À propos de Elrovo Tempus"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstStatus, Me.tstProgress, Me.tsRegistrationInfo, Me.tstConnectionStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 708)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1278, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tstStatus
        '
        Me.tstStatus.AutoSize = False
        Me.tstStatus.Name = "tstStatus"
        Me.tstStatus.Size = New System.Drawing.Size(350, 17)
        Me.tstStatus.Text = "Prêt"
        Me.tstStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tstProgress
        '
        Me.tstProgress.Name = "tstProgress"
        Me.tstProgress.Size = New System.Drawing.Size(100, 16)
        Me.tstProgress.Visible = False
        '
        'tsRegistrationInfo
        '
        Me.tsRegistrationInfo.Name = "tsRegistrationInfo"
        Me.tsRegistrationInfo.Size = New System.Drawing.Size(0, 17)
        '
        'tstConnectionStatus
        '
        Me.tstConnectionStatus.Name = "tstConnectionStatus"
        Me.tstConnectionStatus.Size = New System.Drawing.Size(913, 17)
        Me.tstConnectionStatus.Spring = True
        Me.tstConnectionStatus.Text = "Non-Connecté"
        Me.tstConnectionStatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'layBase
        '
        Me.layBase.ColumnCount = 1
        Me.layBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.layBase.Location = New System.Drawing.Point(0, 27)
        Me.layBase.Name = "layBase"
        Me.layBase.RowCount = 2
        Me.layBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.layBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.layBase.Size = New System.Drawing.Size(759, 182)
        Me.layBase.TabIndex = 2
        '
        'tstContainer
        '
        Me.tstContainer.BottomToolStripPanelVisible = False
        '
        'tstContainer.ContentPanel
        '
        Me.tstContainer.ContentPanel.BackgroundImage = My.Resources.ResShared.ImgWorkSpace
        Me.tstContainer.ContentPanel.Controls.Add(Me.picCloseTab)
        Me.tstContainer.ContentPanel.Controls.Add(Me.imgCloseProperties)
        Me.tstContainer.ContentPanel.Controls.Add(Me.lblElementsTitle)
        Me.tstContainer.ContentPanel.Controls.Add(Me.layToolbox)
        Me.tstContainer.ContentPanel.Controls.Add(Me.Panel1)
        Me.tstContainer.ContentPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.tstContainer.ContentPanel.Size = New System.Drawing.Size(1278, 706)
        Me.tstContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tstContainer.Location = New System.Drawing.Point(0, 0)
        Me.tstContainer.Name = "tstContainer"
        Me.tstContainer.RightToolStripPanelVisible = False
        Me.tstContainer.Size = New System.Drawing.Size(1278, 730)
        Me.tstContainer.TabIndex = 3
        Me.tstContainer.Text = "ToolStripContainer1"
        '
        'tstContainer.TopToolStripPanel
        '
        Me.tstContainer.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        '
        'picCloseTab
        '
        Me.picCloseTab.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCloseTab.BackColor = System.Drawing.Color.Transparent
        Me.picCloseTab.Image = My.Resources.ResShared.imgBtnClose
        Me.picCloseTab.Location = New System.Drawing.Point(1258, 4)
        Me.picCloseTab.Name = "picCloseTab"
        Me.picCloseTab.Size = New System.Drawing.Size(15, 16)
        Me.picCloseTab.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCloseTab.TabIndex = 34
        Me.picCloseTab.TabStop = False
        Me.picCloseTab.Visible = False
        '
        'imgCloseProperties
        '
        Me.imgCloseProperties.BackColor = System.Drawing.Color.Transparent
        Me.imgCloseProperties.Image = My.Resources.ResShared.imgBtnClose
        Me.imgCloseProperties.Location = New System.Drawing.Point(224, 5)
        Me.imgCloseProperties.Name = "imgCloseProperties"
        Me.imgCloseProperties.Size = New System.Drawing.Size(15, 16)
        Me.imgCloseProperties.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgCloseProperties.TabIndex = 33
        Me.imgCloseProperties.TabStop = False
        '
        'lblElementsTitle
        '
        Me.lblElementsTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.lblElementsTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElementsTitle.ForeColor = System.Drawing.Color.White
        Me.lblElementsTitle.Location = New System.Drawing.Point(1, 4)
        Me.lblElementsTitle.Name = "lblElementsTitle"
        Me.lblElementsTitle.Size = New System.Drawing.Size(240, 19)
        Me.lblElementsTitle.TabIndex = 32
        Me.lblElementsTitle.Text = " Éléments de base"
        Me.lblElementsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'layToolbox
        '
        Me.layToolbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.layToolbox.AutoScroll = True
        Me.layToolbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.layToolbox.Controls.Add(Me.btnTitleEmployee)
        Me.layToolbox.Controls.Add(Me.pnlToolBoxEmployees)
        Me.layToolbox.Controls.Add(Me.btnTitleProject)
        Me.layToolbox.Controls.Add(Me.pnlToolBoxProjects)
        Me.layToolbox.Controls.Add(Me.btnTitleCustomers)
        Me.layToolbox.Controls.Add(Me.pnlToolboxCustomers)
        Me.layToolbox.Controls.Add(Me.lblLayToolboxTip)
        Me.layToolbox.Location = New System.Drawing.Point(0, 23)
        Me.layToolbox.Margin = New System.Windows.Forms.Padding(0)
        Me.layToolbox.Name = "layToolbox"
        Me.layToolbox.Size = New System.Drawing.Size(241, 661)
        Me.layToolbox.TabIndex = 0
        '
        'btnTitleEmployee
        '
        Me.btnTitleEmployee.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnTitleEmployee.ContextMenuStrip = Me.ContextMenuUser
        Me.btnTitleEmployee.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnTitleEmployee.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.btnTitleEmployee.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.btnTitleEmployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTitleEmployee.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTitleEmployee.ForeColor = System.Drawing.Color.Black
        Me.btnTitleEmployee.Image = My.Resources.ResShared.EmployeeMan16
        Me.btnTitleEmployee.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTitleEmployee.Location = New System.Drawing.Point(0, 0)
        Me.btnTitleEmployee.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTitleEmployee.Name = "btnTitleEmployee"
        Me.btnTitleEmployee.Size = New System.Drawing.Size(240, 32)
        Me.btnTitleEmployee.TabIndex = 0
        Me.btnTitleEmployee.Text = "Employés"
        Me.btnTitleEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTitleEmployee.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTitleEmployee.UseVisualStyleBackColor = False
        '
        'ContextMenuUser
        '
        Me.ContextMenuUser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstUIShowEmployees, Me.tstUIShowProjects})
        Me.ContextMenuUser.Name = "ContextMenuUser"
        Me.ContextMenuUser.Size = New System.Drawing.Size(289, 48)
        '
        'tstUIShowEmployees
        '
        Me.tstUIShowEmployees.CheckOnClick = True
        Me.tstUIShowEmployees.Name = "tstUIShowEmployees"
        Me.tstUIShowEmployees.Size = New System.Drawing.Size(288, 22)
        Me.tstUIShowEmployees.Text = "Afficher la liste des employés à l'ouverture"
        '
        'tstUIShowProjects
        '
        Me.tstUIShowProjects.CheckOnClick = True
        Me.tstUIShowProjects.Name = "tstUIShowProjects"
        Me.tstUIShowProjects.Size = New System.Drawing.Size(288, 22)
        Me.tstUIShowProjects.Text = "Afficher la liste des projets à l'ouverture"
        '
        'pnlToolBoxEmployees
        '
        Me.pnlToolBoxEmployees.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlToolBoxEmployees.Location = New System.Drawing.Point(3, 35)
        Me.pnlToolBoxEmployees.Name = "pnlToolBoxEmployees"
        Me.pnlToolBoxEmployees.Size = New System.Drawing.Size(234, 32)
        Me.pnlToolBoxEmployees.TabIndex = 1
        '
        'btnTitleProject
        '
        Me.btnTitleProject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTitleProject.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnTitleProject.ContextMenuStrip = Me.ContextMenuUser
        Me.btnTitleProject.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnTitleProject.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.btnTitleProject.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.btnTitleProject.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTitleProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTitleProject.ForeColor = System.Drawing.Color.Black
        Me.btnTitleProject.Image = My.Resources.ResShared.ProjectIcon16Act
        Me.btnTitleProject.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTitleProject.Location = New System.Drawing.Point(0, 70)
        Me.btnTitleProject.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTitleProject.Name = "btnTitleProject"
        Me.btnTitleProject.Size = New System.Drawing.Size(240, 32)
        Me.btnTitleProject.TabIndex = 2
        Me.btnTitleProject.Text = "Projets"
        Me.btnTitleProject.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTitleProject.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTitleProject.UseVisualStyleBackColor = False
        '
        'pnlToolBoxProjects
        '
        Me.pnlToolBoxProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlToolBoxProjects.Location = New System.Drawing.Point(3, 105)
        Me.pnlToolBoxProjects.Name = "pnlToolBoxProjects"
        Me.pnlToolBoxProjects.Size = New System.Drawing.Size(234, 32)
        Me.pnlToolBoxProjects.TabIndex = 3
        '
        'btnTitleCustomers
        '
        Me.btnTitleCustomers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTitleCustomers.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btnTitleCustomers.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnTitleCustomers.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(117, Byte), Integer))
        Me.btnTitleCustomers.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(187, Byte), Integer))
        Me.btnTitleCustomers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTitleCustomers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTitleCustomers.ForeColor = System.Drawing.Color.Black
        Me.btnTitleCustomers.Image = My.Resources.ResShared.CustomerIcon16Act
        Me.btnTitleCustomers.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTitleCustomers.Location = New System.Drawing.Point(0, 140)
        Me.btnTitleCustomers.Margin = New System.Windows.Forms.Padding(0)
        Me.btnTitleCustomers.Name = "btnTitleCustomers"
        Me.btnTitleCustomers.Size = New System.Drawing.Size(240, 32)
        Me.btnTitleCustomers.TabIndex = 4
        Me.btnTitleCustomers.Text = "Clients"
        Me.btnTitleCustomers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTitleCustomers.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTitleCustomers.UseVisualStyleBackColor = False
        '
        'pnlToolboxCustomers
        '
        Me.pnlToolboxCustomers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlToolboxCustomers.Location = New System.Drawing.Point(3, 175)
        Me.pnlToolboxCustomers.Name = "pnlToolboxCustomers"
        Me.pnlToolboxCustomers.Size = New System.Drawing.Size(234, 32)
        Me.pnlToolboxCustomers.TabIndex = 5
        '
        'lblLayToolboxTip
        '
        Me.lblLayToolboxTip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblLayToolboxTip.Location = New System.Drawing.Point(10, 220)
        Me.lblLayToolboxTip.Margin = New System.Windows.Forms.Padding(10, 10, 20, 10)
        Me.lblLayToolboxTip.Name = "lblLayToolboxTip"
        Me.lblLayToolboxTip.Size = New System.Drawing.Size(202, 65)
        Me.lblLayToolboxTip.TabIndex = 6
        Me.lblLayToolboxTip.Text = "Utilisez le bouton droit de la souris afin d'obtenir les options relatives à chaqu" & _
            "e élément de cette section"
        Me.lblLayToolboxTip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BackgroundImage = My.Resources.ResShared.ImgWorkSpace
        Me.Panel1.Controls.Add(Me.tabInstances)
        Me.Panel1.Location = New System.Drawing.Point(244, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1034, 683)
        Me.Panel1.TabIndex = 0
        '
        'tabInstances
        '
        Me.tabInstances.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabInstances.Location = New System.Drawing.Point(0, 0)
        Me.tabInstances.Margin = New System.Windows.Forms.Padding(0)
        Me.tabInstances.Name = "tabInstances"
        Me.tabInstances.SelectedIndex = 0
        Me.tabInstances.Size = New System.Drawing.Size(1034, 683)
        Me.tabInstances.TabIndex = 0
        Me.tabInstances.Visible = False
        '
        'ContextMenuEmployee
        '
        Me.ContextMenuEmployee.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GérerToolStripMenuItem1, Me.ToolStripSeparator21, Me.mnuPunchOut, Me.tssPunchOut, Me.ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem, Me.GérerLesHorairesToolStripMenuItem, Me.GérerLesBanqueDheuresToolStripMenuItem, Me.AuditsToolStripMenuItem1, Me.InscrireDuTempsManuelToolStripMenuItem, Me.CorrectionsToolStripMenuItem1})
        Me.ContextMenuEmployee.Name = "ContextMenuEmployee"
        Me.ContextMenuEmployee.Size = New System.Drawing.Size(243, 192)
        Me.ContextMenuEmployee.Text = "Employé"
        '
        'GérerToolStripMenuItem1
        '
        Me.GérerToolStripMenuItem1.Image = My.Resources.ResShared.imgProperties
        Me.GérerToolStripMenuItem1.ImageTransparentColor = System.Drawing.Color.White
        Me.GérerToolStripMenuItem1.Name = "GérerToolStripMenuItem1"
        Me.GérerToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.GérerToolStripMenuItem1.Text = "Gérer"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(239, 6)
        '
        'mnuPunchOut
        '
        Me.mnuPunchOut.Image = My.Resources.ResShared.IconDisconnect
        Me.mnuPunchOut.ImageTransparentColor = System.Drawing.Color.White
        Me.mnuPunchOut.Name = "mnuPunchOut"
        Me.mnuPunchOut.Size = New System.Drawing.Size(242, 22)
        Me.mnuPunchOut.Text = "Effectuer une sortie (Punch Out)"
        '
        'tssPunchOut
        '
        Me.tssPunchOut.Name = "tssPunchOut"
        Me.tssPunchOut.Size = New System.Drawing.Size(239, 6)
        '
        'ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem
        '
        Me.ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem.Image = My.Resources.ResShared.IconReport
        Me.ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem.Name = "ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem"
        Me.ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ImprimerLeRapportDeTempsDeLaSemaineDernièreToolStripMenuItem.Text = "Rapport de temps"
        '
        'GérerLesHorairesToolStripMenuItem
        '
        Me.GérerLesHorairesToolStripMenuItem.Image = My.Resources.ResShared.IconSchedule
        Me.GérerLesHorairesToolStripMenuItem.Name = "GérerLesHorairesToolStripMenuItem"
        Me.GérerLesHorairesToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.GérerLesHorairesToolStripMenuItem.Text = "Gérer les horaires"
        '
        'GérerLesBanqueDheuresToolStripMenuItem
        '
        Me.GérerLesBanqueDheuresToolStripMenuItem.Image = My.Resources.ResShared.IconTimebank
        Me.GérerLesBanqueDheuresToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.GérerLesBanqueDheuresToolStripMenuItem.Name = "GérerLesBanqueDheuresToolStripMenuItem"
        Me.GérerLesBanqueDheuresToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.GérerLesBanqueDheuresToolStripMenuItem.Text = "Gérer la banque d'heures"
        '
        'AuditsToolStripMenuItem1
        '
        Me.AuditsToolStripMenuItem1.Enabled = False
        Me.AuditsToolStripMenuItem1.Name = "AuditsToolStripMenuItem1"
        Me.AuditsToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.AuditsToolStripMenuItem1.Text = "Audits"
        '
        'InscrireDuTempsManuelToolStripMenuItem
        '
        Me.InscrireDuTempsManuelToolStripMenuItem.Image = My.Resources.ResShared.IconManualTime
        Me.InscrireDuTempsManuelToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.InscrireDuTempsManuelToolStripMenuItem.Name = "InscrireDuTempsManuelToolStripMenuItem"
        Me.InscrireDuTempsManuelToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.InscrireDuTempsManuelToolStripMenuItem.Text = "Inscrire du temps manuel"
        '
        'CorrectionsToolStripMenuItem1
        '
        Me.CorrectionsToolStripMenuItem1.Image = My.Resources.ResShared.iconCorrection
        Me.CorrectionsToolStripMenuItem1.ImageTransparentColor = System.Drawing.Color.White
        Me.CorrectionsToolStripMenuItem1.Name = "CorrectionsToolStripMenuItem1"
        Me.CorrectionsToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.CorrectionsToolStripMenuItem1.Text = "Corrections"
        '
        'ContextMenuProject
        '
        Me.ContextMenuProject.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OuvrirToolStripMenuItem, Me.AnalyserToolStripMenuItem, Me.ToolStripSeparator17, Me.ÉtatDavancementToolStripMenuItem, Me.ToolStripSeparator18, Me.ImprimerLeBTSimpleToolStripMenuItem, Me.ClonerDupliquerToolStripMenuItem, Me.AuditToolStripMenuItem, Me.ToolStripSeparator19, Me.ComplétéToolStripMenuItem, Me.LivréToolStripMenuItem, Me.DésactiverToolStripMenuItem})
        Me.ContextMenuProject.Name = "ContextMenuProject"
        Me.ContextMenuProject.Size = New System.Drawing.Size(195, 220)
        '
        'OuvrirToolStripMenuItem
        '
        Me.OuvrirToolStripMenuItem.Image = My.Resources.ResShared.ProjectIcon16Act
        Me.OuvrirToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.OuvrirToolStripMenuItem.Name = "OuvrirToolStripMenuItem"
        Me.OuvrirToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.OuvrirToolStripMenuItem.Text = "Ouvrir"
        '
        'AnalyserToolStripMenuItem
        '
        Me.AnalyserToolStripMenuItem.Image = My.Resources.ResShared.IconGraph
        Me.AnalyserToolStripMenuItem.Name = "AnalyserToolStripMenuItem"
        Me.AnalyserToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.AnalyserToolStripMenuItem.Text = "Analyser"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(191, 6)
        '
        'ÉtatDavancementToolStripMenuItem
        '
        Me.ÉtatDavancementToolStripMenuItem.Image = My.Resources.ResShared.IconProgress
        Me.ÉtatDavancementToolStripMenuItem.Name = "ÉtatDavancementToolStripMenuItem"
        Me.ÉtatDavancementToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ÉtatDavancementToolStripMenuItem.Text = "État d'avancement"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(191, 6)
        '
        'ImprimerLeBTSimpleToolStripMenuItem
        '
        Me.ImprimerLeBTSimpleToolStripMenuItem.Image = My.Resources.ResShared.IconBT
        Me.ImprimerLeBTSimpleToolStripMenuItem.Name = "ImprimerLeBTSimpleToolStripMenuItem"
        Me.ImprimerLeBTSimpleToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ImprimerLeBTSimpleToolStripMenuItem.Text = "Imprimer le BT (Simple)"
        '
        'ClonerDupliquerToolStripMenuItem
        '
        Me.ClonerDupliquerToolStripMenuItem.Image = My.Resources.ResShared.IconClone
        Me.ClonerDupliquerToolStripMenuItem.Name = "ClonerDupliquerToolStripMenuItem"
        Me.ClonerDupliquerToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ClonerDupliquerToolStripMenuItem.Text = "Cloner (Dupliquer)"
        '
        'AuditToolStripMenuItem
        '
        Me.AuditToolStripMenuItem.Enabled = False
        Me.AuditToolStripMenuItem.Name = "AuditToolStripMenuItem"
        Me.AuditToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.AuditToolStripMenuItem.Text = "Audits"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(191, 6)
        '
        'ComplétéToolStripMenuItem
        '
        Me.ComplétéToolStripMenuItem.Image = My.Resources.ResShared.IconProjectCompleted
        Me.ComplétéToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.ComplétéToolStripMenuItem.Name = "ComplétéToolStripMenuItem"
        Me.ComplétéToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ComplétéToolStripMenuItem.Text = "Complété"
        '
        'LivréToolStripMenuItem
        '
        Me.LivréToolStripMenuItem.Image = My.Resources.ResShared.IconShipped
        Me.LivréToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.LivréToolStripMenuItem.Name = "LivréToolStripMenuItem"
        Me.LivréToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LivréToolStripMenuItem.Text = "Livré"
        '
        'DésactiverToolStripMenuItem
        '
        Me.DésactiverToolStripMenuItem.Image = My.Resources.ResShared.ProjectIcon16Off
        Me.DésactiverToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.DésactiverToolStripMenuItem.Name = "DésactiverToolStripMenuItem"
        Me.DésactiverToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.DésactiverToolStripMenuItem.Text = "Désactiver"
        '
        'ContextMenuCustomers
        '
        Me.ContextMenuCustomers.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GérerToolStripMenuItem, Me.ImprimerUneÉtiquetteDenvoiToolStripMenuItem, Me.RapportDactivitésFacturationToolStripMenuItem})
        Me.ContextMenuCustomers.Name = "ContextMenuCustomers"
        Me.ContextMenuCustomers.Size = New System.Drawing.Size(242, 70)
        '
        'GérerToolStripMenuItem
        '
        Me.GérerToolStripMenuItem.Image = My.Resources.ResShared.CustomerIcon16Act
        Me.GérerToolStripMenuItem.Name = "GérerToolStripMenuItem"
        Me.GérerToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.GérerToolStripMenuItem.Text = "Gérer"
        '
        'ImprimerUneÉtiquetteDenvoiToolStripMenuItem
        '
        Me.ImprimerUneÉtiquetteDenvoiToolStripMenuItem.Image = My.Resources.ResShared.IconPrintLarge
        Me.ImprimerUneÉtiquetteDenvoiToolStripMenuItem.Name = "ImprimerUneÉtiquetteDenvoiToolStripMenuItem"
        Me.ImprimerUneÉtiquetteDenvoiToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ImprimerUneÉtiquetteDenvoiToolStripMenuItem.Text = "Imprimer une étiquette d'envoi"
        '
        'RapportDactivitésFacturationToolStripMenuItem
        '
        Me.RapportDactivitésFacturationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SemaineEnCoursToolStripMenuItem, Me.SemaineDernièreToolStripMenuItem, Me.MoisEnCoursToolStripMenuItem, Me.MoisDernierToolStripMenuItem})
        Me.RapportDactivitésFacturationToolStripMenuItem.Image = My.Resources.ResShared.IconActivityReport
        Me.RapportDactivitésFacturationToolStripMenuItem.Name = "RapportDactivitésFacturationToolStripMenuItem"
        Me.RapportDactivitésFacturationToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.RapportDactivitésFacturationToolStripMenuItem.Text = "Rapport d'activités (Facturation)"
        '
        'SemaineEnCoursToolStripMenuItem
        '
        Me.SemaineEnCoursToolStripMenuItem.Name = "SemaineEnCoursToolStripMenuItem"
        Me.SemaineEnCoursToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SemaineEnCoursToolStripMenuItem.Text = "Semaine en cours"
        '
        'SemaineDernièreToolStripMenuItem
        '
        Me.SemaineDernièreToolStripMenuItem.Name = "SemaineDernièreToolStripMenuItem"
        Me.SemaineDernièreToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SemaineDernièreToolStripMenuItem.Text = "Semaine dernière"
        '
        'MoisEnCoursToolStripMenuItem
        '
        Me.MoisEnCoursToolStripMenuItem.Name = "MoisEnCoursToolStripMenuItem"
        Me.MoisEnCoursToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.MoisEnCoursToolStripMenuItem.Text = "Mois en cours"
        '
        'MoisDernierToolStripMenuItem
        '
        Me.MoisDernierToolStripMenuItem.Name = "MoisDernierToolStripMenuItem"
        Me.MoisDernierToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.MoisDernierToolStripMenuItem.Text = "Mois dernier"
        '
        'tmrRefresh
        '
        Me.tmrRefresh.Interval = 1000
        '
        'frmManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1278, 730)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tstContainer)
        Me.Controls.Add(Me.layBase)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmManager"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Elrovo Tempus ERP"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tstContainer.ContentPanel.ResumeLayout(False)
        Me.tstContainer.ContentPanel.PerformLayout()
        Me.tstContainer.TopToolStripPanel.ResumeLayout(False)
        Me.tstContainer.TopToolStripPanel.PerformLayout()
        Me.tstContainer.ResumeLayout(False)
        Me.tstContainer.PerformLayout()
        CType(Me.picCloseTab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCloseProperties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.layToolbox.ResumeLayout(False)
        Me.ContextMenuUser.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ContextMenuEmployee.ResumeLayout(False)
        Me.ContextMenuProject.ResumeLayout(False)
        Me.ContextMenuCustomers.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
