''' <summary>
''' Login panel of the manager. The user name and password are checked by cUser.TryAuthenticate;
''' an accepted user is loaded and sent with Authenticate.
''' </summary>
Public Class usrLogin
    Inherits UserControl

    ''' <summary>
    ''' Raised only for an accepted login, with the user that TryAuthenticate checked.
    ''' </summary>
    Public Event Authenticate(ByVal User As cUser)

    Private WithEvents txtUserName As New TextBox
    Private WithEvents txtPassword As New TextBox
    Private WithEvents btnLogin As New Button
    Private lblMessage As New Label

    Public Sub New()
        Dim lblTitle As New Label, lblUserName As New Label, lblPassword As New Label

        Me.Size = New Size(320, 170)
        Me.BackColor = Color.White
        Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle

        lblTitle.Text = "Ouverture de session"
        lblTitle.Font = New Font("Arial", 14, FontStyle.Bold Or FontStyle.Italic)
        lblTitle.SetBounds(10, 10, 300, 28)
        lblUserName.Text = "Nom d'usager"
        lblUserName.SetBounds(10, 50, 100, 20)
        txtUserName.SetBounds(120, 48, 180, 20)
        lblPassword.Text = "Mot de passe"
        lblPassword.SetBounds(10, 80, 100, 20)
        txtPassword.SetBounds(120, 78, 180, 20)
        txtPassword.PasswordChar = "*"c
        btnLogin.Text = "Connexion"
        btnLogin.SetBounds(200, 110, 100, 25)
        lblMessage.ForeColor = Color.Red
        lblMessage.SetBounds(10, 142, 300, 20)

        Me.Controls.AddRange(New Control() {lblTitle, lblUserName, txtUserName, lblPassword, txtPassword, btnLogin, lblMessage})
        Me.ActiveControl = txtUserName
    End Sub

    Private Sub btnLogin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim User As New cUser

        ' The same User object is passed in to be filled, and it is the one sent by Authenticate.
        Select Case User.TryAuthenticate(txtUserName.Text, txtPassword.Text, User)
            Case cUser.UserAuthenticationScheme.Accepted
                ' The boxes are cleared so the panel is empty when Déconnexion shows it again.
                lblMessage.Text = ""
                txtUserName.Text = ""
                txtPassword.Text = ""
                RaiseEvent Authenticate(User)
            Case cUser.UserAuthenticationScheme.WrongPassword
                lblMessage.Text = "Mot de passe invalide"
                ' Only the password is cleared, so the user name stays for another try.
                txtPassword.Text = ""
                txtPassword.Focus()
            ' Any result other than Accepted or WrongPassword shows the unknown-user message. Both
            ' boxes keep their text.
            Case Else
                lblMessage.Text = "Nom d'usager inconnu"
                txtUserName.Focus()
        End Select
    End Sub

    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown, txtUserName.KeyDown
        ' Enter in either box submits, so the user can log in from the name box without moving to
        ' the button.
        If e.KeyCode = Keys.Enter Then btnLogin.PerformClick()
    End Sub

End Class
