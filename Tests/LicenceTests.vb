''' <summary>
''' The licence service round trips, against the stand-in stubs/LicenceServer (started by
''' scripts/services.sh on the endpoint of App.config), which always refuses; the test database
''' holds no certificate.
''' </summary>
Public Class LicenceTests

    Public Sub New()
        TestDatabase.Use()
    End Sub

    <Fact>
    Public Sub GetCertificateFromElrovoReportsTheRefusalAndStoresNothing()
        ' Success starts True, so its being False afterwards shows the call set it.
        Dim Success As Boolean = True
        Dim Msg As String = New cRegistration().GetCertificateFromElrovo(Success)

        Assert.False(Success)
        Assert.Equal("Aucun certificat trouvé. Veuillez-vous assurer que votre CodeClient est valide.", Msg)
        ' With no certificate stored, GetCertificate throws with this message.
        Assert.Equal("Aucun certificat existant", Assert.ThrowsAny(Of Exception)(Sub() Call New cRegistration().GetCertificate()).Message)
    End Sub

    <Fact>
    Public Sub VerifierShowsTheServiceAnswer()
        Dim Screen As New usrSettings
        Screen.txtCodeClient.Text = "C-1234"
        Screen.txtSecurityCode.Text = "5678"

        ' The private click handler is invoked directly, and every message box it shows is
        ' answered and recorded. Exactly one is expected, holding the client code and the refusal
        ' text.
        Dim Boxes As List(Of String()) = AnswerMessageBoxes(Sub() Invoke(Screen, "btnCheckCodeClient_Click", Nothing, EventArgs.Empty))

        Assert.Equal({"C-1234", "Code client refusé : aucune licence n'est accordée à ce code."}, Assert.Single(Boxes))
    End Sub

    <Fact>
    Public Sub AddingAnEmployeeStaysRefusedWithoutCertificate()
        Dim Employee As New cEmployee
        ' ID -1 marks a new employee, so Save takes the adding path, which must be refused with
        ' the certificate message.
        Employee.ID = -1
        Employee.FirstName = "Sans"
        Employee.LastName = "Licence"

        Assert.Equal("Aucun certificat existant", Assert.ThrowsAny(Of Exception)(Sub() Employee.Save(Employee)).Message)
    End Sub

End Class
