Imports System.Net

Public Class frmUpdater
    Private WithEvents mNet As New WebClient

    Private Sub frmUpdater_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        'Telechargement de la mise à jour
        prbProgress.Maximum = 100
        prbProgress.Minimum = 0
        Application.DoEvents()
        mNet.DownloadFileAsync(New System.Uri("http://updates.example/PunchClock.Time.exe"), Replace(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase), "file:\", "") + "\PunchClock.Time.exe")
        Shell(Replace(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase), "file:\", "") + "\PunchClock.Time.exe", AppWinStyle.MinimizedFocus)
        End
    End Sub
    Private Sub Downloading(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles mNet.DownloadProgressChanged
        prbProgress.Value = e.ProgressPercentage
        lblProgress.Text = e.ProgressPercentage.ToString & "%  (" & e.BytesReceived.ToString & "/" & e.TotalBytesToReceive.ToString & " Octets)"
    End Sub
    Private Sub Downloaded() Handles mNet.DownloadFileCompleted
        lblDownloading.Text = "Terminé"
    End Sub
End Class
