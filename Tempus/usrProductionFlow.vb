''' <summary>
''' Hosts a production floor plan that works in two modes. In designer mode the user adds, drags,
''' resizes and deletes plan elements, and saves them as cFlowElement rows of the chosen cFlowPan.
''' In view mode LoadPan rebuilds the plan scaled by mZoom, and tmrSync polls active punches. On
''' each tick SyncProd turns punches into usrFlowProject controls and places them in sections or
''' under terminals, then positions usrFlowEmployee controls next to their project, their terminal
''' or an out section. The placement helpers share the control lists and find occupied slots by
''' matching Left or Top values, so LoadPan must fill mFlowSections and mListUsrTerminals first.
''' </summary>
Public Class usrProductionFlow
    ''' <summary>
    ''' When True, the toolbar and grid are shown and elements can be edited; when False, the
    ''' timer-driven live view runs instead.
    ''' </summary>
    Private mModeDesigner As Boolean
    ''' <summary>
    ''' Element currently framed by the xyShaper and xyMover handles; it is Nothing when no element
    ''' is selected.
    ''' </summary>
    Private SelectedControl As Control
    ''' <summary>
    ''' Grab offset inside a handle, taken at the start of a drag. An X value of 0 marks that no
    ''' drag is in progress, so the next left-button move captures a new offset.
    ''' </summary>
    Private mMouseRefPoint_X As Integer
    Private mMouseRefPoint_Y As Integer
    ''' <summary>
    ''' Handle position read on each mouse move and used as the base for its new position.
    ''' </summary>
    Private mMousePos_X As Integer
    Private mMousePos_Y As Integer
    Private mTerminal As usrFlowTerminal
    Private mSection As New usrFlowSection
    ''' <summary>
    ''' Source of the pan menu, filled by GetPans with a placeholder entry of ID 0 followed by the
    ''' stored pans.
    ''' </summary>
    Private mPans As New List(Of cFlowPan)
    ''' <summary>
    ''' Pan being shown or edited; it is Nothing until one is chosen, and LoadPan does nothing while
    ''' it is Nothing.
    ''' </summary>
    Private mPan As cFlowPan = Nothing
    ''' <summary>
    ''' IDs of stored elements removed in designer mode. SavePan applies them, and choosing another
    ''' pan clears them.
    ''' </summary>
    Private mListDelete As New List(Of Integer)
    ''' <summary>
    ''' Stored ID of the selected element, read from Tag for labels and from the ID member for other
    ''' elements; only positive values are queued for deletion.
    ''' </summary>
    Private mSelectedID As Integer

    ''' <summary>
    ''' Property panels added to this control's Controls at load and shown beside the element whose
    ''' properties are requested; their Done events write the chosen values back to that element.
    ''' </summary>
    Private WithEvents mPropertiesTerminal As New usrFlowTerminalProperties
    Private WithEvents mPropertiesSection As New usrFlowSectionProperties

    Private mProjectSubList As New List(Of cProject)
    Private mProjectMasterList As New List(Of cProject)
    ''' <summary>
    ''' Scale from stored element coordinates to screen pixels. It is forced to 1 in designer mode,
    ''' so saved positions equal screen positions.
    ''' </summary>
    Private mZoom As Double = 1

    ''' <summary>
    ''' Active projects returned by the last GetProjects call; their count is compared with
    ''' mListUsrProjects to decide whether a rebuild is needed.
    ''' </summary>
    Private mProjects As New List(Of cProject)
    ''' <summary>
    ''' mListUsrProjects holds one control per active project per JobsToDo section, built by
    ''' GetProjects. The InActivity list holds the controls derived from current punches, built by
    ''' AddProjects.
    ''' </summary>
    Private WithEvents mListUsrProjects As New List(Of usrFlowProject)
    Private mListUsrProjectInActivity As New List(Of usrFlowProject)
    ''' <summary>
    ''' One control per employee loaded by GetEmployees; each control stays hidden until a placement
    ''' routine positions it, and it is repositioned on every sync.
    ''' </summary>
    Private mListUsrEmployeeInActivity As New List(Of usrFlowEmployee)
    ''' <summary>
    ''' Terminal controls created by LoadPan, searched by terminal ID when attaching projects and
    ''' employees.
    ''' </summary>
    Private mListUsrTerminals As New List(Of usrFlowTerminal)
    ''' <summary>
    ''' Active punches from the last sync. An empty list makes SyncProd reload employees, customers
    ''' and projects, which is why LoadPan and AdjustToScreen clear it.
    ''' </summary>
    Private mPunches As New List(Of cPunch)
    ''' <summary>
    ''' Punches from the previous tick, compared with the current ones by count only, to decide
    ''' whether to play the sound.
    ''' </summary>
    Private mOldPunchesBuffer As New List(Of cPunch)
    ''' <summary>
    ''' Sections of the loaded pan in element order. The placement loops take the first section that
    ''' fits, so this order decides ties.
    ''' </summary>
    Private mFlowSections As New List(Of usrFlowSection)
    Private mCustomers As New List(Of hCustomers)

    ''' <summary>
    ''' Unscaled right and bottom extents of the plan, measured by GetMaxPanSize at zoom 1;
    ''' AdjustToScreen divides the control's size by them.
    ''' </summary>
    Private mPanWidth As Integer
    Private mPanHeight As Integer
    ''' <summary>
    ''' Dashed or dotted rectangle shapes built for view-mode sections; LoadPan empties the list
    ''' before rebuilding.
    ''' </summary>
    Private mCanvasSection As New List(Of Object)
    ''' <summary>
    ''' Tick counter for tmrSync_Tick. LoadPan sets it to -2 so the first tick reaches -1 and
    ''' refreshes every project; after that, the in-production projects are refreshed every 60
    ''' ticks.
    ''' </summary>
    Private lTmrInt As Integer = -2
    ''' <summary>
    ''' Popup showing one project's details. While it is visible, SyncProd skips re-placing
    ''' projects, and employee controls are not brought to the front.
    ''' </summary>
    Private WithEvents mDetailsProjects As New usrFlowProjectDetails

    ''' <summary>
    ''' Direction used by MovePan.
    ''' </summary>
    Public Enum Axis
        X
        Y
    End Enum
    ''' <summary>
    ''' Raised once a save has stored the pan and its elements and has reloaded the pan list.
    ''' </summary>
    Public Event Updated()
    ''' <summary>
    ''' Progress message for the host: the text, a progress value and its maximum. SyncProd sends 50
    ''' of 100 while preparing and 0 with a ready text when it is done.
    ''' </summary>
    Public Event ShowMsg(ByVal Message As String, ByVal ProgVal As Integer, ByVal ProgMax As Integer)

    ''' <summary>
    ''' Set by LoadPan and cleared by GetProjects; while it is True, GetProjects rebuilds its
    ''' controls even when the project count has not changed.
    ''' </summary>
    Private mCommitRefresh As Boolean = False
    ''' <summary>
    ''' Setting the property calls ToggleMode at once. Switching to designer mode reloads the pan at
    ''' zoom 1, while switching it off only hides the toolbar and grid without reloading.
    ''' </summary>
    Public Property ModeDesigner() As Boolean
        Get
            Return mModeDesigner
        End Get
        Set(ByVal value As Boolean)
            mModeDesigner = value
            ToggleMode()
        End Set
    End Property
    ''' <summary>
    ''' Only stores the factor; the layout changes at the next LoadPan, and AdjustToScreen or
    ''' designer mode can overwrite the value.
    ''' </summary>
    Public Property Zoom() As Double
        Get
            Return mZoom
        End Get
        Set(ByVal value As Double)
            mZoom = value
        End Set
    End Property

    ''' <summary>
    ''' Loads at zoom 1 first so GetMaxPanSize can measure unscaled extents; AdjustToScreen then
    ''' fits the plan to the control and loads it again at the new scale.
    ''' </summary>
    Public Sub LoadPan(ByVal Pan As cFlowPan)
        mPan = Pan
        mZoom = 1
        LoadPan()
        AdjustToScreen()
    End Sub

    ''' <summary>
    ''' Clicking the empty canvas clears the selection and hides both handles, the property panels
    ''' and the details popup.
    ''' </summary>
    Private Sub usrProductionFlow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        xyShaper.Visible = False
        xyMover.Visible = False
        SelectedControl = Nothing
        mPropertiesTerminal.Visible = False
        mPropertiesSection.Visible = False

        mDetailsProjects.Visible = False
    End Sub

    ''' <summary>
    ''' A double-click refits the plan, using the same load, measure and scale sequence as
    ''' LoadPan(Pan).
    ''' </summary>
    Private Sub usrProductionFlow_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        mZoom = 1
        LoadPan()
        AdjustToScreen()
    End Sub

    ''' <summary>
    ''' Picks the smaller of the width and height ratios so the whole plan fits. Example: a control
    ''' of 1000 by 600 and a plan of 2000 by 800 give ratios of 0.5 and 0.75, so mZoom becomes 0.5.
    ''' Designer mode keeps zoom 1, and a zero extent leaves the layout untouched.
    ''' </summary>
    Public Sub AdjustToScreen()
        Dim dRatioX As Double
        Dim dRatioY As Double

        If mModeDesigner Then
            mZoom = 1
            Return
        End If

        If mPanWidth <= 0 Or mPanHeight <= 0 Then Return
        dRatioX = Me.Width / mPanWidth
        dRatioY = Me.Height / mPanHeight

        If dRatioX <= dRatioY Then
            mZoom = dRatioX
        Else
            mZoom = dRatioY
        End If
        ' Emptying the punches makes the next SyncProd reload employees, customers and projects
        ' for the rescaled layout.
        mPunches.Clear()

        LoadPan()
    End Sub

    ''' <summary>
    ''' Public so the host form can forward key releases to it. In designer mode each arrow key
    ''' shifts the whole plan 5 pixels in its direction; other keys, and any key in view mode, do
    ''' nothing.
    ''' </summary>
    Public Sub SendKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Down Then
            If mModeDesigner Then
                If e.KeyCode = Keys.Left Then
                    MovePan(Axis.X, -5)
                ElseIf e.KeyCode = Keys.Right Then
                    MovePan(Axis.X, 5)
                ElseIf e.KeyCode = Keys.Up Then
                    MovePan(Axis.Y, -5)
                ElseIf e.KeyCode = Keys.Down Then
                    MovePan(Axis.Y, 5)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The untyped loop variable resolves left and top through late binding. Every child except the
    ''' toolbar moves, including the handles and property panels, and the shifted positions are what
    ''' SavePan stores.
    ''' </summary>
    Private Sub MovePan(ByVal uAxis As Axis, ByVal Value As Integer)
        Dim mControl
        For Each mControl In Me.Controls
            If mControl IsNot ToolStrip1 Then
                If uAxis = Axis.X Then
                    mControl.left = mControl.left + Value
                Else
                    mControl.top = mControl.top + Value
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The panels are hidden before being added, so they appear only on request. GetPans then fills
    ''' the pan menu, and ToggleMode applies the current mode.
    ''' </summary>
    Private Sub usrProductionFlow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        xyShaper.Visible = False
        xyMover.Visible = False

        mPropertiesTerminal.Visible = False
        mPropertiesSection.Visible = False
        mDetailsProjects.Visible = False

        GetPans()

        Me.Controls.Add(mPropertiesTerminal)
        Me.Controls.Add(mPropertiesSection)
        Me.Controls.Add(mDetailsProjects)

        ToggleMode()
    End Sub
    ''' <summary>
    ''' Only the designer branch reloads the pan; that reload resets zoom to 1 and stops the timer
    ''' inside LoadPan.
    ''' </summary>
    Private Sub ToggleMode()
        If mModeDesigner Then
            ToolStrip1.Visible = True
            Me.BackgroundImage = My.Resources.ResShared.ImgGrid
            LoadPan()
        Else
            ToolStrip1.Visible = False
            Me.BackgroundImage = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Shared Clicked handler for all editable elements; outside designer mode it only hides the
    ''' details popup. It places the handles at the element's corners. Example: an element at 100,50
    ''' sized 80 by 40 with a 10 by 10 mover puts the mover at 90,40 and the shaper at 180,90.
    ''' </summary>
    Private Sub SelectControl(ByVal Sender As Object, ByVal e As System.EventArgs)
        If mModeDesigner Then
            If TypeOf Sender Is Windows.Forms.LinkLabel Then
                ' Labels are plain LinkLabels, so their stored ID lives in Tag; the other flow
                ' controls are read through a late-bound ID member.
                mSelectedID = Sender.Tag
            Else
                mSelectedID = Sender.ID
            End If

            SelectedControl = Sender
            If TypeOf SelectedControl Is usrFlowSection Then
                ' Sections stay at the back so the elements drawn inside them remain visible and
                ' reachable.
                SelectedControl.SendToBack()
            End If

            ' Resets the drag sentinel so the next handle drag captures a fresh grab offset.
            mMouseRefPoint_X = 0
            xyShaper.Left = SelectedControl.Left + SelectedControl.Width
            xyShaper.Top = SelectedControl.Top + SelectedControl.Height
            xyMover.Left = SelectedControl.Left - xyMover.Width
            xyMover.Top = SelectedControl.Top - xyMover.Height
            xyShaper.Visible = True
            xyMover.Visible = True

            mPropertiesTerminal.Visible = False
            mPropertiesSection.Visible = False
        End If

        mDetailsProjects.Visible = False
    End Sub
    Private Sub ShowDetails(ByVal Sender As Object, ByVal ID As Integer)
        Dim uProject As New cProject

        uProject = uProject.GetProject(ID, True)

        mDetailsProjects.Project = uProject
        mDetailsProjects.Left = Sender.Left
        mDetailsProjects.Top = Sender.Top
        mDetailsProjects.Visible = True
        mDetailsProjects.BringToFront()
        mDetailsProjects.Visible = True
    End Sub
    ''' <summary>
    ''' Resizing: the handle follows the mouse, and the element's size becomes the distance from its
    ''' top-left corner to the handle. Example: an element at Left 100 with the handle moved to Left
    ''' 220 gets Width 120. The check reads the static MouseButtons state, and releasing the button
    ''' resets the sentinel.
    ''' </summary>
    Private Sub xyShaper_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xyShaper.MouseMove
        sender.BringToFront()
        If MouseButtons = Windows.Forms.MouseButtons.Left Then
            If mMouseRefPoint_X = 0 Then
                mMouseRefPoint_X = e.X
                mMouseRefPoint_Y = e.Y
            End If
            mMousePos_X = CType(sender.Left, Integer)
            mMousePos_Y = CType(sender.Top, Integer)

            ' The new position keeps the original grab point under the cursor: the current
            ' position plus the pointer's offset from where the handle was grabbed.
            sender.Left = mMousePos_X + e.X - mMouseRefPoint_X
            sender.Top = mMousePos_Y + e.Y - mMouseRefPoint_Y

            SelectedControl.Width = sender.Left - SelectedControl.Left
            SelectedControl.Height = sender.Top - SelectedControl.Top
        Else
            mMouseRefPoint_X = 0
        End If
    End Sub
    ''' <summary>
    ''' Moving: the element's top-left corner follows the mover's bottom-right corner, and the
    ''' shaper moves to the element's new bottom-right corner so the size is kept. Any exception,
    ''' such as SelectedControl being Nothing, ends the move silently.
    ''' </summary>
    Private Sub xyMover_MouseMove(ByVal sender As System.Windows.Forms.Label, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xyMover.MouseMove
        Try
            sender.BringToFront()
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If mMouseRefPoint_X = 0 Then
                    mMouseRefPoint_X = e.X
                    mMouseRefPoint_Y = e.Y
                End If
                mMousePos_X = CType(sender.Left, Integer)
                mMousePos_Y = CType(sender.Top, Integer)

                sender.Left = mMousePos_X + e.X - mMouseRefPoint_X
                sender.Top = mMousePos_Y + e.Y - mMouseRefPoint_Y

                SelectedControl.Left = sender.Left + sender.Width
                SelectedControl.Top = sender.Top + sender.Height

                xyShaper.Left = SelectedControl.Left + SelectedControl.Width
                xyShaper.Top = SelectedControl.Top + SelectedControl.Height

                ' After a move, sections go back behind everything else, while any other element
                ' comes to the front.
                If TypeOf SelectedControl Is usrFlowSection Then
                    SelectedControl.SendToBack()
                Else
                    SelectedControl.BringToFront()
                End If
            Else
                mMouseRefPoint_X = 0
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub xyShaper_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xyShaper.Click
    End Sub
    ''' <summary>
    ''' New elements appear at the canvas centre; the Double results of the halving are converted to
    ''' Integer pixels on assignment. Wiring Clicked and ShowProperties makes them selectable and
    ''' editable like loaded terminals.
    ''' </summary>
    Private Sub AddTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddTerminal.Click
        mTerminal = New usrFlowTerminal
        mTerminal.Left = Me.Width / 2
        mTerminal.Top = Me.Height / 2

        Me.Controls.Add(mTerminal)

        AddHandler mTerminal.Clicked, AddressOf SelectControl
        AddHandler mTerminal.ShowProperties, AddressOf ShowTerminalProperties
    End Sub
    ''' <summary>
    ''' Same centring and wiring as AddTerminal_Click, but linked to the section properties panel.
    ''' </summary>
    Private Sub AddSection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddSection.Click
        mSection = New usrFlowSection
        mSection.Left = Me.Width / 2
        mSection.Top = Me.Height / 2

        Me.Controls.Add(mSection)

        AddHandler mSection.Clicked, AddressOf SelectControl
        AddHandler mSection.ShowProperties, AddressOf ShowSectionProperties
    End Sub
    ''' <summary>
    ''' Walls, desks and paths are usrFlowPlanComponent instances that differ only by TypeComponent
    ''' and starting width. They have no properties panel, only selection.
    ''' </summary>
    Private Sub AddWall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddWall.Click
        Dim uWall As New usrFlowPlanComponent
        uWall.Left = Me.Width / 2
        uWall.Top = Me.Height / 2
        uWall.Width = 150
        uWall.TypeComponent = usrFlowPlanComponent.ComponentType.Wall

        Me.Controls.Add(uWall)
        uWall.BringToFront()
        AddHandler uWall.Clicked, AddressOf SelectControl
    End Sub
    Private Sub AddDesk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddDesk.Click
        Dim uDesk As New usrFlowPlanComponent
        uDesk.Left = Me.Width / 2
        uDesk.Top = Me.Height / 2
        uDesk.Width = 10
        uDesk.TypeComponent = usrFlowPlanComponent.ComponentType.Desk

        Me.Controls.Add(uDesk)
        uDesk.BringToFront()
        AddHandler uDesk.Clicked, AddressOf SelectControl
    End Sub
    ''' <summary>
    ''' Labels are grey LinkLabels that are never underlined. AutoSize is off so the user's resize
    ''' sets the box, and the Resize handler then rescales the font to the new height.
    ''' </summary>
    Private Sub addLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles addLabel.Click
        Dim uLabel As New Windows.Forms.LinkLabel
        uLabel.Left = CType(Me.Width / 2, Integer)
        uLabel.Top = CType(Me.Height / 2, Integer)
        uLabel.Width = 40
        uLabel.Height = 15
        uLabel.Text = "IDENTIFICATION"
        uLabel.LinkBehavior = Windows.Forms.LinkBehavior.NeverUnderline
        uLabel.LinkColor = Color.Gray
        uLabel.DisabledLinkColor = Color.Gray
        uLabel.Enabled = True

        Me.Controls.Add(uLabel)
        uLabel.BringToFront()
        uLabel.TextAlign = ContentAlignment.TopLeft
        uLabel.AutoSize = False

        ' Passes the Click arguments through; AdjustTextToLabel does not read its second
        ' parameter.
        AdjustTextToLabel(uLabel, e)

        AddHandler uLabel.Click, AddressOf SelectControl
        AddHandler uLabel.DoubleClick, AddressOf ShowLabelProperties
        AddHandler uLabel.Resize, AddressOf AdjustTextToLabel
    End Sub
    Private Sub AddPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddPath.Click
        Dim uPath As New usrFlowPlanComponent
        uPath.Left = CType(Me.Width / 2, Integer)
        uPath.Top = CType(Me.Height / 2, Integer)
        uPath.Width = 20
        uPath.TypeComponent = usrFlowPlanComponent.ComponentType.FloorPath

        Me.Controls.Add(uPath)
        uPath.BringToFront()
        AddHandler uPath.Clicked, AddressOf SelectControl
    End Sub

    ''' <summary>
    ''' Removes the selected element from the canvas at once but defers the stored deletion:
    ''' positive IDs are queued for SavePan, while elements without a positive ID simply disappear.
    ''' </summary>
    Private Sub Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Delete.Click
        If SelectedControl IsNot Nothing Then
            If mSelectedID > 0 Then
                mListDelete.Add(mSelectedID)
            End If
            Me.Controls.Remove(SelectedControl)
            SelectedControl = Nothing
            xyShaper.Visible = False
            xyMover.Visible = False
        End If
    End Sub
    Public Function GetToolStrip() As ToolStrip
        Return ToolStrip1
    End Function
    ''' <summary>
    ''' Rebuilds mPans and the menu, starting with a placeholder named Nouveau (ID 0, white
    ''' background code 15) followed by the stored pans. Menu items carry only the name, so
    ''' SelectMnuPan matches them back by text.
    ''' </summary>
    Public Sub GetPans()
        Dim Pan As New cFlowPan
        Dim mLine As cFlowPan

        mPans.Clear()

        Pan.ID = 0
        Pan.Name = "Nouveau"
        Pan.BackColor = 15
        mPans.Add(Pan)


        ' The placeholder instance is also used to call GetList for the stored pans.
        mPans.AddRange(Pan.GetList)
        mnuPans.DropDownItems.Clear()
        For Each mLine In mPans
            mnuPans.DropDownItems.Add(mLine.Name)
        Next
    End Sub
    ''' <summary>
    ''' Clears every flow control, then recreates the elements of mPan scaled by mZoom, wiring the
    ''' same handlers as the Add buttons. It resets the punch, section, terminal, employee and
    ''' canvas lists, sets mCommitRefresh and lTmrInt for the next ticks, and enables the timer only
    ''' in view mode.
    ''' </summary>
    Public Sub LoadPan()
        Dim FlowElement As New cFlowElement
        Dim mFlowElements As List(Of cFlowElement)
        Dim mLine As cFlowElement
        Dim mNewComponent As usrFlowPlanComponent
        Dim mNewSection As usrFlowSection
        Dim mNewTerminal As usrFlowTerminal
        Dim mNewLabel As Windows.Forms.LinkLabel
        Dim mCanvasSectionItem As elrovo.powerpacks.vs.RectangleShape
        Dim mControl As windows.forms.control
        Dim i As integer
        Dim mProject As usrFlowProject

        mCommitRefresh = True

        If mModeDesigner Then
            mZoom = 1
        End If

        lTmrInt = -2

        xyShaper.Visible = False
        xyMover.Visible = False

        ' Without a pan, the existing controls are left as they are.
        If mPan Is Nothing Then
            Exit Sub
        End If

        mFlowElements = FlowElement.GetList(mPan.ID)
        SetPanColor()


        ' Walks backwards so RemoveAt does not shift the indexes still to be visited, and DoEvents
        ' keeps the UI painting during long clears. Designer-only children such as the handles,
        ' toolbar and panels are kept.
        For i = Me.Controls.Count - 1 To 0 Step -1
            Application.DoEvents()
            If TypeOf Me.Controls(i) Is usrFlowPlanComponent Or TypeOf Me.Controls(i) Is usrFlowSection Or TypeOf Me.Controls(i) Is usrFlowTerminal Or TypeOf Me.Controls(i) Is usrFlowProject Or TypeOf Me.Controls(i) Is Windows.Forms.LinkLabel Or TypeOf Me.Controls(i) Is usrFlowEmployee Or TypeOf Me.Controls(i) Is usrFlowProject Or TypeOf Me.Controls(i) Is usrFlowEmployee Then
                mControl = Me.Controls(i)
                Me.Controls.RemoveAt(i)
                mControl.Dispose()
            End If
        Next

        mPunches.Clear()
        mFlowSections.Clear()
        mListUsrProjectInActivity.Clear()
        mListUsrTerminals.Clear()
        mListUsrEmployeeInActivity.Clear()
        mCanvasSection.Clear()
        For Each mLine In mFlowElements
            Select Case mLine.ElementType
                ' Plan components scale both their position and their size by mZoom.
                Case cFlowElement.FlowElement.Type_Island, cFlowElement.FlowElement.Type_Wall, cFlowElement.FlowElement.Type_Desk, cFlowElement.FlowElement.Type_MetalDesk
                    mNewComponent = New usrFlowPlanComponent
                    mNewComponent.ID = mLine.ID
                    mNewComponent.Top = mLine.Y * mZoom
                    mNewComponent.Left = mLine.X * mZoom
                    mNewComponent.Width = mLine.Width * mZoom
                    mNewComponent.Height = mLine.Height * mZoom
                    mNewComponent.TypeComponent = mLine.ElementType
                    With mNewComponent
                        Me.Controls.Add(mNewComponent)
                        .Visible = True
                        .SendToBack()

                        AddHandler .Clicked, AddressOf SelectControl
                    End With
                    mNewComponent = Nothing
                Case cFlowElement.FlowElement.Type_Section
                    ' A section's ForceTerminal is loaded only when the element has a positive
                    ' ForceTerminalID.
                    Dim mSection As New usrFlowSection
                    mSection.ID = mLine.ID
                    mSection.Top = mLine.Y * mZoom
                    mSection.Left = mLine.X * mZoom
                    mSection.Width = mLine.Width * mZoom
                    mSection.Height = mLine.Height * mZoom
                    With mSection
                        Dim mTerminal As New cTerminal
                        If mLine.ForceTerminalID > 0 Then
                            mTerminal.Load(mLine.ForceTerminalID)
                            .ForceTerminal = mTerminal
                        End If
                        .ListTitle = mLine.GetTitles
                        .TypeContent = mLine.ContentType
                        Me.Controls.Add(mSection)
                        ' In view mode sections are hidden, and only an outline shape is kept in
                        ' mCanvasSection.
                        .Visible = mModeDesigner


                        ' Outline style depends on content: dashed at width 2 for jobs, dotted at
                        ' width 2 for pauses, and dotted at width 1 and 5 pixels shorter for
                        ' sections with a forced terminal. Other sections get no outline. Each
                        ' outline is shifted 5 pixels left and 1 pixel up from its section.
                        If Not mModeDesigner Then
                            If .TypeContent = usrFlowSection.Type_Content.JobsToDo Then
                                mCanvasSectionItem = New elrovo.powerpacks.vs.RectangleShape
                                mCanvasSectionItem.Left = mSection.Left - 5
                                mCanvasSectionItem.Top = mSection.Top - 1
                                mCanvasSectionItem.Width = mSection.Width
                                mCanvasSectionItem.Height = mSection.Height
                                mCanvasSectionItem.BorderStyle = Drawing2D.DashStyle.Dash
                                mCanvasSectionItem.BorderWidth = 2
                                mCanvasSectionItem.BorderColor = Color.Gray

                                mCanvasSection.Add(mCanvasSectionItem)

                            ElseIf .TypeContent = usrFlowSection.Type_Content.EmployeesPause Then
                                mCanvasSectionItem = New elrovo.powerpacks.vs.RectangleShape
                                mCanvasSectionItem.Left = mSection.Left - 5
                                mCanvasSectionItem.Top = mSection.Top - 1
                                mCanvasSectionItem.Width = mSection.Width
                                mCanvasSectionItem.Height = mSection.Height
                                mCanvasSectionItem.BorderStyle = Drawing2D.DashStyle.Dot
                                mCanvasSectionItem.BorderWidth = 2
                                mCanvasSectionItem.BorderColor = Color.Gray

                                mCanvasSection.Add(mCanvasSectionItem)
                            ElseIf .ForceTerminal.IsTerminal Then
                                mCanvasSectionItem = New elrovo.powerpacks.vs.RectangleShape
                                mCanvasSectionItem.Left = mSection.Left - 5
                                mCanvasSectionItem.Top = mSection.Top - 1
                                mCanvasSectionItem.Width = mSection.Width
                                mCanvasSectionItem.Height = mSection.Height - 5
                                mCanvasSectionItem.BorderStyle = Drawing2D.DashStyle.Dot
                                mCanvasSectionItem.BorderWidth = 1
                                mCanvasSectionItem.BorderColor = Color.Gray

                                mCanvasSection.Add(mCanvasSectionItem)
                            End If
                        End If

                        .SendToBack()
                        AddHandler .Clicked, AddressOf SelectControl
                        AddHandler .ShowProperties, AddressOf ShowSectionProperties
                        ' mFlowSections keeps element order, which the placement routines use to
                        ' pick the first fitting section.
                        mFlowSections.Add(mSection)
                    End With

                    mNewSection = Nothing
                ' Terminals and labels scale their position but keep their stored size, so below
                ' zoom 1 they keep their pixel size while the layout around them shrinks.
                Case cFlowElement.FlowElement.Type_Terminal
                    Dim mTerminal As New usrFlowTerminal
                    mTerminal.ID = mLine.ID
                    mTerminal.Top = mLine.Y * mZoom
                    mTerminal.Left = mLine.X * mZoom
                    mTerminal.Width = mLine.Width
                    mTerminal.Height = mLine.Height
                    With mTerminal
                        Dim cTerminal As New Tempus.cTerminal
                        ' A terminal element without a positive TerminalID keeps its default
                        ' Terminal value.
                        If mLine.TerminalID > 0 Then
                            cTerminal.Load(mLine.TerminalID)
                            .Terminal = cTerminal
                        End If

                        .Visible = True
                        Me.Controls.Add(mTerminal)
                        mListUsrTerminals.Add(mTerminal)
                        .BringToFront()

                        AddHandler .Clicked, AddressOf SelectControl
                        AddHandler .ShowProperties, AddressOf ShowTerminalProperties
                    End With
                    mNewTerminal = Nothing
                Case cFlowElement.FlowElement.Type_Label
                    Dim mtstLabel As New Windows.Forms.LinkLabel
                    mNewLabel = mtstLabel
                    ' The stored ID goes into Tag because LinkLabel has no ID member; SavePan and
                    ' SelectControl read it back from there.
                    mNewLabel.Tag = mLine.ID

                    mNewLabel.Top = mLine.Y * mZoom
                    mNewLabel.Left = mLine.X * mZoom
                    mNewLabel.Width = mLine.Width
                    mNewLabel.Height = mLine.Height
                    mNewLabel.Text = mLine.Name

                    With mNewLabel
                        Me.Controls.Add(mtstLabel)
                        .TextAlign = ContentAlignment.TopLeft
                        .BringToFront()
                        .AutoSize = False
                        .LinkColor = Color.Gray
                        .LinkBehavior = Windows.Forms.LinkBehavior.NeverUnderline

                        ' Sets the font from the stored height before the Resize handler is wired.
                        AdjustTextToLabel(mNewLabel, Nothing)
                        AddHandler mNewLabel.Click, AddressOf SelectControl
                        AddHandler .DoubleClick, AddressOf ShowLabelProperties
                        AddHandler .Resize, AddressOf AdjustTextToLabel
                    End With

                    mNewLabel = Nothing
            End Select

        Next

        ' A second pass sends all sections to the back, because terminals and labels created after
        ' them were brought to the front.
        For Each mControl In Me.Controls
            If TypeOf mControl Is usrFlowSection Then
                mControl.SendToBack()
            End If
        Next

        ' These controls were already disposed by the clearing loop; emptying the lists keeps
        ' later syncs from reusing them.
        For Each mProject In mListUsrProjectInActivity
            Me.Controls.Remove(mProject)
        Next
        mListUsrProjectInActivity.Clear()
        mListUsrEmployeeInActivity.Clear()

        ' The sync timer runs only in view mode.
        If mModeDesigner Then
            tmrSync.Enabled = False
        Else
            tmrSync.Enabled = True
        End If
        ' Extents are measured only in view mode at zoom 1; see GetMaxPanSize.
        GetMaxPanSize()
    End Sub
    ''' <summary>
    ''' Maps stored code 0 to black and code 15 to WhiteSmoke, and ticks the matching menu item; any
    ''' other code leaves both the colour and the ticks as they were.
    ''' </summary>
    Private Sub SetPanColor()
        If mPan.BackColor = 0 Then
            Me.BackColor = Color.Black
            BlancToolStripMenuItem.Checked = False
            NoirToolStripMenuItem.Checked = True
        ElseIf mPan.BackColor = 15 Then
            Me.BackColor = Color.WhiteSmoke
            BlancToolStripMenuItem.Checked = True
            NoirToolStripMenuItem.Checked = False

        End If
    End Sub
    ''' <summary>
    ''' Records the furthest right and bottom edges of components, sections and labels; terminals
    ''' and runtime project or employee controls are not counted. Example: a wall at Left 900 with
    ''' width 150 and a section ending at 820 give mPanWidth 1050. It is skipped in designer mode or
    ''' at any zoom other than 1, so the values stay unscaled.
    ''' </summary>
    Private Sub GetMaxPanSize()
        Dim mControl
        If mModeDesigner Or mZoom <> 1 Then Exit Sub
        mPanWidth = 0
        mPanHeight = 0
        For Each mControl In Me.Controls
            If TypeOf mControl Is usrFlowPlanComponent Or TypeOf mControl Is usrFlowSection Or TypeOf mControl Is Windows.Forms.LinkLabel Then
                If mControl.left + mControl.width > mPanWidth Then
                    mPanWidth = mControl.left + mControl.width
                End If

                If mControl.top + mControl.height > mPanHeight Then
                    mPanHeight = mControl.top + mControl.height
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes every element on the canvas as a cFlowElement of mPan, using current screen
    ''' positions; these equal stored coordinates because designer mode keeps zoom 1. It then
    ''' applies the queued deletions and reloads the pan from storage.
    ''' </summary>
    Private Sub SavePan()
        Dim mControl As Windows.Forms.Control
        Dim mtstComponent As usrFlowPlanComponent
        Dim mtstSection As usrFlowSection
        Dim mtstTerminal As usrFlowTerminal
        Dim mFT As New cFlowElement
        Dim mtstLabel As Windows.Forms.LinkLabel
        Dim iID As Integer

        For Each mControl In Me.Controls
            ' Plan components keep their own TypeComponent as element type, while sections,
            ' terminals and labels get a fixed type.
            If TypeOf mControl Is usrFlowPlanComponent Then
                mtstComponent = New usrFlowPlanComponent
                mtstComponent = CType(mControl, usrFlowPlanComponent)

                mFT = New cFlowElement()

                mFT.ID = mtstComponent.ID
                mFT.X = mtstComponent.Left
                mFT.Y = mtstComponent.Top
                mFT.Width = mtstComponent.Width
                mFT.Height = mtstComponent.Height
                mFT.ElementType = mtstComponent.TypeComponent
                mFT.PanID = mPan.ID
                mFT.Name = ""
                mFT.Title = ""

                mFT.Save()
            ElseIf TypeOf mControl Is usrFlowSection Then
                mtstSection = New usrFlowSection
                mtstSection = CType(mControl, usrFlowSection)

                mFT = New cFlowElement()

                mFT.ID = mtstSection.ID
                mFT.X = mtstSection.Left
                mFT.Y = mtstSection.Top
                mFT.Width = mtstSection.Width
                mFT.Height = mtstSection.Height
                mFT.ElementType = cFlowElement.FlowElement.Type_Section
                mFT.PanID = mPan.ID
                mFT.Name = ""
                mFT.SetTitle(mtstSection.ListTitle)
                mFT.ContentType = CType(mtstSection.TypeContent, usrFlowSection.Type_Content)
                ' A section without a forced terminal leaves ForceTerminalID at its default value.
                If mtstSection.ForceTerminal IsNot Nothing Then
                    mFT.ForceTerminalID = mtstSection.ForceTerminal.ID
                End If

                mFT.Save()
            ElseIf TypeOf mControl Is usrFlowTerminal Then
                mtstTerminal = New usrFlowTerminal
                mtstTerminal = CType(mControl, usrFlowTerminal)

                mFT = New cFlowElement

                mFT.ID = mtstTerminal.ID
                mFT.X = mtstTerminal.Left
                mFT.Y = mtstTerminal.Top
                mFT.Width = mtstTerminal.Width
                mFT.Height = mtstTerminal.Height
                mFT.ElementType = cFlowElement.FlowElement.Type_Terminal
                mFT.PanID = mPan.ID
                If mtstTerminal.Terminal IsNot Nothing Then
                    mFT.TerminalID = mtstTerminal.Terminal.ID
                End If
                mFT.Name = ""
                mFT.Title = ""

                mFT.Save()
            ElseIf TypeOf mControl Is Windows.Forms.LinkLabel Then
                mtstLabel = New Windows.Forms.LinkLabel
                mtstLabel = CType(mControl, Windows.Forms.LinkLabel)

                mFT = New cFlowElement

                ' The ID comes from Tag, which LoadPan sets; labels added in this session have an
                ' empty Tag.
                mFT.ID = mtstLabel.Tag
                mFT.X = mtstLabel.Left
                mFT.Y = mtstLabel.Top
                mFT.Width = mtstLabel.Width
                mFT.Height = mtstLabel.Height
                mFT.ElementType = cFlowElement.FlowElement.Type_Label
                mFT.PanID = mPan.ID
                mFT.Name = mtstLabel.Text
                mFT.Title = ""

                mFT.Save()
            End If
        Next

        ' Deletions run after all saves and only for positive IDs, and the list is emptied so a
        ' second save does not repeat them.
        mFT = New cFlowElement
        For Each iID In mListDelete
            If iID > 0 Then
                mFT.Delete(iID)
            End If
        Next
        mListDelete.Clear()

        ' Reloading rebuilds the canvas from storage, so what is shown afterwards is what was
        ' saved.
        LoadPan()
    End Sub
    ''' <summary>
    ''' Matches the clicked text against pan names and loads each match, so with duplicate names the
    ''' last match stays current. Pending deletions belong to the previous pan and are dropped.
    ''' </summary>
    Private Sub SelectMnuPan(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuPans.DropDownItemClicked
        Dim mPanTmp As cFlowPan
        mPan = Nothing
        mListDelete.Clear()
        For Each mPanTmp In mPans
            If e.ClickedItem.Text = mPanTmp.Name Then
                mPan = mPanTmp
                mnuPans.Text = mPan.Name
                LoadPan()
            End If
        Next

        ' Fallback when no name matched: an unsaved pan with the white background code.
        If mPan Is Nothing Then
            mPan = New cFlowPan
            mPan.ID = 0
            mPan.BackColor = 15
        End If

        ' Choosing the placeholder (ID 0) replaces it with a fresh cFlowPan named through an input
        ' box, while the canvas stays as LoadPan left it for ID 0. A cancelled box yields an empty
        ' name.
        If mPan.ID <= 0 Then
            mPan = New cFlowPan
            mPan.Name = InputBox("Veuillez spécifier un nom", "Production")
            mnuPans.Text = mPan.Name
        End If
    End Sub
    ''' <summary>
    ''' Saves the pan before its elements, because they take mPan.ID as their PanID, then refreshes
    ''' the menu so a new pan appears in it.
    ''' </summary>
    Private Sub tstSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstSave.Click
        If mPan Is Nothing Then
            Exit Sub
        End If
        mPan.Save()
        mnuPans.Text = mPan.Name
        SavePan()
        GetPans()

        RaiseEvent Updated()
    End Sub
    ''' <summary>
    ''' Designer mode only: opens the terminal panel to the right of the terminal, preset with the
    ''' terminal's current value.
    ''' </summary>
    Private Sub ShowTerminalProperties(ByVal sender As usrFlowTerminal, ByVal e As System.EventArgs)
        If mModeDesigner Then
            mPropertiesTerminal.Visible = True
            mPropertiesTerminal.SelectFlowTerminal(sender)
            mPropertiesTerminal.SelectedTerminal = sender.Terminal
            mPropertiesTerminal.Left = sender.Left + sender.Width
            mPropertiesTerminal.Top = sender.Top
            mPropertiesTerminal.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Edits the label text through an input box that is titled and prefilled with the current text
    ''' and placed just below the label. An empty answer, including Cancel, keeps the old text.
    ''' </summary>
    Private Sub ShowLabelProperties(ByVal sender As Windows.Forms.LinkLabel, ByVal e As System.EventArgs)
        Dim sText As String
        If mModeDesigner Then
            sText = InputBox("Entrez le texte de l'étiquette", sender.Text, sender.Text, sender.Left, sender.Top + sender.Height)
            If sText <> "" Then
                sender.Text = sText
            End If
        End If
    End Sub
    ''' <summary>
    ''' Done event from the terminal panel: copies the chosen terminal onto the edited control and
    ''' hides the panel.
    ''' </summary>
    Private Sub SelectedTerminal(ByRef sender As usrFlowTerminal) Handles mPropertiesTerminal.Done

        sender.Terminal = mPropertiesTerminal.SelectedTerminal

        mPropertiesTerminal.Visible = False

    End Sub
    ''' <summary>
    ''' Designer mode only: opens the section panel over the section's top-left corner, preloaded
    ''' with its title list, forced terminal and content type.
    ''' </summary>
    Private Sub ShowSectionProperties(ByVal sender As usrFlowSection, ByVal e As System.EventArgs)
        If mModeDesigner Then
            mPropertiesSection.Visible = True
            mPropertiesSection.SelectFlowSection(sender)

            mPropertiesSection.ListHeritances = sender.ListTitle
            mPropertiesSection.ForceTerminal = sender.ForceTerminal
            mPropertiesSection.SectionType = sender.TypeContent
            mPropertiesSection.Left = sender.Left
            mPropertiesSection.Top = sender.Top
            mPropertiesSection.BringToFront()
        End If

    End Sub
    ''' <summary>
    ''' Done event from the section panel: writes the titles, forced terminal and content type back
    ''' to the section; SavePan persists them later.
    ''' </summary>
    Private Sub SelectSectionParam(ByRef sender As usrFlowSection) Handles mPropertiesSection.Done

        sender.ListTitle = mPropertiesSection.ListHeritances
        sender.ForceTerminal = mPropertiesSection.ForceTerminal
        sender.TypeContent = mPropertiesSection.SectionType

        mPropertiesSection.Visible = False

    End Sub
    ''' <summary>
    ''' Picks an Arial point size from the label height, subtracting a margin that grows from 6 to
    ''' 12 as the height rises. Examples: a height of 15 gives 9 pt, 30 gives 21 pt, and 56 or more
    ''' gives 46 pt. Heights below 9 keep the current font.
    ''' </summary>
    Private Sub AdjustTextToLabel(ByVal sender As Windows.Forms.LinkLabel, ByVal e As System.EventArgs)
        Select Case sender.Height
            Case 9 To 18
                sender.Font = New Font("Arial", sender.Height - 6, FontStyle.Regular, GraphicsUnit.Point)
            Case 19 To 24
                sender.Font = New Font("Arial", sender.Height - 7, FontStyle.Regular, GraphicsUnit.Point)
            Case 25 To 29
                sender.Font = New Font("Arial", sender.Height - 8, FontStyle.Regular, GraphicsUnit.Point)
            Case 30 To 35
                sender.Font = New Font("Arial", sender.Height - 9, FontStyle.Regular, GraphicsUnit.Point)
            Case 36 To 40
                sender.Font = New Font("Arial", sender.Height - 10, FontStyle.Regular, GraphicsUnit.Point)
            Case 41 To 48
                sender.Font = New Font("Arial", sender.Height - 11, FontStyle.Regular, GraphicsUnit.Point)
            Case 49 To 55
                sender.Font = New Font("Arial", sender.Height - 12, FontStyle.Regular, GraphicsUnit.Point)
            Case Is > 55
                sender.Font = New Font("Arial", 46, FontStyle.Regular, GraphicsUnit.Point)
        End Select
    End Sub
    ''' <summary>
    ''' Fetches active projects and rebuilds mListUsrProjects unless the count is unchanged and no
    ''' reload is pending. Every JobsToDo section receives one control per project, stacked by
    ''' PlaceProjectInSection against lProjectList, which holds only the controls made in this call.
    ''' </summary>
    Private Sub GetProjects()
        Dim uSection As usrFlowSection
        Dim uProject As usrFlowProject
        Dim lProjectList As New List(Of usrFlowProject)
        Dim oProject As New cProject
        Dim uProjectParent As cProject

        mProjects = oProject.GetListProjects(cProject.ProjectActive.Active, _
                                             False, True)

        ' Only the count is compared; content changes with an equal count show up after LoadPan
        ' sets mCommitRefresh.
        If mProjects.Count = mListUsrProjects.Count And mCommitRefresh = False Then Exit Sub

        mCommitRefresh = False
        'Efface tous les projets de la section
        For Each uProject In mListUsrProjects
            Me.Controls.Remove(uProject)
            uProject.Dispose()
        Next
        mListUsrProjects.Clear()

        ' Sections whose content is not JobsToDo get no project controls.
        For Each uSection In mFlowSections
            'Si la section ne contient pas de travaux alors on passe à la suivante
            If uSection.TypeContent <> usrFlowSection.Type_Content.JobsToDo Then Continue For
            'Ajoute au pan les projets actifs
            For Each uProjectParent In mProjects
                uProject = New usrFlowProject
                uProject.MasterProject = uProjectParent
                uProject.Height = 30
                lProjectList.Add(uProject)
                mListUsrProjects.Add(uProject)
                Me.Controls.Add(uProject)
                AddHandler uProject.ShowDetails, AddressOf ShowDetails

                Call PlaceProjectInSection(uProject, uSection, False, lProjectList)
                uProject.Visible = True
            Next
        Next

    End Sub
    ''' <summary>
    ''' Performs one view-mode refresh. The first pass after LoadPan, and any pass with no active
    ''' punch, also reloads employees, customers and projects. It then reconciles the punch-based
    ''' project controls and places them unless the details popup is open. Finally it updates
    ''' employee data, positions employees and flags section projects that are in production.
    ''' </summary>
    Private Sub SyncProd()
        Dim zPunch As New cPunch
        Dim zProject As New cProject
        If mModeDesigner Then Exit Sub

        If mPunches.Count = 0 Then
            RaiseEvent ShowMsg("Préparation de la visionneuse...", 50, 100)
            GetEmployees()
            GetCustomers()
            Call GetProjects()
        End If
        mPunches = zPunch.GetPunchActive

        ' A change in the number of active punches plays the drop sound; WaitToComplete blocks
        ' until it ends, and the timer is off in the meantime.
        If mPunches.Count <> mOldPunchesBuffer.Count Then
            My.Computer.Audio.Play(My.Resources.ResShared.drop, AudioPlayMode.WaitToComplete)
        End If

        mOldPunchesBuffer.Clear()
        mOldPunchesBuffer.AddRange(mPunches)

        ' Order matters: stale controls are removed before new ones are added, and projects are
        ' placed before employees, which are positioned relative to them.
        Call RemoveProjects()
        Call AddProjects()
        Call RefreshDetailsCustomers()
        If Not mDetailsProjects.Visible Then Call PlaceProjectInPan(mListUsrProjectInActivity)
        Call RetrieveEmployeeMetaInfo()
        PlaceEmployeesInPan()
        Call SyncJobsWprod()
        RaiseEvent ShowMsg("Prêt", 0, 100)

    End Sub
    ''' <summary>
    ''' Keeps a punch-based control while at least one punch still matches it. Mould jobs match by
    ''' master ID, project ID and terminal; customer jobs match by customer ID and terminal.
    ''' Unmatched controls are collected first and removed after the loop, so the list is not
    ''' changed while it is being iterated.
    ''' </summary>
    Private Sub RemoveProjects()
        Dim lProjectToBeRemove As New List(Of usrFlowProject)
        Dim lResult As Boolean = False

        For Each uProject As usrFlowProject In mListUsrProjectInActivity
            lResult = False
            For Each uPunch As cPunch In mPunches
                If uPunch.ProjectMasterID > 0 Then
                    If uPunch.ProjectMasterID = uProject.Project.ProjectMasterID And uPunch.ProjectID = uProject.Project.ID And uPunch.TerminalID = uProject.TerminalID Then
                        lResult = True
                    End If
                ElseIf uPunch.CustomerID > 0 Then
                    If uPunch.CustomerID = uProject.CustomerID And uPunch.TerminalID = uProject.TerminalID Then
                        lResult = True
                    End If
                End If
            Next
            If Not lResult Then
                lProjectToBeRemove.Add(uProject)
            End If
        Next

        'Retire de la section les projets qui ont eté supprimés de la base.
        For Each uProject As usrFlowProject In lProjectToBeRemove
            Me.Controls.Remove(uProject)
            mListUsrProjectInActivity.Remove(uProject)
        Next
    End Sub
    ''' <summary>
    ''' Creates a control for each punch with a project or customer that is not yet shown at that
    ''' terminal. Master-project punches load both projects, while customer punches need the
    ''' customer in mCustomers. A punch with a ProjectID but neither a master nor a customer passes
    ''' the outer test yet creates nothing.
    ''' </summary>
    Private Sub AddProjects()
        Dim lResult As Boolean = False
        Dim lNewProjects As New List(Of usrFlowProject)
        Dim uNewProject As usrFlowProject
        Dim uProject As cProject

        For Each uPunch As cPunch In mPunches
            If uPunch.ProjectID > 0 Or uPunch.CustomerID > 0 Then
                lResult = False
                'Vérifie si le projet est déjà dans la section
                For Each uNewProject In mListUsrProjectInActivity
                    If uPunch.ProjectMasterID > 0 Then
                        If uPunch.ProjectMasterID = uNewProject.Project.ProjectMasterID And uPunch.ProjectID = uNewProject.Project.ID And uPunch.TerminalID = uNewProject.TerminalID Then
                            lResult = True
                        End If
                    ElseIf uPunch.CustomerID > 0 Then
                        If uPunch.CustomerID = uNewProject.CustomerID And uPunch.TerminalID = uNewProject.TerminalID Then
                            lResult = True
                        End If
                    End If
                Next
                If Not lResult Then
                    uNewProject = New usrFlowProject
                    'Travaux moules
                    If uPunch.ProjectMasterID > 0 Then
                        uProject = New cProject
                        uNewProject.Project = uProject.GetProject(uPunch.ProjectID)
                        uNewProject.MasterProject = uProject.GetProject(uPunch.ProjectMasterID)
                        uNewProject.TerminalID = uPunch.TerminalID
                        AddHandler uNewProject.ShowDetails, AddressOf ShowDetails
                        lNewProjects.Add(uNewProject)
                    ElseIf uPunch.CustomerID > 0 Then
                        For Each uClient As hCustomers In mCustomers
                            If uClient.ID = uPunch.CustomerID Then
                                uNewProject.CustomerID = uPunch.CustomerID
                                uNewProject.CustomerName = uClient.Info_Name
                                uNewProject.TerminalID = uPunch.TerminalID
                                uNewProject.Details = uPunch.Details
                                lNewProjects.Add(uNewProject)
                                Exit For
                            End If
                        Next
                    End If

                End If

            End If
        Next

        'Filtre les projets qui sont déjà dans la section
        For Each uNewProject In lNewProjects
            ' Accepted controls are appended to mListUsrProjectInActivity inside this loop, so two
            ' punches for the same project and terminal in one tick yield a single control. New
            ' controls are added without a position; PlaceProjectInPan sets it.
            lResult = False
            For Each uActiveProject As usrFlowProject In mListUsrProjectInActivity
                If Not uActiveProject.Project Is Nothing And Not uNewProject.Project Is Nothing Then
                    If uActiveProject.Project.ID = uNewProject.Project.ID And uActiveProject.TerminalID = uNewProject.TerminalID Then
                        lResult = True
                    End If
                ElseIf uActiveProject.CustomerID > 0 Then
                    If uActiveProject.CustomerID = uNewProject.CustomerID And uActiveProject.TerminalID = uNewProject.TerminalID Then
                        lResult = True
                    End If
                End If
            Next
            'Si non ajoute le projet dans la section
            If Not lResult Then
                Me.Controls.Add(uNewProject)
                mListUsrProjectInActivity.Add(uNewProject)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Copies punch Details onto customer controls; when several punches share a customer, the last
    ''' one in mPunches wins.
    ''' </summary>
    Private Sub RefreshDetailsCustomers()
        For Each uProject As usrFlowProject In mListUsrProjectInActivity
            For Each uPunch As cPunch In mPunches
                If uProject.CustomerID > 0 Then
                    If uProject.CustomerID = uPunch.CustomerID Then
                        uProject.Details = uPunch.Details
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds employee controls only when the loaded count differs from the current one. New
    ''' controls start hidden until a placement routine positions them.
    ''' </summary>
    Private Sub GetEmployees()
        Dim lEmployees As New List(Of cEmployee)
        Dim uEmployee As New cEmployee
        Dim uPunch As New cPunch
        Dim uProjectCtrl As usrFlowEmployee
        Dim uEmployeeCtrl As usrFlowEmployee

        lEmployees = uEmployee.LoadEmployees(False, True, False, "", "ID")

        If lEmployees.Count = mListUsrEmployeeInActivity.Count Then Exit Sub

        For Each uEmployeeCtrl In mListUsrEmployeeInActivity
            uEmployeeCtrl.Dispose()
            uEmployeeCtrl = Nothing
        Next
        mListUsrEmployeeInActivity.Clear()

        For Each uEmployee In lEmployees
            uEmployeeCtrl = New usrFlowEmployee
            uEmployeeCtrl.EmployeeID = uEmployee.ID
            uEmployeeCtrl.FirstName = uEmployee.FirstName
            uEmployeeCtrl.Badge = uEmployee.Badge
            uEmployeeCtrl.IsFemale = uEmployee.Female
            GetEmployeeTerminalIDProjectID(uEmployeeCtrl)
            mListUsrEmployeeInActivity.Add(uEmployeeCtrl)
            uEmployeeCtrl.Visible = False
            Me.Controls.Add(uEmployeeCtrl)
        Next
    End Sub
    ''' <summary>
    ''' Refreshed on the same first-pass condition as employees; AddProjects looks up customer names
    ''' in this list.
    ''' </summary>
    Private Sub GetCustomers()
        Dim oCustomer As New hCustomers

        mCustomers = oCustomer.GetList
    End Sub
    ''' <summary>
    ''' Refreshes terminal, project and customer data for the employee controls from the current
    ''' punches.
    ''' </summary>
    Private Sub RetrieveEmployeeMetaInfo()
        Dim uEmployee As usrFlowEmployee
        For Each uEmployee In mListUsrEmployeeInActivity
            GetEmployeeTerminalIDProjectID(uEmployee)
        Next
    End Sub
    ''' <summary>
    ''' Updates every employee control in mListUsrEmployeeInActivity from mPunches; the passed
    ''' control is not read. The last matching punch wins, and an employee with no active punch gets
    ''' zeros, which PlaceEmployeesInPan reads as not at a terminal.
    ''' </summary>
    Private Sub GetEmployeeTerminalIDProjectID(ByRef uEmployee As usrFlowEmployee)
        Dim uPunch As cPunch
        Dim lResult As Boolean = False

        'Récupère le dernier poste ou l'employé a pointé
        For Each uEmployeeCtrl As usrFlowEmployee In mListUsrEmployeeInActivity
            lResult = False
            For Each uPunch In mPunches
                If uPunch.EmployeeID = uEmployeeCtrl.EmployeeID Then
                    uEmployeeCtrl.TerminalID = uPunch.TerminalID
                    uEmployeeCtrl.ProjectID = uPunch.ProjectID
                    uEmployeeCtrl.CustomerID = uPunch.CustomerID
                    lResult = True
                End If
            Next

            If Not lResult Then
                uEmployeeCtrl.TerminalID = 0
                uEmployeeCtrl.ProjectID = 0
                uEmployeeCtrl.CustomerID = 0
            End If

        Next
    End Sub
    ''' <summary>
    ''' Tries four placements in order: a forced-terminal section the project fits strictly, then
    ''' one it fits through its terminal, then any section it fits loosely, and finally a spot under
    ''' its own terminal. The first match in mFlowSections order wins, and a placed project is then
    ''' passed to LinkJobToTerminal.
    ''' </summary>
    Private Sub PlaceProjectInPan(ByRef Projects As List(Of usrFlowProject))
        Dim TermExact As Boolean = False
        Dim lResult As Boolean = False

        For Each uProject As usrFlowProject In Projects
            uProject.Project.Title = uProject.Project.Title

            lResult = False
            'Si la section possède un terminal force alors le projet ne peut aller
            'que dans cette section
            If Not lResult Then
                For Each uSection As usrFlowSection In mFlowSections
                    If uProject.FitInSection(uSection, True) And uSection.ForceTerminal.ID > 0 Then
                        PlaceProjectInSection(uProject, uSection, True)
                        lResult = True
                        Exit For
                    End If
                Next
            End If

            'Section ou je peux mettre un projet avec un poste de travail rentable
            If Not lResult Then
                For Each uSection As usrFlowSection In mFlowSections
                    If uProject.FitInSectionWithTerminal(uSection) And uSection.ForceTerminal.ID > 0 Then
                        PlaceProjectInSection(uProject, uSection, True)
                        lResult = True
                        Exit For
                    End If
                Next
            End If

            'Ajoute le projet dans n'importe quelle section en bas du tableau
            If Not lResult Then
                For Each uSection As usrFlowSection In mFlowSections
                    If uProject.FitInSection(uSection, False) Then
                        PlaceProjectInSection(uProject, uSection, False)
                        lResult = True
                        Exit For
                    End If
                Next
            End If

            ' Last resort: beside its own terminal; a project matching no section or terminal
            ' keeps its current position.
            If Not lResult Then
                For Each uTerminal As usrFlowTerminal In mListUsrTerminals
                    If uTerminal.Terminal.ID = uProject.TerminalID Then
                        AttachProjectToTerminal(uProject, uTerminal)
                        lResult = True
                        Exit For
                    End If
                Next
            End If

            If lResult Then
                LinkJobToTerminal(uProject)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Centres the project 10 pixels below the terminal, then steps right past any other project or
    ''' employee whose Left equals the candidate. Example: a terminal at Left 200 with width 60 and
    ''' a project of width 40 give Left 210; a project already at 210 with width 40 moves it to 252.
    ''' </summary>
    Private Sub AttachProjectToTerminal(ByRef Project As usrFlowProject, ByRef Terminal As usrFlowTerminal)
        Dim iTopProject As Integer
        Dim iLeftProject As Integer
        Dim iTmpLeftProject As Integer
        Dim lResult As Boolean = False

        iLeftProject = CType(Terminal.Left + (Terminal.Width / 2) - (Project.Width / 2), Integer)
        iTopProject = Terminal.Top + Terminal.Height + 10

        iTmpLeftProject = iLeftProject

        lResult = False
        For Each uProject As usrFlowProject In mListUsrProjectInActivity
            If uProject IsNot Project Then
                If uProject.Left = iTmpLeftProject Then
                    iTmpLeftProject = iTmpLeftProject + uProject.Width + 2
                End If

            End If
        Next
        Dim uEst As usrFlowEmployee
        For Each uEst In mListUsrEmployeeInActivity
            If uEst.Left = iTmpLeftProject Then
                iTmpLeftProject = iTmpLeftProject + uEst.Width + 2
            End If
        Next

        Project.Left = iTmpLeftProject
        Project.Top = iTopProject
        Project.BringToFront()
    End Sub
    ''' <summary>
    ''' Overload that stacks the project against the punch-based controls.
    ''' </summary>
    Private Sub PlaceProjectInSection(ByRef Project As usrFlowProject, ByVal Section As usrFlowSection, ByVal ForceTerminal As Boolean)
        PlaceProjectInSection(Project, Section, ForceTerminal, mListUsrProjectInActivity)
    End Sub

    ''' <summary>
    ''' Starts at the section's top-left corner, 3 pixels down, and skips past each other control
    ''' sitting exactly on the candidate slot. In tall JobsToDo sections it moves downward,
    ''' otherwise rightward. Example: a tall section at 100,200 with a 30-high control at 100,203
    ''' puts the next project at 100,235.
    ''' </summary>
    Private Sub PlaceProjectInSection(ByRef Project As usrFlowProject, ByVal Section As usrFlowSection, ByVal ForceTerminal As Boolean, ByVal ProjectList As List(Of usrFlowProject))
        Dim iLeft As Integer = Section.Left
        Dim iHeight As Integer = Section.Top + 3

        For Each uProject As usrFlowProject In ProjectList
            If uProject IsNot Project Then
                If uProject.Left = iLeft And uProject.Top = iHeight Then
                    If Section.TypeContent = usrFlowSection.Type_Content.JobsToDo And Section.Height > Section.Width Then
                        iHeight = iHeight + uProject.Height + 2
                    Else
                        iLeft = iLeft + uProject.Width + 2
                    End If
                End If
            End If
        Next

        Project.Left = iLeft
        Project.Top = iHeight
        Project.BringToFront()
        Section.SendToBack()
    End Sub
    ''' <summary>
    ''' Sets each employee's status, then places the employee. One without a terminal goes to the
    ''' first out or pause section. Otherwise it goes to its project control, else the section
    ''' forced to its terminal, else under its terminal. An employee that matches none keeps its
    ''' last place.
    ''' </summary>
    Private Sub PlaceEmployeesInPan()
        Dim lResult As Boolean = False

        For Each uEmployee As usrFlowEmployee In mListUsrEmployeeInActivity
            lResult = False

            'Attribue un status pour l'employé
            'Au Travail -> son badge a été saisie dans un poste de travail durant les dernières heures
            uEmployee.SetStatus()

            'Si l'employé n'est pas dans un poste de travail on le place dans une section EmployeesOut
            If uEmployee.TerminalID = 0 Then
                uEmployee.Visible = True
                For Each uSection As usrFlowSection In mFlowSections
                    If uSection.TypeContent = usrFlowSection.Type_Content.EmployeesOut Or uSection.TypeContent = usrFlowSection.Type_Content.EmployeesPause Then
                        PlaceEmployeeToSectionOut(uEmployee, uSection, False)
                        Exit For
                    End If
                Next
            Else
                'L'employé est dans la section EmployeesInTerminal on l'attache a son projet.
                'Attache l'employé a son projet pour ceux qui sont dans la section de JobsToDo
                For Each uProject As usrFlowProject In mListUsrProjectInActivity
                    ' And binds tighter than Or, so this reads as a project ID match or a positive
                    ' customer match, then in either case the same terminal. Example: ProjectID 7
                    ' at terminal 3 matches a control for project 7 at terminal 3 but not one at
                    ' terminal 4.
                    If (uProject.Project.ID = uEmployee.ProjectID Or uProject.CustomerID = uEmployee.CustomerID And uProject.CustomerID > 0) And uProject.TerminalID = uEmployee.TerminalID Then
                        AttachEmployeeToProject(uEmployee, uProject)
                        lResult = True
                        Exit For
                    End If
                Next
                'Place l'employé dans la section forcée a son terminal de travail Cas="Projets moules"
                If Not lResult Then
                    For Each uSection As usrFlowSection In mFlowSections
                        If uSection.ForceTerminal.ID > 0 And uEmployee.TerminalID = uSection.ForceTerminal.ID Then
                            PlaceEmployeeInSection(uEmployee, uSection, True)
                            lResult = True
                            Exit For
                        End If
                    Next
                End If
                'Attache l'employé au terminal sur lequel il a pointé
                If Not lResult Then
                    For Each uTerminal As usrFlowTerminal In mListUsrTerminals
                        If uEmployee.TerminalID = uTerminal.Terminal.ID Then
                            AttacheEmployeeToTerminal(uEmployee, uTerminal)
                            lResult = True
                            Exit For
                        End If
                    Next
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Centres the employee under the project, stacking below other employees on the same row
    ''' within the project's width. Example: a project at Left 100, width 80, Top 50, Height 30 and
    ''' an employee of width 20 give 130,80; a 25-high employee already at Top 80 pushes it to Top
    ''' 107.
    ''' </summary>
    Private Sub AttachEmployeeToProject(ByRef uEmployee As usrFlowEmployee, ByVal uProject As usrFlowProject)
        Dim iTop As Integer
        Dim iLeft As Integer

        iLeft = uProject.Left
        iTop = uProject.Top + uProject.Height

        For Each uEmp As usrFlowEmployee In mListUsrEmployeeInActivity
            If uEmp IsNot uEmployee Then
                If uEmp.Left >= iLeft And uEmp.Left <= iLeft + uProject.Width And uEmp.Top = iTop Then
                    iTop = iTop + uEmp.Height + 2
                End If
            End If
        Next
        uEmployee.Left = CType(iLeft + (uProject.Width / 2) - (uEmployee.Width / 2), Integer)
        uEmployee.Top = iTop
        uEmployee.Visible = True
        If Not mDetailsProjects.Visible Then
            uEmployee.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Computes two candidate Lefts from a centred start 10 pixels under the terminal: one after
    ''' the employees already there and one after the projects there, using a temporary project
    ''' control's default width. The project-side spot is used when projects exist there and it is
    ''' not to the right of the employee-side spot.
    ''' </summary>
    Private Sub AttacheEmployeeToTerminal(ByRef Employee As usrFlowEmployee, ByVal Terminal As usrFlowTerminal)
        Dim iTop, iLeftTmp As Integer
        Dim iLeft, iRight As Integer
        Dim bHasPrevious, bHasNext As Boolean
        'Création d'un usrProject fictif -> Calcul de la position
        Dim uProject As New usrFlowProject


        iLeft = CType(Terminal.Left + (Terminal.Width / 2) - (uProject.Width / 2), Integer)
        iTop = Terminal.Top + Terminal.Height + 10


        iLeftTmp = iLeft
        iRight = iLeft
        bHasPrevious = False
        bHasNext = False


        'Cherche si un employé est déjà positionné sur le poste de travail et si une place est libre a gauche
        For Each uEmp As usrFlowEmployee In mListUsrEmployeeInActivity
            If uEmp IsNot Employee Then
                If uEmp.Left = iLeftTmp Then
                    bHasPrevious = True
                    iLeftTmp = iLeftTmp + uEmp.Width + 2
                End If
            End If
        Next

        'Cherche si le projet est isolé et si une place a de la place a droite
        For Each uProjectControl As usrFlowProject In mListUsrProjectInActivity
            If uProjectControl.Left = iRight Then
                bHasNext = True
                iRight = iRight + (uProject.Width + 2)
            End If
        Next

        If iRight <= iLeftTmp And bHasNext Then
            Employee.Left = iRight
        Else
            Employee.Left = iLeftTmp
        End If
        Employee.Top = iTop
        Employee.Visible = True
        If Not mDetailsProjects.Visible Then Employee.BringToFront()
    End Sub
    ''' <summary>
    ''' Puts the employee on the section's top row. iLeftTmpProd skips projects at the section's
    ''' left edge, while iLeftTmp skips employees at the same forced terminal using the width of the
    ''' last project that has a Project. The employee-side Left is used only when employees shifted
    ''' it and it lies left of the project-side Left.
    ''' </summary>
    Private Sub PlaceEmployeeInSection(ByRef uEmployee As usrFlowEmployee, ByVal uSection As usrFlowSection, ByVal ForceTerminal As Boolean)
        Dim iLeft As Integer = uSection.Left
        Dim iTop As Integer = uSection.Top + 3
        Dim iWidthEst As Integer = 0
        Dim iHeightEst As Integer = 0
        Dim iLeftTmp As Integer = uSection.Left
        Dim iTopTmp As Integer = uSection.Top + 3
        Dim iTopTmpProd As Integer = uSection.Top + 3
        Dim iLeftTmpProd As Integer = uSection.Left
        'Si un projet est présent alors ajoute le projet au compte
        For Each uProject As usrFlowProject In mListUsrProjectInActivity
            If Not uProject.Project Is Nothing Then
                iWidthEst = uProject.Width
                iHeightEst = uProject.Height
            End If
            If uProject.Left = iLeftTmpProd Then
                iLeftTmpProd = iLeftTmpProd + uProject.Width + 2
            End If
        Next

        'Si un employe est présent dans le poste alors ajoute l'employé au compte
        For Each uEmp As usrFlowEmployee In mListUsrEmployeeInActivity
            If Not uEmp Is uEmployee Then
                If uEmp.TerminalID = uSection.ForceTerminal.ID Then
                    If uEmp.Left = iLeftTmp Then
                        iLeftTmp = iLeftTmp + iWidthEst + 2
                    End If
                End If
            End If
        Next

        If iLeftTmpProd <= iLeftTmp Or iLeftTmp <= uSection.Left Then
            uEmployee.Left = iLeftTmpProd
        Else
            uEmployee.Left = iLeftTmp
        End If
        uEmployee.Top = iTopTmpProd
        uEmployee.Visible = True
        If Not mDetailsProjects.Visible Then uEmployee.BringToFront()

    End Sub
    ''' <summary>
    ''' Lines up employees without a terminal along the top of a wide section, or down the left side
    ''' of a tall one, skipping past others already on the candidate spot. Example: a wide section
    ''' at 0,400 with 30-wide employees at 0 and 32 gives Left 64, Top 400.
    ''' </summary>
    Private Sub PlaceEmployeeToSectionOut(ByRef uEmployee As usrFlowEmployee, ByVal uSection As usrFlowSection, ByVal ForceTerminal As Boolean)
        Dim iLeft As Integer = uSection.Left
        Dim iTop As Integer = uSection.Top
        Dim iTop2 As Integer
        Dim iLeftTmp As Integer

        iTop2 = uSection.Top
        iLeftTmp = uSection.Left

        For Each uEmp As usrFlowEmployee In mListUsrEmployeeInActivity
            If uEmp IsNot uEmployee Then
                If uEmp.TerminalID = 0 And (uSection.TypeContent = usrFlowSection.Type_Content.EmployeesOut Or uSection.TypeContent = usrFlowSection.Type_Content.EmployeesPause) Then
                    If uSection.Width >= uSection.Height Then
                        If uEmp.Left = iLeft Then
                            iLeft = iLeft + uEmp.Width + 2
                        End If
                    Else
                        If uEmp.Top = iTop Then
                            iTop = iTop + uEmp.Height + 2
                        End If
                    End If
                End If

            End If
        Next

        If uSection.Width >= uSection.Height Then
            uEmployee.Left = iLeft
            uEmployee.Top = iTop2
        Else
            uEmployee.Top = iTop
            uEmployee.Left = iLeftTmp
        End If


        uEmployee.Visible = True
        If Not mDetailsProjects.Visible Then uEmployee.BringToFront()
    End Sub
    ''' <summary>
    ''' Stops the timer during the sync so a slow pass, including the blocking sound, cannot overlap
    ''' the next tick. A counter of -1 on the first tick after LoadPan refreshes all section
    ''' projects. At 60 it hides the details popup, refreshes in-production projects and restarts
    ''' the count.
    ''' </summary>
    Private Sub tmrSync_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSync.Tick
        tmrSync.Enabled = False
        SyncProd()
        lTmrInt = lTmrInt + 1

        If lTmrInt = -1 Then
            RefreshTime()
        End If

        If lTmrInt = 60 Then
            mDetailsProjects.Visible = False
            RefreshTime()
            lTmrInt = 0
        End If

        tmrSync.Enabled = True
    End Sub

    ''' <summary>
    ''' Finds the terminal control whose terminal ID equals the project's TerminalID and hands both
    ''' to the overload.
    ''' </summary>
    Private Sub LinkJobToTerminal(ByRef uProject As usrFlowProject)
        Dim uTerminal As usrFlowTerminal

        For Each uTerminal In mListUsrTerminals
            If uTerminal.Terminal.ID = uProject.TerminalID Then
                Call LinkJobToTerminal(uProject, uTerminal)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Picks start and end points on the facing edges of the terminal and the project, testing in
    ''' order whether the project lies below, above, to the right or to the left of the terminal.
    ''' Overlapping rectangles exit without points.
    ''' </summary>
    Private Sub LinkJobToTerminal(ByRef uProject As usrFlowProject, ByRef uTerminal As usrFlowTerminal)
        Dim iXDebut As Integer
        Dim iYDebut As Integer
        Dim iXFin As Integer
        Dim iYFin As Integer

        If uTerminal.Top + uTerminal.Height < uProject.Top Then
            iXDebut = CType(uTerminal.Left + (uTerminal.Width / 2), Integer)
            iYDebut = uTerminal.Top + uTerminal.Height
            iXFin = CType(uProject.Left + (uProject.Width / 2), Integer)
            iYFin = uProject.Top
        ElseIf uTerminal.Top > uProject.Top + uProject.Height Then
            iXDebut = CType(uTerminal.Left + (uTerminal.Width / 2), Integer)
            iYDebut = uTerminal.Top
            iXFin = CType(uProject.Left + (uTerminal.Width / 2), Integer)
            iYFin = uProject.Top + uProject.Height
        ElseIf uTerminal.Left + uTerminal.Width < uProject.Left Then
            iXDebut = uTerminal.Left + uTerminal.Width
            iYDebut = CType(uTerminal.Top + (uTerminal.Height / 2), Integer)
            iXFin = uProject.Left
            iYFin = CType(uProject.Top + (uProject.Height / 2), Integer)
        ElseIf uTerminal.Left > uProject.Left + uProject.Width Then
            iXDebut = uTerminal.Left
            iYDebut = CType(uTerminal.Top + (uTerminal.Height / 2), Integer)
            iXFin = uProject.Left + uProject.Width
            iYFin = CType(uProject.Top + (uProject.Height / 2), Integer)
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Leaves designer mode by writing the field directly and rerunning the load handler, whose
    ''' ToggleMode hides the toolbar and grid; the timer is started explicitly because no LoadPan
    ''' runs here.
    ''' </summary>
    Private Sub tstRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstRun.Click
        mModeDesigner = False
        usrProductionFlow_Load(sender, e)
        tmrSync.Enabled = True
    End Sub

    ''' <summary>
    ''' Marks each section project control as in production when any punch-based control has the
    ''' same master project ID; RefreshTime then reloads only those controls.
    ''' </summary>
    Private Sub SyncJobsWprod()
        Dim uProject As usrFlowProject
        Dim lResult As Boolean = False
        Dim uProjectList As New cProject
        For Each uProject In mListUsrProjects
            lResult = False
            For Each uProjectPan In mListUsrProjectInActivity
                If Not uProjectPan.MasterProject Is Nothing Then
                    If uProject.MasterProject.ID = uProjectPan.MasterProject.ID Then
                        lResult = True
                        Exit For
                    End If
                End If
            Next
            uProject.InProduction = lResult
        Next


    End Sub

    ''' <summary>
    ''' Stops polling without touching the layout; Start resumes it.
    ''' </summary>
    Public Sub Suspend()
        tmrSync.Enabled = False
    End Sub

    Public Sub Start()
        tmrSync.Enabled = True
    End Sub

    ''' <summary>
    ''' Reloads master project data for in-production controls, or for all controls when called on
    ''' the first tick with the counter at -1.
    ''' </summary>
    Private Sub RefreshTime()
        Dim uProject As usrFlowProject
        Dim uProjectList As New cProject
        For Each uProject In mListUsrProjects
            If uProject.InProduction = True Or lTmrInt = -1 Then
                uProject.MasterProject = uProjectList.GetProject(uProject.MasterProject.ID, True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as the desk button, but creates a component of MetalDesk type.
    ''' </summary>
    Private Sub addMetalDesk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addMetalDesk.Click
        Dim uDesk As New usrFlowPlanComponent
        uDesk.Left = CType(Me.Width / 2, Integer)
        uDesk.Top = CType(Me.Height / 2, Integer)
        uDesk.Width = 10
        uDesk.TypeComponent = usrFlowPlanComponent.ComponentType.MetalDesk

        Me.Controls.Add(uDesk)
        uDesk.BringToFront()
        AddHandler uDesk.Clicked, AddressOf SelectControl
    End Sub

    Private Sub xyMover_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xyMover.Click

    End Sub

    ''' <summary>
    ''' Ticks the opposite menu item, stores 0 (black) on the pan and repaints; tstSave saves the
    ''' code together with the pan.
    ''' </summary>
    Private Sub NoirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoirToolStripMenuItem.Click
        BlancToolStripMenuItem.Checked = Not NoirToolStripMenuItem.Checked
        mPan.BackColor = 0
        setBackColor()
    End Sub
    ''' <summary>
    ''' Mirror of the black item: stores code 15 and repaints with WhiteSmoke.
    ''' </summary>
    Private Sub BlancToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BlancToolStripMenuItem.Click
        NoirToolStripMenuItem.Checked = Not BlancToolStripMenuItem.Checked
        mPan.BackColor = 15
        setBackColor()
    End Sub
    ''' <summary>
    ''' Same colour mapping as SetPanColor, but without touching the menu ticks.
    ''' </summary>
    Private Sub setBackColor()
        If mPan.BackColor = 0 Then
            Me.BackColor = Color.Black
        ElseIf mPan.BackColor = 15 Then
            Me.BackColor = Color.WhiteSmoke
        End If
    End Sub
End Class
