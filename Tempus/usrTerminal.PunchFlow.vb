Partial Public Class usrTerminal
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills the register grid with the employee's punches from the start of the current week up to
    ''' now, then shows it. The columns are day of week, time in, time out and time worked.
    ''' </summary>
    Private Sub ShowRegister()
        Dim lstPunch As New List(Of cPunch)
        Dim PointedPunch As cPunch
        Dim mSchedule As New cSchedule
        Dim StartSunday As Date = Nothing
        lblServiceEmployeeName.Text = mEmployee.FirstName & " " & mEmployee.LastName
        ' Steps back by the day-of-week index to reach this week's Sunday. For example, on a
        ' Wednesday, DayOfWeek is 3, so three days are subtracted. On a Sunday it subtracts zero
        ' and stays on today.
        StartSunday = Now.Date.AddDays(0 - Now.DayOfWeek)
        ' The schedule for the same range is loaded first because it is passed into
        ' GetPunchHistory. The -1, the Nothing filters and the All statuses ask for every punch in
        ' the range.
        mSchedule.LoadSchedule(mEmployee.ID, StartSunday, Now)
        lstPunch = mEmployee.GetPunchHistory(mEmployee.ID, StartSunday, Now, -1, Nothing, Nothing, Nothing, Nothing, cPunch.ShowPaidStatus.All, cPunch.ShowBilledStatus.All, mSchedule)
        dtgRegister.Rows.Clear()

        For Each PointedPunch In lstPunch
            dtgRegister.Rows.Add()
            dtgRegister.Rows(dtgRegister.RowCount - 1).Cells(0).Value = PointedPunch.TimeIN.DayOfWeek
            dtgRegister.Rows(dtgRegister.RowCount - 1).Cells(1).Value = PointedPunch.TimeIN.ToString
            dtgRegister.Rows(dtgRegister.RowCount - 1).Cells(2).Value = PointedPunch.TimeOUT.ToString
            ' TimeWorked is shown as h:mm. Hours is the TimeSpan hour component (0 to 23) and the
            ' minutes are padded to two digits, so 9 h 5 min shows as "9:05".
            dtgRegister.Rows(dtgRegister.RowCount - 1).Cells(3).Value = PointedPunch.TimeWorked.Hours.ToString & ":" & PointedPunch.TimeWorked.Minutes.ToString.PadLeft(2, "0"c)
        Next

        ShowPanel(pnlRegister)

    End Sub

    ''' <summary>
    ''' Reads the employee's current punch state and compares it with the state being requested. On
    ''' a match it redisplays the message for that state and returns True, so PunchIn, PunchOut and
    ''' PunchBreak exit without recording a duplicate punch. It also creates mPunchInfo if it is
    ''' missing, and the callers rely on that object afterwards.
    ''' </summary>
    Private Function IsPunchStateSameAsRequested(ByVal StateRequested As cPunch.PunchState) As Boolean

        Dim CurrentPunchState As cPunch.PunchState

        If mPunchInfo Is Nothing Then mPunchInfo = New cPunch

        ' The state is read back into CurrentPunchState, and mPunchInfo is passed as the object to
        ' fill with the current punch data.
        mPunchInfo.GetEmployeeCurrentState(mEmployee.ID, CurrentPunchState, mPunchInfo)

        If CurrentPunchState = StateRequested Then

            Select Case CurrentPunchState
                Case cPunch.PunchState._IN
                    SetState_In()
                Case cPunch.PunchState._InPause
                    SetState_InPause()
                Case cPunch.PunchState._Out
                    SetState_Out()
            End Select

            Return True

        Else

            Return False

        End If


    End Function

    ''' <summary>
    ''' Makes sPanel the only visible Panel among the control's direct children and gives focus to
    ''' that panel's input box. Passing Nothing hides every panel, and callers use this as a blank
    ''' screen while a punch is processed. tmrState is stopped during the switch and restarted at
    ''' the end even if something throws, because the Catch swallows the exception.
    ''' </summary>
    Private Sub ShowPanel(ByRef sPanel As Panel)

        Dim c As Object
        tmrState.Enabled = False
        Try
            For Each c In Me.Controls
                If TypeOf (c) Is Panel Then
                    If c IsNot sPanel Then
                        c.visible = False
                    Else
                        c.visible = True
                    End If
                End If
            Next

            If sPanel Is pnlMAINHome Then
                txtMat.Focus()
            ElseIf sPanel Is pnlMAINmsg Then
                txtMatSISO.Focus()
            ElseIf sPanel Is pnlMAINproject Then
                txtProject.Text = ""
                txtProject.Focus()
            Else
                ' Panels with no input box of their own take focus on the user control itself, so
                ' keystrokes are not left in a hidden text box.
                Me.Focus()
            End If

            If sPanel IsNot Nothing Then sPanel.Visible = True

            ' DoEvents lets the hide/show repaint happen before the caller goes on to slower punch
            ' work.
            Application.DoEvents()
            ' Each panel change restarts the inactivity counter and the grid row cursor, so a
            ' newly shown grid is always navigated from its first row.
            mInnerDelay = 0
            mRowSelection = 0
        Catch ex As Exception
        End Try

        tmrState.Enabled = True

    End Sub

    ''' <summary>
    ''' Records a punch-in for mEmployee, tagged with the chosen project and this terminal's ID. In
    ''' a project switch it first closes the running punch through PunchOut while mProjectSwitch is
    ''' still True, so PunchOut skips its own screen update. It then reuses that punch's TimeOUT as
    ''' the new start time, so the two segments join with no gap. Otherwise it exits if the employee
    ''' is already in, or punches in at Now.
    ''' </summary>
    Private Sub PunchIn()
        Dim PunchResult As cPunch.PunchState
        Dim PunchTime As Date = Nothing

        If mEmployee Is Nothing Then Exit Sub

        ShowPanel(Nothing)

        If mProjectSwitch Then

            ' mProjectSwitch must still be True during this call and only be cleared afterwards.
            ' Clearing it earlier would make PunchOut show the "Au Revoir" screen in the middle of
            ' the switch.
            PunchOut()
            mProjectSwitch = False

            ' mPunchInfo is guaranteed to exist here because PunchOut has called
            ' IsPunchStateSameAsRequested, which creates it.
            mPunchInfo = mPunchInfo.GetLastPunchInfo(mEmployee.ID)

            PunchTime = mPunchInfo.TimeOUT

        Else
            If IsPunchStateSameAsRequested(cPunch.PunchState._IN) Then Exit Sub

            mPunchInfo = mPunchInfo.GetLastPunchInfo(mEmployee.ID)

            PunchTime = Now

        End If


        ' With a project chosen, the project, its master and the master's customer are copied onto
        ' the punch. Without one, only CustomerID is reset to 0, and ProjectID and ProjectMasterID
        ' keep whatever GetLastPunchInfo loaded.
        If mProject IsNot Nothing Then

            mPunchInfo.ProjectID = mProject.ID
            mPunchInfo.ProjectMasterID = mProject.GetMasterID(mProject.ID)
            mPunchInfo.CustomerID = mProject.GetCustomerID(mPunchInfo.ProjectMasterID)
        Else

            mPunchInfo.CustomerID = 0

        End If

        PunchResult = mPunchInfo.Punch(mEmployee.ID, PunchTime, mPunchInfo.ProjectID, mPunchInfo.ProjectMasterID, False, mTerminal.ID)

        picEmployee.Image = mEmployee.Photo
        lblEmployeeName.Text = mEmployee.FirstName & " " & mEmployee.LastName


        ' _NoPunch is treated like a successful punch-in for display, so the welcome screen also
        ' appears in that case.
        If PunchResult = cPunch.PunchState._IN Or PunchResult = cPunch.PunchState._NoPunch Then
            SetState_In()
        End If

    End Sub

    ''' <summary>
    ''' Shows the welcome message panel and clears the badge box, so the next employee starts typing
    ''' from an empty field.
    ''' </summary>
    Private Sub SetState_In()

        txtMat.Text = ""
        ShowPanel(pnlMAINmsg)
        lblMessageIN.Text = "Bienvenue"
        mInnerDelay = 0

    End Sub

    ''' <summary>
    ''' Records a punch-out at Now with project IDs 0 and the break flag False. It exits early if
    ''' the employee is already out. During a project switch the screen is left untouched, because
    ''' PunchIn shows the result.
    ''' </summary>
    Private Sub PunchOut()
        Dim PunchResult As cPunch.PunchState

        If mEmployee Is Nothing Then Exit Sub
        If IsPunchStateSameAsRequested(cPunch.PunchState._Out) Then Exit Sub

        ShowPanel(Nothing)

        PunchResult = mPunchInfo.Punch(mEmployee.ID, Now, 0, 0, False)

        If mProjectSwitch = False Then

            picEmployee.Image = mEmployee.Photo
            lblEmployeeName.Text = mEmployee.FirstName & " " & mEmployee.LastName

            If PunchResult = cPunch.PunchState._Out Then
                SetState_Out()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the goodbye message panel and clears the badge box.
    ''' </summary>
    Private Sub SetState_Out()

        txtMat.Text = ""
        ShowPanel(pnlMAINmsg)
        lblMessageIN.Text = "Au Revoir"
        mInnerDelay = 0

    End Sub

    ''' <summary>
    ''' Records a break by calling Punch with the break flag True. It skips if the employee is
    ''' already on pause. The pause screen is shown only when Punch reports _Out.
    ''' </summary>
    Private Sub PunchBreak()
        Dim PunchResult As cPunch.PunchState

        If mEmployee Is Nothing Then Exit Sub
        If IsPunchStateSameAsRequested(cPunch.PunchState._InPause) Then Exit Sub

        ShowPanel(Nothing)
        PunchResult = mPunchInfo.Punch(mEmployee.ID, Now, 0, 0, True)

        picEmployee.Image = mEmployee.Photo
        lblEmployeeName.Text = mEmployee.FirstName & " " & mEmployee.LastName

        If PunchResult = cPunch.PunchState._Out Then
            SetState_InPause()
        End If

    End Sub


    ''' <summary>
    ''' Shows the pause message. Unlike the in and out states, it does not clear txtMat.
    ''' </summary>
    Private Sub SetState_InPause()

        ShowPanel(pnlMAINmsg)
        lblMessageIN.Text = "En Pause"
        mInnerDelay = 0

    End Sub

    ''' <summary>
    ''' Handles keys on the password panel. Return checks the password, while Escape or the keypad *
    ''' returns to the home screen.
    ''' </summary>
    Private Sub ValidatePnlPassword(ByVal uKeyCode As Keys)

        Select Case uKeyCode
            Case Keys.Return
                RemovePanelPassword()

            Case Keys.Escape, Keys.Multiply

                ShowPanel(pnlMAINHome)

        End Select

    End Sub

    ''' <summary>
    ''' Moves the highlighted register row with Down or the keypad +, and Up or the keypad -. The
    ''' movement is bounded to 0 through the last row, and the grid is scrolled so the selected row
    ''' is the first one displayed.
    ''' </summary>
    Private Sub ValidatePnlRegister(ByVal uKeyCode As Keys)

        Select Case uKeyCode
            Case Keys.Return, Keys.Escape

                RemovePanelRegister()

            Case Keys.Add, Keys.Down

                If mRowSelection < dtgRegister.Rows.Count - 1 Then
                    dtgRegister.Rows(mRowSelection).Selected = False
                    mRowSelection = mRowSelection + 1
                    dtgRegister.Rows(mRowSelection).Selected = True
                    dtgRegister.FirstDisplayedScrollingRowIndex = mRowSelection
                End If

            Case Keys.Subtract, Keys.Up

                If mRowSelection > 0 Then
                    dtgRegister.Rows(mRowSelection).Selected = False
                    mRowSelection = mRowSelection - 1
                    dtgRegister.Rows(mRowSelection).Selected = True
                    dtgRegister.FirstDisplayedScrollingRowIndex = mRowSelection
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Maps keypad or top-row digits on the menu panel to actions: 0 finishes the project, 1 or
    ''' Enter punches out, 2 starts a break, 3 switches project and 5 goes back. mProjectSwitch is
    ''' cleared first, so only key 3 leaves a switch pending.
    ''' </summary>
    Private Sub ValidatePnlGoto(ByVal uKeyCode As Keys)

        mProjectSwitch = False

        Select Case uKeyCode

            Case Keys.NumPad0, Keys.D0
                SetProjectAsFinished()

            Case Keys.NumPad5, Keys.D5
                RemovePanelGoto()

            Case Keys.NumPad1, Keys.D1, Keys.Return
                PanelGoto_PunchOut()

            Case Keys.NumPad2, Keys.D2
                PanelGoto_GoPause()

            Case Keys.NumPad3, Keys.D3
                PanelGoto_SwitchProject()

        End Select

    End Sub

    Private Sub RemovePanelRegister()

        ShowPanel(pnlMAINHome)

    End Sub

    ''' <summary>
    ''' Compares the typed password with the employee's stored password. A match opens the weekly
    ''' register. A mismatch shows the error and returns home.
    ''' </summary>
    Private Sub RemovePanelPassword()

        If txtPassword.Text = mEmployee.Password Then
            ShowRegister()
        Else
            lblError.Text = "Échec de l'authentification. Mot de passe invalide"
            lblError.Visible = True
            ShowPanel(pnlMAINHome)
        End If

    End Sub

    Private Sub RemovePanelGoto()

        ShowPanel(pnlMAINHome)

    End Sub

    Private Sub PanelGoto_PunchOut()

        ShowPanel(Nothing)
        PunchOut()

    End Sub


    ''' <summary>
    ''' Hides only the menu panel before PunchBreak, which then blanks the screen itself through
    ''' ShowPanel(Nothing).
    ''' </summary>
    Private Sub PanelGoto_GoPause()

        pnlMAINGoto.Visible = False
        PunchBreak()

    End Sub

    ''' <summary>
    ''' Starts a project change. mProject is cleared so LoadProjects rebuilds the top-level list.
    ''' The pending mProjectSwitch makes the later PunchIn close the current punch first.
    ''' </summary>
    Private Sub PanelGoto_SwitchProject()

        mProjectSwitch = True 'We change project, so we need to punchout with punchdate = next punchin
        mProject = Nothing
        LoadProjects()
        ShowPanel(pnlMAINproject)

    End Sub

    ''' <summary>
    ''' Fills dtgProjectList. When mProject is Nothing, it lists active top-level projects behind an
    ''' extra "Aucun projet" row. Otherwise it lists mProject's sub-projects. mDecalIndex records
    ''' how many leading rows are not list items, so that grid row r maps to mListProject(r -
    ''' mDecalIndex).
    ''' </summary>
    Private Sub LoadProjects()
        Dim LocalProj As cProject

        ' The grid is disabled, and DoEvents applied, while rows are cleared and rebuilt, so
        ' clicks and keys cannot act on a half-filled list.
        dtgProjectList.Enabled = False
        Application.DoEvents()

        dtgProjectList.Rows.Clear()

        If mProject Is Nothing Then
            ' A new empty cProject becomes the root. It stays in mProject, so PanelProject_Cancel
            ' can later recognise the root level by its ID being 0 or less.
            mProject = New cProject 'New root project
            mListProject = mProject.GetListProjects(cProject.ProjectActive.Active, False)

            dtgProjectList.Rows.Add()

            ' Column 0 holds the 1-based row number, since Rows.Count is read after Add. This is
            ' the number the operator types on the keypad. With three top-level projects, the rows
            ' are numbered 1 for "Aucun projet" and 2 to 4 for the projects.
            dtgProjectList.Rows(dtgProjectList.Rows.Count - 1).Cells(0).Value = dtgProjectList.Rows.Count.ToString
            dtgProjectList.Rows(dtgProjectList.Rows.Count - 1).Cells(1).Value = "--"
            dtgProjectList.Rows(dtgProjectList.Rows.Count - 1).Cells(2).Value = "Aucun projet"

            mDecalIndex = 1 ' to take into account root project

        Else
            mListProject = mProject.SubProjects
            mDecalIndex = 0

        End If

        For Each LocalProj In mListProject

            dtgProjectList.Rows.Add()

            ' JobNumber and Title are written only when present, so cells for missing values stay
            ' empty. txtProject_KeyUP skips empty job-number cells.
            dtgProjectList.Rows(dtgProjectList.Rows.Count - 1).Cells(0).Value = dtgProjectList.Rows.Count.ToString
            If LocalProj.JobNumber IsNot Nothing Then dtgProjectList.Rows(dtgProjectList.Rows.Count - 1).Cells(1).Value = LocalProj.JobNumber.ToString
            If LocalProj.Title IsNot Nothing Then dtgProjectList.Rows(dtgProjectList.Rows.Count - 1).Cells(2).Value = LocalProj.Title

        Next

        dtgProjectList.Enabled = True

        mRowSelection = 0

    End Sub

    ''' <summary>
    ''' Keypad navigation of the project list. + or Down and - or Up move the selection within
    ''' bounds and scroll to it. Enter validates the selected row, and * cancels. Every key restarts
    ''' the inactivity counter.
    ''' </summary>
    Private Sub txtProject_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProject.KeyDown

        mInnerDelay = 0

        If e.KeyCode = Keys.Add Or e.KeyCode = Keys.Down Then

            If mRowSelection < dtgProjectList.Rows.Count - 1 Then
                dtgProjectList.Rows(mRowSelection).Selected = False
                mRowSelection = mRowSelection + 1
                dtgProjectList.Rows(mRowSelection).Selected = True
                txtProject.Text = dtgProjectList.Rows(mRowSelection).Cells(0).Value
                dtgProjectList.FirstDisplayedScrollingRowIndex = mRowSelection
            End If

            ' The box is emptied after each arrow move, even though the row number was just
            ' written into it, so the next typed digits begin a fresh search.
            txtProject.Text = ""

        ElseIf e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.Up Then

            If mRowSelection > 0 Then
                dtgProjectList.Rows(mRowSelection).Selected = False
                mRowSelection = mRowSelection - 1
                dtgProjectList.Rows(mRowSelection).Selected = True
                txtProject.Text = dtgProjectList.Rows(mRowSelection).Cells(0).Value
                dtgProjectList.FirstDisplayedScrollingRowIndex = mRowSelection
            End If

            txtProject.Text = ""

        ElseIf e.KeyCode = Keys.Enter Then

            ' Suppressing the Enter keypress stops it from reaching the text box as a character or
            ' a beep.
            e.SuppressKeyPress = True

            PanelProject_Validate()

        ElseIf e.KeyCode = Keys.Multiply Then

            PanelProject_Cancel()

        End If

    End Sub

    ''' <summary>
    ''' Searches the project list as keypad digits are typed, after removing any + or - characters.
    ''' Up to two characters are matched exactly against the row number in column 0. Three or more
    ''' are matched as a substring of the job number in column 1, and the first matching row is
    ''' taken. For example, "4" selects row 4, while "123" selects the first project whose job
    ''' number contains "123".
    ''' </summary>
    Private Sub txtProject_KeyUP(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProject.KeyUp
        Dim sTitle As String = String.Empty
        Dim sComp As String = String.Empty
        Dim drg As DataGridViewRow

        If e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9 Then

            For Each drg In dtgProjectList.Rows
                sComp = Replace(Replace(txtProject.Text, "-", ""), "+", "")
                ' This guards against Replace returning Nothing for an empty box, so the Length
                ' check below cannot throw.
                If sComp Is Nothing Then sComp = String.Empty
                If sComp.Length > 2 Then
                    If drg.Cells(1).Value IsNot Nothing Then
                        sTitle = drg.Cells(1).Value
                        If sTitle.Contains(sComp) Then
                            dtgProjectList.Rows(dtgProjectList.Rows.IndexOf(drg)).Selected = True
                            mRowSelection = dtgProjectList.Rows.IndexOf(drg)
                            ' In job-number mode the scan stops at the first hit, so rows after it
                            ' keep their previous selection state. Number mode scans every row and
                            ' deselects all non-matches.
                            Exit For
                        Else
                            dtgProjectList.Rows(dtgProjectList.Rows.IndexOf(drg)).Selected = False
                        End If
                    End If
                Else
                    If drg.Cells(0).Value = sComp.ToString() Then
                        dtgProjectList.Rows(dtgProjectList.Rows.IndexOf(drg)).Selected = True
                        mRowSelection = dtgProjectList.Rows.IndexOf(drg)
                    Else
                        dtgProjectList.Rows(dtgProjectList.Rows.IndexOf(drg)).Selected = False
                    End If
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Shared by both badge boxes. It clears txtMat whenever the home panel is hidden, so typing on
    ''' another screen does not accumulate into a badge number. It also suppresses the Enter
    ''' keypress.
    ''' </summary>
    Private Sub txtMat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMat.KeyDown, txtMatSISO.KeyDown

        mInnerDelay = 0
        If Me.pnlMAINHome.Visible = False Then
            txtMat.Text = ""
            Application.DoEvents()
        End If
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown

        mInnerDelay = 0
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If

    End Sub

    ''' <summary>
    ''' Central key dispatcher for the badge boxes. Keys go to the menu panel or the register panel
    ''' when either is visible. Otherwise, on the home or message screen, Enter reads the typed
    ''' value. It is handled as a terminal command code or as a badge or RFID number. For a badge,
    ''' the employee's last punch state decides the next step: the menu or punch-out if the employee
    ''' is in, punch-in if the employee is on pause, and project selection or punch-in if the
    ''' employee is out.
    ''' </summary>
    Private Sub txtMat_KeyUp(ByVal sender As System.Windows.Forms.TextBox, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMat.KeyUp, txtMatSISO.KeyUp

        Dim BadgeNotFoundMsg As String = String.Empty
        Dim PunchState As cPunch.PunchState
        Dim strMatricule As String = String.Empty
        Dim lngRTC As Integer = 0

        ' Gestion des cles clavier
        mInnerDelay = 0

        If pnlMAINGoto.Visible Then

            ValidatePnlGoto(e.KeyCode)

        ElseIf pnlRegister.Visible Then

            ValidatePnlRegister(e.KeyCode)

        ElseIf pnlMAINHome.Visible = False And pnlMAINmsg.Visible = False Then

            'ScreenReserved by another control ==> Not handled here
            sender.Text = ""

        Else

            ' The text is copied and the box cleared before any handling, so each badge read
            ' starts with an empty field.
            If e.KeyCode = Keys.Enter And sender.Text <> "" Then

                strMatricule = sender.Text
                sender.Text = ""


                ' These codes arm service mode. The next valid badge then opens the service menu
                ' instead of punching.
                If strMatricule = "*99" Or strMatricule = "*" Or strMatricule = "0" Then

                    strMatricule = ""
                    mInnerDelay = 0
                    mServiceAccessible = True
                    lblMsg1.ForeColor = Color.Green
                    lblMsg1.Text = "Accès aux services; Entrez votre matricule maintenant"

                ElseIf strMatricule = "/30" Then

                    End

                ElseIf strMatricule = "/747" Then

                    LaunchSettings()
                    strMatricule = ""

                ElseIf strMatricule = "egg" Then

                    frmManager.ShowDialog()
                    strMatricule = ""

                ElseIf strMatricule = "com" Then

                    frmClient.ShowDialog()
                    strMatricule = ""

                ElseIf strMatricule = "/800" Then

                    RaiseEvent SetSize(800, 600)
                    strMatricule = ""

                ElseIf strMatricule = "/1024" Then

                    RaiseEvent SetSize(1024, 768)
                    strMatricule = ""

                ElseIf strMatricule = "/640" Then

                    RaiseEvent SetSize(640, 480)
                    strMatricule = ""

                Else
                    BadgeNotFoundMsg = String.Empty

                    mEmployee = New cEmployee
                    ' Values longer than six characters are looked up as RFID keys, and shorter
                    ' ones as badge numbers. For example, "1234" is looked up as a badge, while an
                    ' eight-character tag is looked up as RFID. The lookup yields an employee ID,
                    ' and any value of 0 or less counts as not found.
                    If strMatricule.Length > 6 Then
                        lngRTC = mEmployee.GetIDofRFID(strMatricule, False)
                        BadgeNotFoundMsg = "Clé RFID # "
                    Else
                        lngRTC = mEmployee.GetIDofBadge(strMatricule, False)
                        BadgeNotFoundMsg = "Le matricule #"
                    End If

                    If lngRTC > 0 Then
                        mEmployee.LoadEmployee(lngRTC, True)

                        ' In service mode no punch is recorded at all. The employee either gets
                        ' the service menu or an access-refused message.
                        If mServiceAccessible And mEmployee.SAE Then
                            strMatricule = ""
                            ShowServiceMenu()
                            Exit Sub
                        ElseIf mServiceAccessible And mEmployee.SAE = False Then
                            strMatricule = ""
                            lblError.Text = "Accès refusé"
                            lblError.Visible = True
                            Exit Sub
                        End If

                        picGotoEmployee.Image = mEmployee.Photo
                        lblGotoEmployeeName.Text = mEmployee.FirstName & " " & mEmployee.LastName

                        mPunchInfo = New cPunch
                        mPunchInfo = mEmployee.GetLastPunchInfo(lngRTC)
                        ' The last punch state selects the flow. If the employee is in, it leads
                        ' to the menu or a direct punch-out, depending on ShowMenuOut. If the
                        ' employee is on pause, it leads to a punch-in with no project. If the
                        ' employee is out or has never punched, it leads to project selection.
                        PunchState = mPunchInfo.GetLastPunchState(lngRTC)

                        If PunchState = cPunch.PunchState._IN Then

                            If mEmployee.ShowMenuOut Then

                                ShowProjectState()

                                ShowPanel(pnlMAINGoto)

                            Else
                                PanelGoto_PunchOut()
                            End If


                        ElseIf PunchState = cPunch.PunchState._InPause Then

                            mProject = Nothing
                            PunchIn()

                        ElseIf PunchState = cPunch.PunchState._Out Or PunchState = cPunch.PunchState._NoPunch Then

                            'On charge les projets qui peuvent etre affectez a cet employé

                            mProject = Nothing
                            LoadProjects()

                            ' Project selection is skipped when there are no active projects or
                            ' when the employee is flagged SISO. The employee is then punched in
                            ' directly.
                            If mListProject.Count = 0 Or mEmployee.SISO Then

                                PunchIn()

                            Else
                                ShowPanel(pnlMAINproject)
                                lblProject.Text = "Projets"
                                lblRoot.Text = ""

                            End If
                        End If

                    Else
                        lblError.Text = BadgeNotFoundMsg & strMatricule & " est invalide."
                        strMatricule = ""
                        lblError.Visible = True
                    End If

                End If
                strMatricule = ""

            End If

        End If

    End Sub

    ''' <summary>
    ''' Acts on the highlighted project row. Row 0 at the root level is "Aucun projet" and punches
    ''' in with the root object still in mProject. Otherwise the row, shifted by mDecalIndex, picks
    ''' a project. It is punched into only when it has no sub-projects and sits on the last level of
    ''' its project type. Any other project is opened as the next level down.
    ''' </summary>
    Private Sub PanelProject_Validate()
        If mRowSelection = 0 And mDecalIndex = 1 Then
            PunchIn()
        Else
            mProject = mListProject((mRowSelection - mDecalIndex))

            ' GetLevelCount is compared with Level + 1, so Level counts from 0. For example, for a
            ' type with 3 levels, only a project at Level 2 with no sub-projects is final.
            If mProject.SubProjects.Count = 0 And mProjectType.GetLevelCount(mProject.ProjectTypeID) = mProject.Level + 1 Then
                PunchIn()
            Else
                ' Si un sous projet est choisi, nous chargeons le niveau inferieur
                lblProject.Text = mProjectType.GetLevelName(mProject.ProjectTypeID, mProject.Level + 1)
                lblSelectProject.Text = "Veuillez sélectionner un/une " & lblProject.Text
                ' lblRoot builds a breadcrumb of the chosen parents, with each title followed by "
                ' \ ".
                lblRoot.Text = lblRoot.Text & mProject.Title & " \ "

                If mProject.SubProjects.Count = 0 Then
                    ' When no sub-projects are loaded on a non-final project, it is reloaded by ID
                    ' so that LoadProjects can list its children.
                    mProject = mProject.GetProject(mProject.ID)
                End If

                LoadProjects()
                txtProject.Text = ""
                mInnerDelay = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Backs out of project selection. At the root level, where mProject.ID is 0 or less, it
    ''' abandons any pending switch and returns home. At a deeper level it resets the labels and
    ''' reloads the top-level list.
    ''' </summary>
    Private Sub PanelProject_Cancel()

        If mProject.ID <= 0 Then

            pnlMAINproject.Visible = False
            mProjectSwitch = False

            txtMat.Text = ""
            ShowPanel(pnlMAINHome)
        Else

            mProject = Nothing
            lblRoot.Text = ""
            lblProject.Text = "Projects"
            lblSelectProject.Text = "Veuillez sélectionner un projet"

            LoadProjects()
        End If

    End Sub

    Private Sub btnEnterProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnterProject.Click

        PanelProject_Validate()

    End Sub


    Private Sub lnkOptions_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOptions.LinkClicked


        LaunchSettings()

    End Sub

    ''' <summary>
    ''' Opens the settings control in a maximized, topmost modal form with the state timer stopped.
    ''' After the dialog closes, it reloads settings and re-subscribes the terminal, ignoring any
    ''' failure there. It then disposes of the form and restarts the terminal.
    ''' </summary>
    Private Sub LaunchSettings()

        tmrState.Enabled = False
        Dim uSettingIHM As New Form
        mCtlSettings = New usrSettings
        uSettingIHM.WindowState = FormWindowState.Maximized
        uSettingIHM.TopMost = True
        uSettingIHM.BringToFront()
        uSettingIHM.Text = "Paramètres"
        ' DoEvents lets the maximized size apply before the settings control copies the form's
        ' Width and Height.
        Application.DoEvents()
        mCtlSettings.Width = uSettingIHM.Width
        mCtlSettings.Height = uSettingIHM.Height
        mCtlSettings.Top = 0
        mCtlSettings.Left = 0
        mCtlSettings.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        mCtlSettings.IsLockedForTerminal = True
        mCtlSettings.Visible = True
        uSettingIHM.Controls.Clear()
        uSettingIHM.Controls.Add(mCtlSettings)
        mCtlSettings.RefForm = uSettingIHM
        mCtlSettings.Visible = True

        ' ShowDialog blocks until the settings form closes, so the reload below always sees the
        ' saved values.
        uSettingIHM.ShowDialog()
        Try
            mSettings.LoadSettings(Nothing)
            SubscribeTerminal()
        Catch ex As Exception
        End Try

        uSettingIHM.Dispose()
        StartTerminal()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LaunchSettings()
    End Sub

    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        PanelGoto_PunchOut()
    End Sub

    Private Sub btnBreak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBreak.Click

        PanelGoto_GoPause()

    End Sub

    Private Sub btnProjectAlt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectAlt.Click

        PanelGoto_SwitchProject()

    End Sub

    Private Sub btnGotoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGotoBack.Click

        RemovePanelGoto()
    End Sub

    Private Sub btnProjectCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectCancel.Click

        PanelProject_Cancel()
    End Sub

    Private Sub btnRegisterBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegisterBack.Click
        RemovePanelRegister()
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        SetProjectAsFinished()
    End Sub

    Private Sub btnEmployeeServices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployeeServices.Click
        ShowServiceMenu()
    End Sub

    Private Sub btnPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPassword.Click
        RemovePanelPassword()
    End Sub
End Class
