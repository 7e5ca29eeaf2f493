Public Class frmAbout

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Closed first so the window that opened this dialog is enabled again (Mono).
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnClose.Focus()
        lblVersion.Text = My.Application.Info.Version.ToString

    End Sub

End Class
