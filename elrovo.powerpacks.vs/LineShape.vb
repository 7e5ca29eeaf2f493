''' <summary>
''' Draws a line or a right-angled connector inside its own bounds, with X1/Y1 as the top-left and
''' X2/Y2 as the bottom-right corner. The background is never painted, so the parent shows through.
''' </summary>
Public Class LineShape

    ' LineShape Control Class

    Private mBorderStyle As System.Drawing.Drawing2D.DashStyle
    Private mBorderWidth As Integer = 1
    Private mBorderColor As System.Drawing.Color = System.Drawing.Color.Black
    Private mConnectorType As LineConnectorType

    Public Sub New()

        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
        InitializeComponent()

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Try
                Dim strt As System.Windows.Forms.CreateParams = MyBase.CreateParams
                ' This assigns the extended style outright, so any extended style bits set by the
                ' base are replaced, not added to.
                strt.ExStyle = &H20
                Return strt
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public Overrides Sub Refresh()
        Try
            ' Parent Is Nothing yields False when a parent exists, and False equals 0, so this
            ' runs only when there is a parent.
            If Parent Is Nothing = 0 Then
                ' The parent redraws the area behind this control, because OnPaintBackground
                ' paints nothing.
                Parent.Invalidate(New Rectangle(Location, Size), True)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

#Region "Properties"


    ''' <summary>
    ''' Inside this class, unqualified Left, Top, Width and Height resolve to these stubs, which
    ''' return 0 and ignore writes. Real geometry must go through MyBase.
    ''' </summary>
    Private Property Left() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Private Property Top() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Private Property Width() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Private Property Height() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Public Property X1() As Integer
        Get
            Return MyBase.Left
        End Get
        Set(ByVal value As Integer)
            MyBase.Left = value
        End Set
    End Property
    Public Property Y1() As Integer
        Get
            Return MyBase.Top
        End Get
        Set(ByVal value As Integer)
            MyBase.Top = value
        End Set
    End Property
    Public Property X2() As Integer
        Get
            Return MyBase.Width + MyBase.Left
        End Get
        Set(ByVal value As Integer)
            ' Width is taken from the current Left, so set X1 before X2. For example, Left 10 and
            ' X2 = 50 gives Width 40. Changing X1 afterwards shifts X2, because Width stays the
            ' same.
            MyBase.Width = value - MyBase.Left
        End Set
    End Property
    Public Property Y2() As Integer
        Get
            Return MyBase.Height + MyBase.Top
        End Get
        Set(ByVal value As Integer)
            MyBase.Height = value - MyBase.Top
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

    Public Property ConnectorType() As LineConnectorType
        Get
            Return mConnectorType
        End Get
        Set(ByVal value As LineConnectorType)
            mConnectorType = value
            Refresh()
        End Set
    End Property

    Public Enum LineConnectorType
        None = 0
        LeftDown
        RightDown
        DownRight
        DownLeft
        DownRightDown
        DownLeftDown
        ' The designers' plain straight lines, drawn as None is.
        Straight = None
        Squared = None
    End Enum

#End Region

    Private Sub LineShape_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim bwidth As Integer = mBorderWidth + 1
        ' Nothing is drawn when the width is zero or the dash style is Custom.
        If mBorderWidth > 0 And mBorderStyle <> Drawing2D.DashStyle.Custom Then

            Using pen As New System.Drawing.Pen(mBorderColor)
            pen.DashStyle = mBorderStyle
            pen.Width = mBorderWidth

            Select Case mConnectorType

                Case LineConnectorType.None
                    ' Height is tested first, so a box that is small in both directions gets a
                    ' horizontal line. For example, Height 10 and BorderWidth 2 give _y = 5 - 1 +
                    ' 2 = 6.
                    If MyBase.Height <= 10 + bwidth Then
                        Dim _y As Integer = MyBase.Height / 2 - mBorderWidth / 2 + 2
                        e.Graphics.DrawLine(pen, 1, _y, MyBase.Width - 2, _y)
                    ElseIf MyBase.Width <= 10 + mBorderWidth Then
                        Dim _x As Integer = MyBase.Width / 2 - mBorderWidth / 2 + 2
                        e.Graphics.DrawLine(pen, _x, 1, _x, MyBase.Height - 2)
                    ElseIf MyBase.Width > 10 + mBorderWidth And MyBase.Height > 10 + mBorderWidth Then
                        ' End points are inset to 1 and Width - 2, so the stroke stays inside the
                        ' client area.
                        e.Graphics.DrawLine(pen, 1, 1, MyBase.Width - 2, MyBase.Height - 2)
                    End If

                ' Runs across the top, then down the right edge.
                Case LineConnectorType.RightDown
                    e.Graphics.DrawLine(pen, 1, 1, MyBase.Width - 2, 1)
                    e.Graphics.DrawLine(pen, MyBase.Width - 2, 1, MyBase.Width - 2, MyBase.Height - 2)

                ' Runs from top-right to top-left, then down the left edge.
                Case LineConnectorType.LeftDown
                    e.Graphics.DrawLine(pen, MyBase.Width - 2, 1, 1, 1)
                    e.Graphics.DrawLine(pen, 1, 1, 1, MyBase.Height - 2)

                ' Runs down the left edge, then along the bottom.
                Case LineConnectorType.DownRight
                    e.Graphics.DrawLine(pen, 1, 1, 1, MyBase.Height - 2)
                    e.Graphics.DrawLine(pen, 1, MyBase.Height - 2, MyBase.Width - 2, MyBase.Height - 2)

                ' Runs down the right edge, and the bottom segment meets it at the bottom-right.
                Case LineConnectorType.DownLeft
                    e.Graphics.DrawLine(pen, MyBase.Width - 2, 1, MyBase.Width - 2, MyBase.Height - 2)
                    e.Graphics.DrawLine(pen, 1, MyBase.Height - 2, MyBase.Width - 2, MyBase.Height - 2)

                Case LineConnectorType.DownRightDown
                    ' Integer assignment rounds half to even, so Height 25 gives ymid 12.
                    Dim ymid As Integer = MyBase.Height / 2
                    e.Graphics.DrawLine(pen, 1, 1, 1, ymid)
                    e.Graphics.DrawLine(pen, 1, ymid, MyBase.Width - 2, ymid)
                    e.Graphics.DrawLine(pen, MyBase.Width - 2, ymid, MyBase.Width - 2, MyBase.Height - 2)

                Case LineConnectorType.DownLeftDown
                    Dim ymid As Integer = MyBase.Height / 2
                    e.Graphics.DrawLine(pen, MyBase.Width - 2, 1, MyBase.Width - 2, ymid)
                    e.Graphics.DrawLine(pen, MyBase.Width - 2, ymid, 1, ymid)
                    e.Graphics.DrawLine(pen, 1, ymid, 1, MyBase.Height - 2)

            End Select
            End Using

        End If

    End Sub

    Private Sub LineShape_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Refresh()
    End Sub

    Private Sub LineShape_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
