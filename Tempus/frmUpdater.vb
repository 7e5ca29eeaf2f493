Imports System.Net

Public Class frmUpdater
    Private WithEvents mNet As New WebClient
    ''' <summary>
    ''' The new version to download; the terminal's remote command UpdateFromURL gives another.
    ''' </summary>
    Public URL As String = "http://updates.example/PunchClock.Time.exe"

    Private Sub frmUpdater_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = True
        'Telechargement de la mise à jour
        prbProgress.Maximum = 100
        prbProgress.Minimum = 0
        Application.DoEvents()
        mNet.DownloadFileAsync(New System.Uri(URL), My.Application.Info.DirectoryPath + "\PunchClock.Time.exe")
    End Sub
    Private Sub Downloading(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles mNet.DownloadProgressChanged
        prbProgress.Value = e.ProgressPercentage
        lblProgress.Text = e.ProgressPercentage.ToString & "%  (" & e.BytesReceived.ToString & "/" & e.TotalBytesToReceive.ToString & " Octets)"
    End Sub
    Private Sub Downloaded(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles mNet.DownloadFileCompleted
        lblDownloading.Text = "Terminé"
        ' The new version starts once it is all here; a failed download leaves the program as it is.
        If e.Error IsNot Nothing Then
            Me.Close()
        Else
            Shell(My.Application.Info.DirectoryPath + "\PunchClock.Time.exe", AppWinStyle.MinimizedFocus)
            End
        End If
    End Sub
End Class
