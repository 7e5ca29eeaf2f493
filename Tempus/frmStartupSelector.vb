Imports Elrovo.DLL

''' <summary>
''' Main form of the application. It opens the window of the application type saved in
''' settings.ini, or asks for the type first while none is saved. It stays alive but hidden while
''' the chosen window runs, since the application ends when the main form closes.
''' </summary>
Public Class frmStartupSelector
    Inherits Form

    Private mSettings As New cLocalSettings(Replace(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase), "file:\", "") & "\")
    Private WithEvents btnManager As New Button
    Private WithEvents btnTerminal As New Button
    Private WithEvents btnClient As New Button

    Public Sub New()
        Dim lblChoice As New Label
        Me.Text = "Tempus - Type d'application"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(320, 170)

        lblChoice.Text = "Choisissez le type d'application de ce poste :"
        lblChoice.SetBounds(20, 15, 280, 20)
        btnManager.Text = "Gestionnaire"
        btnManager.SetBounds(20, 45, 280, 30)
        btnTerminal.Text = "Station d'accueil (punch)"
        btnTerminal.SetBounds(20, 85, 280, 30)
        btnClient.Text = "Client de bureau"
        btnClient.SetBounds(20, 125, 280, 30)
        Me.Controls.AddRange(New Control() {lblChoice, btnManager, btnTerminal, btnClient})
    End Sub

    Private Sub frmStartupSelector_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' A missing settings.ini leaves the type Undefined, so the choice is asked.
        Try
            mSettings.LoadSettings()
        Catch ex As Exception
        End Try

        If mSettings.AppType <> cLocalSettings.ApplicationType.Undefined Then OpenApplication()
    End Sub

    Private Sub btnManager_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnManager.Click
        SaveChoice(cLocalSettings.ApplicationType.Manager)
    End Sub

    Private Sub btnTerminal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTerminal.Click
        SaveChoice(cLocalSettings.ApplicationType.Terminal)
    End Sub

    Private Sub btnClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClient.Click
        SaveChoice(cLocalSettings.ApplicationType.Client)
    End Sub

    Private Sub SaveChoice(ByVal AppType As cLocalSettings.ApplicationType)
        mSettings.AppType = AppType
        mSettings.SaveSettings()
        OpenApplication()
    End Sub

    ''' <summary>
    ''' The three windows end the application themselves (End), so this one is only hidden.
    ''' </summary>
    Private Sub OpenApplication()
        Me.Hide()
        Select Case mSettings.AppType
            Case cLocalSettings.ApplicationType.Manager
                frmManager.Show()
            Case cLocalSettings.ApplicationType.Terminal
                frmTerminal.Show()
            Case cLocalSettings.ApplicationType.Client
                frmClient.Show()
        End Select
    End Sub

End Class
