''' <summary>
''' Hosts a usrDeskClient control, sizes the window to fit it exactly, and closes on the control's
''' Quit event or when the form closes.
''' </summary>
Public Class frmClient
    Dim WithEvents mDesktopClient As New usrDeskClient(Me)

    Dim mCertificate As New cCertificate

    Private Sub frmClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mDesktopClient.Left = 0
        mDesktopClient.Top = 0
        ' Outer minus client size adds the border thickness, so the client area matches the
        ' control.
        Me.Width = mDesktopClient.Width + (Me.Width - Me.ClientSize.Width)
        Me.Height = mDesktopClient.Height + (Me.Height - Me.ClientSize.Height)
        Me.MinimumSize = New Size(Me.Width, Me.Height)
        mDesktopClient.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom Or AnchorStyles.Right
        mDesktopClient.Visible = True

        Me.Controls.Add(mDesktopClient)

    End Sub
    Private Sub Quit() Handles MyBase.FormClosed, mDesktopClient.Quit

        ' If frmManager is shown, only this form is disposed; otherwise End stops the application.
        If frmManager.Visible Then
            Me.Dispose()
        Else
            End
        End If

    End Sub
End Class
