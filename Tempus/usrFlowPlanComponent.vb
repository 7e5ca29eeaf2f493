''' <summary>
''' Draws one piece of a floor plan (wall, desk, metal desk, floor path or link) whose look comes
''' from TypeComponent. Setting TypeComponent calls SetType, which also runs on every Resize, so
''' orientation-based images follow the current size. SizeChanged keeps walls 5 pixels thick, and
''' SetType squeezes links to a 1-pixel line. The control's own Click is passed on as Clicked with
''' the control as sender.
''' </summary>
Public Class usrFlowPlanComponent
#Region " Private Vars "
    Private mTypeComponent As ComponentType
    Private mID As Integer
#End Region

#Region " Properties "
    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property
    Public Property TypeComponent() As ComponentType
        Get
            Return mTypeComponent
        End Get
        Set(ByVal value As ComponentType)
            mTypeComponent = value
            ' Applies the new look at once rather than waiting for the next resize.
            SetType()
        End Set
    End Property
#End Region


#Region " Event Declarations "
    Public Delegate Sub ClickedEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event Clicked As ClickedEventHandler
#End Region


    Private Sub usrPlanComponent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        RaiseEvent Clicked(Me, e)
    End Sub

    Private Sub usrPlanComponent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SetType() Handles Me.Resize

        If mTypeComponent = ComponentType.Wall Then
            Me.BackColor = Color.DarkGray
            Me.BackgroundImage = Nothing

        ElseIf mTypeComponent = ComponentType.Desk Then
            Me.BackColor = Color.Gold
            Me.BackgroundImage = My.Resources.ResShared.imgDesk
            Me.BackgroundImageLayout = ImageLayout.Stretch
        ElseIf mTypeComponent = ComponentType.FloorPath Then
            ' The horizontal path image is used only when width is strictly greater than height;
            ' square or taller controls get the vertical image.
            If Me.Width > Me.Height Then
                Me.BackgroundImage = My.Resources.ResShared.imgPath
                Me.BackgroundImageLayout = ImageLayout.Tile
            Else
                Me.BackgroundImage = My.Resources.ResShared.imgPathV
                Me.BackgroundImageLayout = ImageLayout.Tile
            End If

        ElseIf mTypeComponent = ComponentType.MetalDesk Then
            Me.BackgroundImage = My.Resources.ResShared.imgMetalPlate
            Me.BackgroundImageLayout = ImageLayout.Tile
        ElseIf mTypeComponent = ComponentType.Link Then
            ' Height is tested first, so 40x20 becomes a 1x20 vertical line; only a control
            ' already 1 pixel tall keeps its width and has height set to 1.
            If Me.Height > 1 Then
                Me.Width = 1
            ElseIf Me.Width > 1 Then
                Me.Height = 1
            End If


        End If
    End Sub

    Private Sub usrFlowPlanComponent_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        If mTypeComponent = ComponentType.Wall Then
            ' The smaller side becomes 5 pixels: 100x30 becomes 100x5 and 30x100 becomes 5x100; a
            ' square wall is left unchanged.
            If Me.Width < Me.Height Then
                Me.Width = 5
            End If
            If Me.Height < Me.Width Then
                Me.Height = 5
            End If

        End If
    End Sub
    Public Enum ComponentType
        ''' <summary>
        ''' Numbering starts at 3, giving Desk 4, FloorPath 5, Link 6 and MetalDesk 7; the default
        ''' value 0 matches no branch in SetType, so no styling is applied.
        ''' </summary>
        Wall = 3
        Desk
        FloorPath
        Link
        MetalDesk
    End Enum


End Class
