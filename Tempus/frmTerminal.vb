''' <summary>
''' Full-screen window that hosts a usrTerminal control, forwards key presses to it and resizes
''' itself when the control raises SetSize. When another window takes activation, the Deactivate
''' handler waits about a second and then clicks inside this form through user32's mouse_event, so
''' the form is activated again.
''' </summary>
Public Class frmTerminal
    ''' <summary>
    ''' Win32 flags for mouse_event: &amp;H2 presses the left button and &amp;H4 releases it. Sent
    ''' one after the other, they make a single click at the current cursor position, because no
    ''' move flag is given and dx and dy are 0.
    ''' </summary>
    Public Const MOUSEEVENTF_LEFTDOWN = &H2
    Public Const MOUSEEVENTF_LEFTUP = &H4
    Public Declare Sub mouse_event Lib "user32" _
    (ByVal dwFlags As Integer, ByVal dx As Integer, _
    ByVal dy As Integer, ByVal cButtons As Integer, _
    ByVal dwExtraInfo As Integer)

    Private WithEvents mTerminal As New usrTerminal
    Private Sub frmTerminal_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Dim i As Date = Now()
        ' Busy wait that keeps pumping messages for about one second, so the form stays responsive
        ' during the pause.
        Do
            Application.DoEvents()
        Loop Until i.AddSeconds(1) < Now()
        Dim p As Point
        ' A point 30 pixels right of and below the form's top-left corner lies inside the form, so
        ' the synthetic click lands on it.
        p.X = Me.Left + 30
        p.Y = Me.Top + 30
        Cursor.Position = p
        mouse_event(MOUSEEVENTF_LEFTDOWN, 0, 0, 0, 0)
        mouse_event(MOUSEEVENTF_LEFTUP, 0, 0, 0, 0)
    End Sub

    Private Sub frmTerminal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Wired to KeyDown. Only the key code is passed on, so modifier keys held in e are not
        ' forwarded.
        mTerminal.KeyPressed(e.KeyCode)
    End Sub

    Private Sub frmTerminal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mTerminal.Left = 0
        mTerminal.Top = 0
        mTerminal.Width = Me.Width
        mTerminal.Height = Me.Height
        ' Anchoring on all four sides keeps the control the same size as the form when the form
        ' maximizes or SetSize changes it.
        mTerminal.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or _
                              AnchorStyles.Right Or AnchorStyles.Top
        mTerminal.Visible = True
        Me.Controls.Add(mTerminal)
        Me.ControlBox = False
        ' Unless the Windows user name equals the one compared here, the form drops its border and
        ' covers the whole primary screen.
        If System.Environment.UserName <> "devstation" Then
            Me.BringToFront()
            Me.Bounds = Screen.PrimaryScreen.Bounds
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
    Private Sub SetSize(ByVal Width As Integer, ByVal Height As Integer) Handles mTerminal.SetSize
        ' A maximized window keeps its size; it must be a normal one to take the new size.
        Me.WindowState = FormWindowState.Normal
        Me.Width = Width
        Me.Height = Height
    End Sub
    Private Sub frmTerminal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub
End Class
