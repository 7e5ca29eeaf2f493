''' <summary>
''' A box that can be dragged and can move or resize one bound control each. Dragging only happens
''' while Movable is True, and binding does not set it.
''' </summary>
Public Class RectangleShape

    ' Rectangle Shape Control Class
    ' Bound Controls:
    '   BindMovableControl(Control)
    '   BindResizableControl(Control, Optional ResizeAxis)

    Private mwidth As Integer
    Private mouseax, mouseay, mousebx, mouseby As Integer
    Private mBorderStyle As System.Drawing.Drawing2D.DashStyle
    Private mBorderWidth As Integer = 1
    Private mBorderColor As System.Drawing.Color = System.Drawing.Color.Black
    Private mBindMovableControl As System.Windows.Forms.Control
    Private mBindResizableControl As System.Windows.Forms.Control
    Private mResizeAxis As ResizeAxis
    Public Sub New()

        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
        InitializeComponent()

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Try
                Dim strt As System.Windows.Forms.CreateParams = MyBase.CreateParams
                strt.ExStyle = &H20
                Return strt
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' These pass straight through to the base, so BindResizableControlF positions the handle with
    ''' the real geometry.
    ''' </summary>
    Public Shadows Property Left() As Integer
        Get
            Return MyBase.Left
        End Get
        Set(ByVal value As Integer)
            MyBase.Left = value
        End Set
    End Property

    Public Shadows Property Top() As Integer
        Get
            Return MyBase.Top
        End Get
        Set(ByVal value As Integer)
            MyBase.Top = value
        End Set
    End Property

    Public Shadows Property Width() As Integer
        Get
            Return MyBase.Width
        End Get
        Set(ByVal value As Integer)
            MyBase.Width = value
        End Set
    End Property

    Public Shadows Property Height() As Integer
        Get
            Return MyBase.Height
        End Get
        Set(ByVal value As Integer)
            MyBase.Height = value
        End Set
    End Property

    Public Property BorderStyle() As System.Drawing.Drawing2D.DashStyle
        Get
            Return mBorderStyle
        End Get
        Set(ByVal value As System.Drawing.Drawing2D.DashStyle)
            mBorderStyle = value
            Refresh()
        End Set
    End Property

    Public Property BorderWidth() As Integer
        Get
            Return mBorderWidth
        End Get
        Set(ByVal value As Integer)
            mBorderWidth = value
            Refresh()
        End Set
    End Property

    Public Property BorderColor() As System.Drawing.Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mBorderColor = value
            Refresh()
        End Set
    End Property

    Public Overloads Sub BindMovableControl(ByRef Control As System.Windows.Forms.Control)
        ' Only one movable control is kept. A new binding replaces the previous one.
        mBindMovableControl = Control
        Cursor = Cursors.SizeAll
    End Sub

    Public Overloads Sub BindResizableControl(ByRef Control As System.Windows.Forms.Control, Optional ByVal Axis As ResizeAxis = RectangleShape.ResizeAxis.InheritsControl)
        mBindResizableControl = Control
        BindResizableControlF(mBindResizableControl, Axis)
    End Sub

    Public Overloads Sub BindResizableControl(ByRef Control As RectangleShape, Optional ByVal Axis As ResizeAxis = RectangleShape.ResizeAxis.InheritsControl)
        ' The target gets this handle as its movable control, so dragging the target carries the
        ' handle with it.
        Control.BindMovableControl(Me)
        mBindResizableControl = Control
        BindResizableControlF(mBindResizableControl, Axis)
    End Sub

    Private Sub BindResizableControlF(ByRef Control As System.Windows.Forms.Control, ByVal uResizeAxis As ResizeAxis)
        ' InheritsControl keeps the current axis, and an axis still at None becomes Both.
        If uResizeAxis <> RectangleShape.ResizeAxis.InheritsControl Then
            mResizeAxis = uResizeAxis
        ElseIf mResizeAxis = RectangleShape.ResizeAxis.None Then
            mResizeAxis = RectangleShape.ResizeAxis.Both
        End If
        If mResizeAxis = RectangleShape.ResizeAxis.Both Then
            ' Both places the handle at the control's bottom-right corner, X at the middle of its
            ' right edge, and Y at the middle of its bottom edge. For example, with Top 20, Height
            ' 50 and handle Height 74, X gives Top = 20 + 25 - 37 = 8.
            Left = Control.Left + Control.Width
            Top = Control.Top + Control.Height
            Cursor = Cursors.SizeNWSE
        ElseIf mResizeAxis = RectangleShape.ResizeAxis.X Then
            Left = Control.Left + Control.Width
            Top = Control.Top + Control.Height / 2 - Height / 2
            Cursor = Cursors.SizeWE
        ElseIf mResizeAxis = RectangleShape.ResizeAxis.Y Then
            Left = Control.Left + Control.Width / 2 - Width / 2
            Top = Control.Top + Control.Height
            Cursor = Cursors.SizeNS
        End If
    End Sub

    Public Overrides Sub Refresh()
        Try
            If Parent Is Nothing = 0 Then
                Parent.Invalidate(New Rectangle(Location, Size), True)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Private Sub RectangleShape_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Mouse move event is only implemented when mMovable is set to true.
        If mMovable Then
            Try
                If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
                    ' The grab offset is taken on the first move with the left button down. A grab
                    ' at column 0 or row 0 counts as not taken, so the offset is taken again on
                    ' every move.
                    If mouseax = 0 Or mouseay = 0 Then
                        mouseax = e.X
                        mouseay = e.Y
                    End If
                    ' The control follows the pointer, so e.X - mouseax is the movement since the
                    ' last event, not since the press. Axis Y locks horizontal movement and axis X
                    ' locks vertical movement.
                    If mResizeAxis <> RectangleShape.ResizeAxis.Y Then
                        mousebx = sender.Left
                        sender.Left = mousebx + (e.X - mouseax)
                    End If
                    If mResizeAxis <> RectangleShape.ResizeAxis.X Then
                        mouseby = sender.Top
                        sender.Top = mouseby + (e.Y - mouseay)
                    End If
                    If mBindMovableControl IsNot Nothing Then
                        ' The bound movable control moves on both axes, whatever the resize axis
                        ' is.
                        mBindMovableControl.Left = mBindMovableControl.Left + (e.X - mouseax)
                        mBindMovableControl.Top = mBindMovableControl.Top + (e.Y - mouseay)
                    End If
                    If mBindResizableControl IsNot Nothing Then
                        If mResizeAxis <> RectangleShape.ResizeAxis.Y Then
                            mBindResizableControl.Width = mBindResizableControl.Width + (e.X - mouseax)
                        End If
                        If mResizeAxis <> RectangleShape.ResizeAxis.X Then
                            mBindResizableControl.Height = mBindResizableControl.Height + (e.Y - mouseay)
                        End If
                        ' The bound control is kept at least 3 pixels. When clamped, the handle
                        ' jumps to the control's left or top edge.
                        If mBindResizableControl.Width <= 3 Then
                            mBindResizableControl.Width = 3
                            MyBase.Left = mBindResizableControl.Left
                        End If
                        If mBindResizableControl.Height <= 3 Then
                            mBindResizableControl.Height = 3
                            MyBase.Top = mBindResizableControl.Top
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub RectangleShape_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If BackColor <> Color.Transparent Then
            Using brush = New SolidBrush(BackColor)
                e.Graphics.FillRectangle(brush, 0, 0, Width, Height)
            End Using
        End If

        If BorderWidth > 0 Then
            Using pen = New System.Drawing.Pen(mBorderColor)
                pen.Width = mBorderWidth
                pen.DashStyle = mBorderStyle
                ' The pen is centred on the path, so the box is inset by the width. For example, width
                ' 3 on a 74 by 74 box draws at (2, 2, 70, 70).
                e.Graphics.DrawRectangle(pen, New Rectangle(1 + mBorderWidth / 3, 1 + mBorderWidth / 3, Width - 1 - mBorderWidth, Height - 1 - mBorderWidth))
            End Using
        End If
    End Sub

    Private Sub RectangleShape_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Refresh()
    End Sub

    Private Sub RectangleShape_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Clearing only mouseax is enough, because the capture test uses Or.
        mouseax = 0
    End Sub

    Private Sub RectangleShape_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Move
        Refresh()
    End Sub

    Public Enum ResizeAxis
        None = 0
        X
        Y
        ''' <summary>
        ''' InheritsControl is meant only as a binding argument, meaning keep the current axis.
        ''' </summary>
        Both
        InheritsControl
    End Enum
    Private mMovable As Boolean = False
    Public Property Movable() As Boolean
        Get
            Return mMovable
        End Get
        Set(ByVal value As Boolean)
            mMovable = value
            If mMovable Then
                Cursor = Cursors.SizeAll
            Else
                ' Setting Movable to False shows an Arrow cursor even when a control is bound.
                Cursor = Cursors.Arrow
            End If
        End Set
    End Property

    Private Sub RectangleShape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
