' Builds the project, employee and customer toolbox panels of the manager form. Each rebuild
' clears the panel, then stacks flat 23-pixel buttons: first an add button whose Tag is -1, then
' one button per record. Each record button carries its record ID in Tag, an icon picked from the
' record's state, the shared context menu of its kind, and handlers for click, right press, hover
' and scrolling. AdjustToolBox then fits every panel and its buttons to the width of layToolbox.
' Clicks go to SelectProjectButton, SelectEmployee or SelectCustomerButton, and SelectEmployee
' passes the ID to whichever employee view is visible on the selected tab.
Partial Public Class frmManager
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' La liste des projet est chargée dans une forme spécifique
    ''' Les boutons sont chargé dynamictye dans le flow layout
    ''' Le Flaw layout contrôle les spécifité du GUI
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadProjectList() Handles mProject.DoRefresh, btnTitleProject.Click

        ' Rebuilds the whole project panel from the menu filters. It runs on the title button
        ' click and on mProject.DoRefresh, so any project change redraws every button instead of
        ' patching one.
        Dim lProject As List(Of cProject)
        Dim lSingleProject As cProject
        Dim lNewProject As Button
        Dim lImageButton As Object
        Dim startDate As Date
        Dim EndDate As Date

        'Instancie une liste de projet vide
        '--------------------------------------------------------
        mListInProduction = New List(Of Integer)
        '------------------------------------------------------------------
        'Effacer tous les boutons
        '------------------------------------------------------------------
        DisposeToolBoxButtons(pnlToolBoxProjects)
        ' The gray is set before any button is made because the add button copies the panel's
        ' BackColor as its border color, which makes its border blend into the panel.
        pnlToolBoxProjects.BackColor = Color.FromArgb(223, 223, 223)

        '------------------------------------------------------------------
        'charger les projets selon le filtre de projet spécifié
        '------------------------------------------------------------------
        lProject = New List(Of cProject)
        ' This instance is only used to call GetListProjects.
        Dim lproject1 As New cProject

        'Définir les dates de début et de fin du projet
        '=====================================================================
        btnTitleProject.Visible = True
        ' The project title button takes the employee title button's height so both section
        ' headers match.
        btnTitleProject.Height = btnTitleEmployee.Height
        pnlToolBoxProjects.Visible = True
        ' The year filter gives a full calendar range for last year or the current year. With
        ' neither checked, both bounds are Nothing, which for a Date is Date.MinValue, and that is
        ' the value GetListProjects receives.
        If AnnéeDernièreToolStripMenuItem.Checked Then
            ' For a current year Y this gives January 1 to December 31 of Y-1.
            startDate = New Date(Now.Year - 1, 1, 1)    ' premier janvier l'année dernière
            EndDate = New Date(Now.Year - 1, 12, 31)    ' 31 décembre l'année dernière
        ElseIf AnnéeEnCoursToolStripMenuItem.Checked Then
            startDate = New Date(Now.Year, 1, 1)        'Début de l'année en cours
            EndDate = New Date(Now.Year, 12, 31)        'Fin de l'année en cours
        Else
            startDate = Nothing
            EndDate = Nothing
        End If
        ' And binds tighter than Or, so the third test reads (active and inactive) or all. The
        ' first two branches win over tsProjectAll, so Active alone plus All still loads active
        ' projects only. Any other mix, such as nothing checked, falls through to active only.
        If tsProjectActive.Checked And Not tsProjectInactive.Checked Then
            ' Actif
            lProject = lproject1.GetListProjects(cProject.ProjectActive.Active, False, False, startDate, EndDate, Nothing, Nothing)
        ElseIf Not tsProjectActive.Checked And tsProjectInactive.Checked Then
            ' Inactif
            lProject = lproject1.GetListProjects(cProject.ProjectActive.Inactive, False, False, startDate, EndDate, Nothing, Nothing)
        ElseIf tsProjectActive.Checked And tsProjectInactive.Checked Or tsProjectAll.Checked Then
            ' Tous les projets
            lProject = lproject1.GetListProjects(cProject.ProjectActive.Both, False, False, startDate, EndDate, Nothing, Nothing)
        Else
            ' Par défaut - actif
            lProject = lproject1.GetListProjects(cProject.ProjectActive.Active, False, False, startDate, EndDate, Nothing, Nothing)
        End If
        ' Guards the loop below: when no list comes back it sees an empty list instead of Nothing,
        ' and only the add button is drawn.
        If lProject Is Nothing Then lProject = New List(Of cProject)

        '------------------------------------------------------------------
        'Au début, mettre le bouton Nouveau Projet
        '------------------------------------------------------------------
        lNewProject = New Button()
        lNewProject.Width = pnlToolBoxProjects.Width
        lNewProject.Height = 23
        lNewProject.FlatStyle = FlatStyle.Flat
        lNewProject.Text = "Ajouter un nouveau Projet"
        ' Tag -1 marks the add button, while record buttons hold a record ID, so the shared click
        ' handlers can tell them apart.
        lNewProject.Tag = -1
        lNewProject.TextAlign = ContentAlignment.MiddleLeft
        lNewProject.FlatStyle = Windows.Forms.FlatStyle.Flat
        lNewProject.FlatAppearance.BorderSize = 1
        lNewProject.FlatAppearance.BorderColor = pnlToolBoxProjects.BackColor
        lNewProject.TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText
        lNewProject.ForeColor = Color.Black
        lNewProject.FlatAppearance.MouseOverBackColor = Color.FromArgb(255, 239, 187)
        pnlToolBoxProjects.Controls.Add(lNewProject)
        ' Top is set after Add, so Count already includes this button. The first control gets
        ' Count 1 and Top 0. A third button gets Top 46, and the panel grows to 69, so the panel
        ' always ends at the last button's bottom.
        lNewProject.Top = (pnlToolBoxProjects.Controls.Count - 1) * lNewProject.Height
        pnlToolBoxProjects.Height = lNewProject.Top + lNewProject.Height
        'créer l'image du bouton
        lImageButton = New Bitmap(My.Resources.ResShared.IconAddProject)
        ' MakeTransparent turns the icon's white pixels transparent so the icon sits on the flat
        ' gray background.
        lImageButton.MakeTransparent(Color.White)
        lNewProject.Image = lImageButton
        lNewProject.ImageAlign = ContentAlignment.MiddleLeft

        'Ajouter une procédure d'évènement pour le click et le survol du bouton Nouveau Projet
        '----------------------------------------------------------------------------------------------
        AddHandler lNewProject.Click, AddressOf lNewProject_Click
        ' The add button gets hover handlers but no right-press handler, so no context menu is
        ' prepared for it.
        AddHandler lNewProject.MouseMove, AddressOf CtlMove
        AddHandler lNewProject.MouseLeave, AddressOf CtlLeave

        ' Buttons appear in the order of the list returned by GetListProjects, below the add
        ' button.
        For Each lSingleProject In lProject
            'mettre le bouton du projet
            '------------------------------------------------------------------
            lNewProject = New Button()
            lNewProject.Width = pnlToolBoxProjects.Width
            lNewProject.Height = 23
            lNewProject.FlatStyle = FlatStyle.Flat
            ' A new Button starts with empty Text. With both options on, job number J1 and title
            ' Roof give "J1  /Roof"; with the number only, "J1  /".
            If tsShowProjectNumber.Checked Then
                lNewProject.Text = lNewProject.Text + lSingleProject.JobNumber + "  /"
            End If
            If tsShowProjectTitle.Checked Then
                lNewProject.Text = lNewProject.Text + lSingleProject.Title
            End If
            ' With both display options off the text is still empty, so the project ID is shown
            ' and no project button is blank.
            If lNewProject.Text = "" Then
                lNewProject.Text = lSingleProject.ID.ToString
            End If
            lNewProject.Tag = lSingleProject.ID

            pnlToolBoxProjects.Controls.Add(lNewProject)

            lNewProject.Top = (pnlToolBoxProjects.Controls.Count - 1) * lNewProject.Height
            pnlToolBoxProjects.Height = lNewProject.Top + lNewProject.Height

            'créer l'image du bouton
            lImageButton = GetImageButtonProject(lSingleProject, False)
            lImageButton.MakeTransparent(Color.White)
            lNewProject.Image = lImageButton
            lNewProject.ImageAlign = ContentAlignment.TopLeft

            lNewProject.TextAlign = ContentAlignment.MiddleLeft
            lNewProject.FlatStyle = Windows.Forms.FlatStyle.Flat
            lNewProject.FlatAppearance.BorderSize = 1
            ' The border takes the button's own back color, so it stays invisible until CtlMove
            ' paints the hover color and CtlLeave puts it back.
            lNewProject.FlatAppearance.BorderColor = lNewProject.BackColor
            lNewProject.TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText
            lNewProject.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            lNewProject.ForeColor = Color.Black
            lNewProject.FlatAppearance.MouseOverBackColor = Color.FromArgb(255, 239, 187)

            ' All project buttons share the one ContextMenuProject, so each assignment overwrites
            ' its Tag; after the loop the menu's Tag holds the last project's ID.
            lNewProject.ContextMenuStrip = ContextMenuProject
            lNewProject.ContextMenuStrip.Tag = lNewProject.Tag

            'Ajouter une procédure d'évènement pour le click des boutons projet 
            '-------------------------------------------------------------------
            AddHandler lNewProject.Click, AddressOf lProject_Click

            'Ajouter une procédure d'évènement pour Tous les boutons pour le mouse down pour le dragging
            '----------------------------------------------------------------------------------------------
            AddHandler lNewProject.MouseDown, AddressOf lProject_MouseDown
            AddHandler lNewProject.MouseMove, AddressOf CtlMove
            AddHandler lNewProject.MouseLeave, AddressOf CtlLeave

            ' layToolboxScrollUP runs on both press and release of any mouse button, alongside
            ' lProject_MouseDown, which only reacts to the right button.
            AddHandler lNewProject.MouseDown, AddressOf layToolboxScrollUP
            AddHandler lNewProject.MouseUp, AddressOf layToolboxScrollUP

        Next
        'Si la hauteur de la toolbox est plus grande que la position du label
        AdjustToolBox()
    End Sub

    ''' <summary>
    ''' La liste des employés est chargée dans une forme spécifique
    ''' Les boutons sont chargé dynanmiquement dans le flow layout
    ''' Le Flow Layout contrôle les spécifité du GUI
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadEmployeesList() Handles btnTitleEmployee.Click
        ' Rebuilds the employee panel from the employee menu options. Unlike the project list it
        ' has no year filter, and a load error is shown in a message box instead of stopping the
        ' rebuild.
        Dim lNewEmployee As Button
        Dim lImageButton As Object
        Dim lListEmployees As List(Of cEmployee)
        Dim lSingleEmployee As cEmployee
        Dim lEmployeestate As cPunch.PunchState
        Dim lstrOrderBy As String
        Dim cPunchs As cPunch

        Try
            '------------------------------------------------------------------
            'Effacer tous les boutons
            '------------------------------------------------------------------
            DisposeToolBoxButtons(pnlToolBoxEmployees)
            pnlToolBoxEmployees.BackColor = Color.FromArgb(223, 223, 223)

            cPunchs = New cPunch
            lListEmployees = New List(Of cEmployee)
            Dim lCurrentEmployee As New cEmployee

            ' The sort key follows the display option: "Badge" when badges are shown, else
            ' "DeptID" when names are shown, else "ID". Badges win when both options are checked.
            If AfficherLesMatriculesToolStripMenuItem.Checked Then
                lstrOrderBy = "Badge"
            ElseIf AfficherLeNomToolStripMenuItem.Checked Then
                lstrOrderBy = "DeptID"
            Else
                lstrOrderBy = "ID"
            End If
            ' A load failure is reported here. lListEmployees stays the empty list created above,
            ' and only the add button is drawn.
            Try
                ' The three status checks are passed as they stand, so how they combine is decided
                ' inside LoadEmployees.
                lListEmployees = lCurrentEmployee.LoadEmployees(TousToolStripMenuItem.Checked, ActifsToolStripMenuItem.Checked, InactifsToolStripMenuItem.Checked, "", lstrOrderBy)
            Catch ex As Exception
                MessageBox.Show("Impossible de charger la liste des employés." & Environment.NewLine & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            '------------------------------------------------------------------
            'Au début, mettre le bouton Nouvel employé
            '------------------------------------------------------------------
            lNewEmployee = New Button()
            lNewEmployee.Width = pnlToolBoxEmployees.Width
            lNewEmployee.Height = 23
            lNewEmployee.FlatStyle = FlatStyle.Flat
            lNewEmployee.Text = "Ajouter un nouvel employé.."
            lNewEmployee.Tag = -1
            ' With no logged user the add button stays enabled. Otherwise it needs the AddEmployee
            ' right or Admin.
            If mUser Is Nothing Then
                lNewEmployee.Enabled = True
            Else
                lNewEmployee.Enabled = mUser.AddEmployee Or mUser.Admin
            End If

            'créer l'image du bouton
            lImageButton = New Bitmap(My.Resources.ResShared.IconAddEmployee)
            lImageButton.MakeTransparent(Color.White)
            lNewEmployee.Image = lImageButton
            lNewEmployee.ImageAlign = ContentAlignment.MiddleLeft

            lNewEmployee.TextAlign = ContentAlignment.MiddleLeft
            lNewEmployee.FlatStyle = Windows.Forms.FlatStyle.Flat
            lNewEmployee.FlatAppearance.BorderSize = 1
            lNewEmployee.FlatAppearance.BorderColor = pnlToolBoxEmployees.BackColor
            lNewEmployee.TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText
            lNewEmployee.ForeColor = Color.Black
            lNewEmployee.FlatAppearance.MouseOverBackColor = Color.FromArgb(255, 239, 187)
            pnlToolBoxEmployees.Controls.Add(lNewEmployee)
            lNewEmployee.Top = (pnlToolBoxEmployees.Controls.Count - 1) * lNewEmployee.Height
            pnlToolBoxEmployees.Height = lNewEmployee.Top + lNewEmployee.Height

            'Ajouter une procédure pour le click du bouton Nouvel employé
            '----------------------------------------------------------------------
            AddHandler lNewEmployee.Click, AddressOf lNewEmployee_Click

            'Ajouter une procédure d'évènement pour le survol du bouton Nouvel employé
            '----------------------------------------------------------------------------------------------
            AddHandler lNewEmployee.MouseMove, AddressOf CtlMove
            AddHandler lNewEmployee.MouseLeave, AddressOf CtlLeave

            ' Each employee costs one GetEmployeeCurrentState call inside the loop, so the rebuild
            ' time grows with the list.
            For Each lSingleEmployee In lListEmployees
                'mettre le bouton de l'employé
                '------------------------------------------------------------------
                lNewEmployee = New Button()
                lNewEmployee.Width = pnlToolBoxEmployees.Width
                lNewEmployee.Height = 23
                lNewEmployee.FlatStyle = FlatStyle.Flat

                ' Text is built up from empty. Badge 104 with names A and B gives "104 A B", and
                ' names alone give " A B" with a leading space. With neither option the button has
                ' no text, since there is no ID fallback as there is for projects.
                If AfficherLesMatriculesToolStripMenuItem.Checked Then
                    lNewEmployee.Text = lNewEmployee.Text + lSingleEmployee.Badge
                End If
                If AfficherLeNomToolStripMenuItem.Checked Then
                    lNewEmployee.Text = lNewEmployee.Text + " " + lSingleEmployee.FirstName + " " + lSingleEmployee.LastName
                End If
                lNewEmployee.Tag = lSingleEmployee.ID

                pnlToolBoxEmployees.Controls.Add(lNewEmployee)
                lNewEmployee.Top = (pnlToolBoxEmployees.Controls.Count - 1) * lNewEmployee.Height
                pnlToolBoxEmployees.Height = lNewEmployee.Top + lNewEmployee.Height

                ' The state is reset to _Out before each query, so every employee starts from out
                ' rather than from the previous employee's state.
                lEmployeestate = cPunch.PunchState._Out
                ' The same cPunch object, created once before the loop, is passed for every
                ' employee.
                lSingleEmployee.GetEmployeeCurrentState(lSingleEmployee.ID, lEmployeestate, cPunchs)

                'créer l'image du bouton
                lImageButton = GetImageButtonEmployee(lSingleEmployee, lEmployeestate)
                lImageButton.MakeTransparent(Color.White)
                lNewEmployee.Image = lImageButton
                lNewEmployee.ImageAlign = ContentAlignment.MiddleLeft

                lNewEmployee.TextAlign = ContentAlignment.MiddleLeft
                lNewEmployee.FlatStyle = Windows.Forms.FlatStyle.Flat
                lNewEmployee.FlatAppearance.BorderSize = 1
                lNewEmployee.FlatAppearance.BorderColor = lNewEmployee.BackColor
                lNewEmployee.TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText
                lNewEmployee.ForeColor = Color.Black
                lNewEmployee.FlatAppearance.MouseOverBackColor = Color.FromArgb(255, 239, 187)

                ' All employee buttons share ContextMenuEmployee, and each assignment overwrites
                ' its Tag in turn.
                lNewEmployee.ContextMenuStrip = ContextMenuEmployee
                lNewEmployee.ContextMenuStrip.Tag = lNewEmployee.Tag

                'Ajouter une procédure d'évènement pour le click des boutons employé 
                '-------------------------------------------------------------------
                AddHandler lNewEmployee.Click, AddressOf lEmployee_Click

                'Ajouter une procédure d'évènement pour Tous les boutons pour le mouse down pour le dragging
                '----------------------------------------------------------------------------------------------
                AddHandler lNewEmployee.MouseDown, AddressOf lEmployee_MouseDown
                AddHandler lNewEmployee.MouseMove, AddressOf CtlMove
                AddHandler lNewEmployee.MouseLeave, AddressOf CtlLeave

                AddHandler lNewEmployee.MouseDown, AddressOf layToolboxScrollUP
                AddHandler lNewEmployee.MouseUp, AddressOf layToolboxScrollUP

            Next

            'Si la hauteur de la toolbox est plus grande que la position du label
        Catch ex As Exception
            ' Throw rethrows with the original stack. On this path AdjustToolBox is not reached,
            ' and the panel keeps whatever buttons were added before the failure.
            Throw
        End Try
        AdjustToolBox()
    End Sub

    ''' <summary>
    ''' La liste des employés est chargée dans une forme spécifique
    ''' Les boutons sont chargé dynanmiquement dans le flow layout
    ''' Le Flow Layout contrôle les spécifité du GUI
    ''' </summary>
    ''' <remarks>J'ai mis un peu de GUI dans cette fonction
    ''' Il devrait avoir une fonction à part pour la création d'un bouton customer
    ''' </remarks>
    Private Sub LoadCustomerList() Handles btnTitleCustomers.Click
        ' Customers are neither filtered nor sorted here: the list comes straight from
        ' hCustomers.GetList, and every customer gets the same active icon.
        Dim newCustomer As Button
        Dim lImageButton As Object
        Dim lListCustomers As New List(Of hCustomers)
        Dim lSingleCustomer As hCustomers
        Dim lcurrentCustomer As New hCustomers

        '------------------------------------------------------------------ 
        'Effacer tous les boutons
        '------------------------------------------------------------------ 
        DisposeToolBoxButtons(pnlToolboxCustomers)
        pnlToolboxCustomers.BackColor = Color.FromArgb(223, 223, 223)

        'Charge le Customers dans la liste ListCustomers
        '-----------------------------------------------------------------------------
        lListCustomers = lcurrentCustomer.GetList()

        '------------------------------------------------------------------
        'Au début, mettre le bouton Nouveau client
        '------------------------------------------------------------------
        newCustomer = New Button()
        newCustomer.Width = pnlToolboxCustomers.Width
        newCustomer.Height = 23
        newCustomer.FlatStyle = FlatStyle.Flat
        newCustomer.Text = "Ajouter un nouveau Client"
        newCustomer.Tag = -1
        newCustomer.TextAlign = ContentAlignment.MiddleLeft
        newCustomer.FlatStyle = Windows.Forms.FlatStyle.Flat
        newCustomer.FlatAppearance.BorderSize = 1
        newCustomer.FlatAppearance.BorderColor = Me.pnlToolboxCustomers.BackColor
        newCustomer.TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText
        newCustomer.ForeColor = Color.Black
        newCustomer.FlatAppearance.MouseOverBackColor = Color.FromArgb(255, 239, 187)
        'créer l'image du bouton
        lImageButton = New Bitmap(My.Resources.ResShared.CustomerIcon16Add)
        lImageButton.MakeTransparent(Color.White)
        newCustomer.Image = lImageButton
        newCustomer.ImageAlign = ContentAlignment.MiddleLeft


        ' The customer add button is added after its styling, unlike in the other two panels, but
        ' its Top uses the same Count-based rule, so it lands at 0.
        pnlToolboxCustomers.Controls.Add(newCustomer)
        newCustomer.Top = (pnlToolboxCustomers.Controls.Count - 1) * newCustomer.Height
        pnlToolboxCustomers.Height = newCustomer.Top + newCustomer.Height

        'Ajouter une procédure pour le click du bouton Nouveau customer
        '----------------------------------------------------------------------
        AddHandler newCustomer.Click, AddressOf lNewCustomer_Click

        'Ajouter une procédure d'évènement pour Tous les boutons pour le mouse down pour le dragging
        '----------------------------------------------------------------------------------------------
        AddHandler newCustomer.MouseMove, AddressOf CtlMove
        AddHandler newCustomer.MouseLeave, AddressOf CtlLeave
        ' The add button runs the scroll handler on press only, while the customer buttons below
        ' also run it on release.
        AddHandler newCustomer.MouseDown, AddressOf layToolboxScrollUP

        ' Each customer button gets its own new Bitmap from the same resource, which
        ' DisposeToolBoxButtons releases on the next rebuild.
        For Each lSingleCustomer In lListCustomers
            'mettre le bouton du client
            '------------------------------------------------------------------
            newCustomer = New Button()
            newCustomer.Width = pnlToolboxCustomers.Width
            newCustomer.Height = 23
            newCustomer.FlatStyle = FlatStyle.Flat
            ' The text is the name followed by the phone in parentheses with no space between, so
            ' name X and phone 123 give "X(123)".
            newCustomer.Text = lSingleCustomer.Info_Name + "(" + lSingleCustomer.Info_Phone + ")"
            newCustomer.Tag = lSingleCustomer.ID
            pnlToolboxCustomers.Controls.Add(newCustomer)
            newCustomer.Top = (pnlToolboxCustomers.Controls.Count - 1) * newCustomer.Height
            pnlToolboxCustomers.Height = newCustomer.Top + newCustomer.Height

            'créer l'image du bouton
            lImageButton = New Bitmap(My.Resources.ResShared.CustomerIcon16Act)
            lImageButton.MakeTransparent(Color.White)
            newCustomer.Image = lImageButton
            newCustomer.ImageAlign = ContentAlignment.MiddleLeft

            newCustomer.TextAlign = ContentAlignment.MiddleLeft
            newCustomer.FlatStyle = Windows.Forms.FlatStyle.Flat
            newCustomer.FlatAppearance.BorderSize = 1
            newCustomer.FlatAppearance.BorderColor = newCustomer.BackColor
            newCustomer.TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText
            newCustomer.ForeColor = Color.Black
            newCustomer.FlatAppearance.MouseOverBackColor = Color.FromArgb(255, 239, 187)

            newCustomer.ContextMenuStrip = ContextMenuCustomers
            newCustomer.ContextMenuStrip.Tag = newCustomer.Tag

            'Ajouter une procédure d'évènement pour le click des boutons client 
            '----------------------------------------------------------------------------------------
            AddHandler newCustomer.Click, AddressOf lCustomer_Click

            'Ajouter une procédure d'évènement pour Tous les boutons pour le mouse down pour le dragging
            '----------------------------------------------------------------------------------------
            AddHandler newCustomer.MouseDown, AddressOf lCustomer_MouseDown
            AddHandler newCustomer.MouseMove, AddressOf CtlMove
            AddHandler newCustomer.MouseLeave, AddressOf CtlLeave

            AddHandler newCustomer.MouseDown, AddressOf layToolboxScrollUP
            AddHandler newCustomer.MouseUp, AddressOf layToolboxScrollUP

        Next

        'Si la hauteur de la toolbox est plus grande que la position du label
        AdjustToolBox()
    End Sub

    ''' <summary>
    ''' Get an employee image according to is status
    ''' </summary>
    ''' <param name="cEmp">Employee</param>
    ''' <param name="lEmployeestate"></param>
    ''' <returns>A BitMap</returns>
    ''' <remarks></remarks>
    Private Function GetImageButtonEmployee(ByVal cEmp As cEmployee, ByVal lEmployeestate As cPunch.PunchState) As Bitmap

        ' The icon is picked by three tests: female or male, then active or not, then, for active
        ' employees, whether the state is _IN or _InPause. Both of those count as present and use
        ' the ON icon. Inactive employees get the inactive icon whatever their state.
        If cEmp.Female Then
            If cEmp.Active Then
                ' Any other state, including the _Out preset by the caller, uses the plain icon.
                If lEmployeestate = cPunch.PunchState._IN Or lEmployeestate = cPunch.PunchState._InPause Then
                    GetImageButtonEmployee = New Bitmap(My.Resources.ResShared.EmployeeWoman16ON)
                Else
                    GetImageButtonEmployee = New Bitmap(My.Resources.ResShared.EmployeeWoman16)
                End If
                ' On every branch, white pixels become transparent before the function result is
                ' returned.
                GetImageButtonEmployee.MakeTransparent(Color.White)
            Else
                GetImageButtonEmployee = New Bitmap(My.Resources.ResShared.EmployeeWoman16Inactive)
                GetImageButtonEmployee.MakeTransparent(Color.White)
            End If
        Else
            If cEmp.Active Then
                If lEmployeestate = cPunch.PunchState._IN Or lEmployeestate = cPunch.PunchState._InPause Then
                    GetImageButtonEmployee = New Bitmap(My.Resources.ResShared.EmployeeMan16ON)
                Else
                    GetImageButtonEmployee = New Bitmap(My.Resources.ResShared.EmployeeMan16)
                End If
                GetImageButtonEmployee.MakeTransparent(Color.White)
            Else
                GetImageButtonEmployee = New Bitmap(My.Resources.ResShared.EmployeeMan16Inactive)
                GetImageButtonEmployee.MakeTransparent(Color.White)
            End If
        End If
    End Function

    ''' <summary>
    ''' Get project image according to its status
    ''' </summary>
    ''' <param name="Project">Project</param>
    ''' <returns>Bitmap</returns>
    ''' <remarks></remarks>
    Private Function GetImageButtonProject(ByVal Project As cProject, ByVal InProd As Boolean) As Bitmap
        ' Inactive projects take the off icon whatever InProd says; InProd only chooses between
        ' the two active icons.
        If Project.Active Then
            If InProd Then
                GetImageButtonProject = New Bitmap(My.Resources.ResShared.ProjectIcon16ActInProd)
            Else
                GetImageButtonProject = New Bitmap(My.Resources.ResShared.ProjectIcon16Act)
            End If
        Else
            GetImageButtonProject = New Bitmap(My.Resources.ResShared.ProjectIcon16Off)
        End If
        ' Each call makes a new Bitmap, which the receiving button holds until
        ' DisposeToolBoxButtons disposes it.
        GetImageButtonProject.MakeTransparent(Color.White)
    End Function

    ''' <summary>
    ''' Sets the width of every child of layToolbox except the tip label, and makes the buttons
    ''' inside child panels a few pixels narrower. The narrower set is used when the tip label's
    ''' bottom passes layToolbox.Height minus 20.
    ''' </summary>
    Private Sub AdjustToolBox()
        Dim lToolboxControl As Control
        Dim lControlOnToolboxChild As Control

        '           Si la hauteur de la toolbox est plus grande que la position du label
        If lblLayToolboxTip.Top + lblLayToolboxTip.Height > layToolbox.Height - 20 Then

            For Each lToolboxControl In Me.layToolbox.Controls
                If lToolboxControl IsNot lblLayToolboxTip Then
                    ' With a toolbox 200 pixels wide, panels become 180 and their buttons 172.
                    lToolboxControl.Width = Me.layToolbox.Width - 20
                    If TypeOf (lToolboxControl) Is Panel Then
                        ' Only Panel children have their own controls resized; other direct
                        ' children, such as the title buttons, only get their own width set.
                        For Each lControlOnToolboxChild In lToolboxControl.Controls
                            lControlOnToolboxChild.Width = Me.layToolbox.Width - 28
                        Next
                    End If
                End If
            Next
        Else
            For Each lToolboxControl In Me.layToolbox.Controls
                If lToolboxControl IsNot lblLayToolboxTip Then
                    ' With the same 200-pixel toolbox, panels become 199 and their buttons 192.
                    lToolboxControl.Width = Me.layToolbox.Width - 1
                    If TypeOf (lToolboxControl) Is Panel Then
                        For Each lControlOnToolboxChild In lToolboxControl.Controls
                            lControlOnToolboxChild.Width = Me.layToolbox.Width - 8
                        Next
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' The hover handler is shared by every toolbox button. sender is an Object, so FlatAppearance
    ''' is resolved at run time.
    ''' </summary>
    Private Sub CtlMove(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.flatappearance.bordercolor = Color.FromArgb(229, 195, 101)
    End Sub

    Private Sub CtlLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A button whose back color is 238,238,248 keeps its hover border when the mouse leaves.
        ' Any other button gets its border reset to its back color, which hides it again.
        If CType(sender.backcolor, Color) <> Color.FromArgb(238, 238, 248) Then
            sender.FlatAppearance.BorderColor = sender.BackColor
        End If
    End Sub

    ''' <summary>
    ''' Shows employee data
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SelectEmployee(ByVal sender As Button, ByVal e As EventArgs)

        Dim Handle As Boolean
        Handle = False
        If FindActiveUSR(mSchedule) Then
            ' sender.Tag is an Object, so the > -1 comparison against the stored ID is made at run
            ' time.
            If mSchedule.Visible And sender.Tag > -1 Then
                Handle = True
                mSchedule.SetNewEmployee(sender.Tag)
            End If
        End If
        If FindActiveUSR(mTimeBank) Then
            If mTimeBank.Visible And sender.Tag > -1 Then
                Handle = True
                mTimeBank.SetNewEmployee(sender.Tag)
            End If
        End If
        If FindActiveUSR(mManualTime) Then
            If mManualTime.Visible And sender.Tag > -1 Then
                Handle = True
                mManualTime.SetNewEmployee(sender.Tag)
            End If
        End If
        If FindActiveUSR(mPunchAlter) Then
            If mPunchAlter.Visible And sender.Tag > -1 Then
                Handle = True
                mPunchAlter.SetNewEmployee(sender.Tag)
                ' The punch editor also receives the current user when one is logged in.
                If mUser IsNot Nothing Then mPunchAlter.User = mUser
            End If
        End If
        If FindActiveUSR(mCorrectionLog) Then
            If mCorrectionLog.Visible And sender.Tag > -1 Then
                Handle = True
                mCorrectionLog.EmployeeID = sender.Tag
            End If
        End If
        ' When no view took the ID, including every click on the add button, mEmployees gets the
        ' Tag and the employee panel is shown.
        If Not Handle Then
            mEmployees.EmployeeID = sender.Tag
            ShowEmployeePanel()
        End If

        ' Focus moves to the employee title button last, after SetToolButtonFocus has handled the
        ' clicked button.
        SetToolButtonFocus(sender)
        btnTitleEmployee.Focus()
    End Sub

    ' Toolbox buttons: a click selects, a right button press prepares the context menu.
    Private Sub lNewProject_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectProjectButton(sender, e)
    End Sub

    Private Sub lProject_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectProjectButton(sender, e)
    End Sub

    Private Sub lProject_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' Only a right press prepares the context menu; left clicks are handled by the Click
        ' handler.
        If e.Button = Windows.Forms.MouseButtons.Right Then SetContextMenuProject(sender, e)
    End Sub

    Private Sub lNewEmployee_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectEmployee(sender, e)
    End Sub

    Private Sub lEmployee_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectEmployee(sender, e)
    End Sub

    Private Sub lEmployee_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then SetContextMenuEmployee(sender, e)
    End Sub

    Private Sub lNewCustomer_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectCustomerButton(sender, e)
    End Sub

    Private Sub lCustomer_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectCustomerButton(sender, e)
    End Sub

    Private Sub lCustomer_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then SetContextMenuCustomer(sender, e)
    End Sub

    ''' <summary>
    ''' Returns True when rTarget is a direct child of the selected tab. With no tabs it returns
    ''' False early. When the tab does not hold the target, the empty Else falls out of the
    ''' function, which in Visual Basic returns the default False.
    ''' </summary>
    Private Function FindActiveUSR(ByRef rTarget As Object) As Boolean
        If tabInstances.TabCount = 0 Then Return False
        If tabInstances.SelectedTab.Controls.Contains(rTarget) Then
            Return True
        Else

        End If
    End Function

    ''' <summary>
    ''' Copies the children first because Controls.Clear empties the collection, and the references
    ''' are still needed to dispose them afterwards. Each button's Image is read before the button
    ''' is disposed and is then disposed too, since every button built in this class got its own new
    ''' Bitmap.
    ''' </summary>
    Private Sub DisposeToolBoxButtons(ByVal rPanel As Control)
        Dim lOldControls As New List(Of Control)
        For Each lOld As Control In rPanel.Controls
            lOldControls.Add(lOld)
        Next
        rPanel.Controls.Clear()
        For Each lOld As Control In lOldControls
            Dim lOldButton As Button = TryCast(lOld, Button)
            Dim lOldImage As Image = Nothing
            If lOldButton IsNot Nothing Then lOldImage = lOldButton.Image
            lOld.Dispose()
            If lOldImage IsNot Nothing Then lOldImage.Dispose()
        Next
    End Sub

End Class
