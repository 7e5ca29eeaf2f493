''' <summary>
''' Shows the current certificate's details in labels and lets the user download a new one. On load,
''' ShowCertificate calls GetCertificate with 0 on mRegistration and fills the labels, using a
''' revoked layout or a normal one with yes/no flags. The download button fetches through a separate
''' cRegistration, redisplays the certificate, then reports the returned message. The close button
''' closes the form passed to the constructor.
''' </summary>
Public Class usrCertificateInfo
    Private mRegistration As New cRegistration
    Private mFrm As Form

    Private Sub usrCertificateInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowCertificate()
    End Sub

    ''' <summary>
    ''' Frm is kept so the close button can close the hosting form; if Nothing is passed, that click
    ''' throws.
    ''' </summary>
    Public Sub New(ByRef Frm As Form)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        mFrm = Frm
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' If anything throws while reading or filling, labels set before the failure keep their new
    ''' values and lblTitle shows the exception message instead.
    ''' </summary>
    Private Sub ShowCertificate()
        Dim Certificate As New Elrovo.DLL.cCertificateObj
        Dim Employee As New cEmployee
        Try
            Certificate = (mRegistration.GetCertificate(0))

            lblClientID.Text = Certificate.CodeClient
            lblClientName.Text = Certificate.ClientName


            ' For a revoked certificate, the feature labels show N/A and the maximum is shown as
            ' 0, but the client and certificate date still display.
            If Certificate.Revocated Then
                lblTitle.Text = "Certificat révoqué"
                lblTitle.ForeColor = Color.Red
                lblInfoTitle.Text = "Le certificat a été annulé. Voici la raison de l'annulation: " + Certificate.Message

                lblMaxEmp.Text = 0
                lblProject.Text = "N/A"
                lblDate.Text = Certificate.CertDate
                lblBank.Text = "N/A"
                lblEmpCount.Text = "N/A"
                lblAudits.Text = "N/A"
                lblPlanning.Text = "N/A"
                lblFlux.Text = "N/A"
                lblValidatedDate.Text = "N/A"

            Else
                lblTitle.Text = "Certificat"
                lblTitle.ForeColor = Color.Black
                lblInfoTitle.Text = "Le certificat est ce qui vous permet d'utiliser Elrovo PunchClock et ses composantes. Voici les détails entourant ce certificat:"

                lblMaxEmp.Text = Certificate.MaxEmployees
                lblProject.Text = getValue(Certificate.Project)
                lblDate.Text = Certificate.CertDate
                lblBank.Text = getValue(Certificate.Bank)
                ' The employee count comes from cEmployee, not from the certificate.
                lblEmpCount.Text = Employee.GetCount().ToString
                lblAudits.Text = getValue(Certificate.Audit)
                lblPlanning.Text = getValue(Certificate.Planning)
                lblFlux.Text = getValue(Certificate.Flux)
                lblValidatedDate.Text = Certificate.DateDownloaded.ToShortDateString


            End If

        Catch ex As Exception
            lblTitle.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Turns a feature flag into the French "Oui" or "Non" for display.
    ''' </summary>
    Private Function getValue(ByVal Value As Boolean) As String
        If Value = True Then
            Return "Oui"
        Else
            Return "Non"
        End If
    End Function


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        mFrm.Close()
    End Sub

    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        Dim lRegistration As New cRegistration
        Dim ResultString As String
        Dim Success As Boolean

        ' Disabling the control and pumping messages lets it repaint as disabled before the
        ' blocking download.
        Me.Enabled = False
        Application.DoEvents()

        Try
            ResultString = lRegistration.GetCertificateFromElrovo(Success)
            ' The display is refreshed whether or not Success is true.
            ShowCertificate()

            If Success = True Then
                MsgBox(ResultString, MsgBoxStyle.Information, "Certificat")
            Else
                MsgBox(ResultString, MsgBoxStyle.Critical, "Certificat")
            End If

        Catch ex As Exception
            ' sender.text is read late-bound from the clicked button and used as the message box
            ' title.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, sender.text)
        Finally
            ' The control is re-enabled even when the download throws.
            Me.Enabled = True
        End Try
    End Sub
End Class
