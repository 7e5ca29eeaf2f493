Imports System.Reflection

''' <summary>
''' The licence service round trips, against the stand-in stubs/LicenceServer (started by
''' scripts/services.sh on the endpoint of App.config), which always refuses; the test database
''' holds no certificate.
''' </summary>
Public Class LicenceTests

    Private Shared mTablesMade As Boolean

    Public Sub New()
        TestDatabase.Use()
        If Not mTablesMade Then
            ' frmAttach's own "Exécuter" makes the tables and the Settings row.
            Dim Attach As New frmAttach
            Invoke(Attach, "ListScenario")
            ReadMsgBox(Sub() Invoke(Attach, "btnRun_Click", Nothing, EventArgs.Empty))
            mTablesMade = True
        End If
    End Sub

    <Fact>
    Public Sub GetCertificateFromElrovoReportsTheRefusalAndStoresNothing()
        Dim Success As Boolean = True
        Dim Msg As String = New cRegistration().GetCertificateFromElrovo(Success)

        Assert.False(Success)
        Assert.Equal("Aucun certificat trouvé. Veuillez-vous assurer que votre CodeClient est valide.", Msg)
        Assert.Equal("Aucun certificat existant", Assert.ThrowsAny(Of Exception)(Sub() Call New cRegistration().GetCertificate()).Message)
    End Sub

    <Fact>
    Public Sub VerifierShowsTheServiceAnswer()
        Dim Screen As New usrSettings
        Screen.txtCodeClient.Text = "C-1234"
        Screen.txtSecurityCode.Text = "5678"

        Dim Box As String() = ReadMsgBox(Sub() Invoke(Screen, "btnCheckCodeClient_Click", Nothing, EventArgs.Empty))

        Assert.Equal({"C-1234", "Code client refusé : aucune licence n'est accordée à ce code."}, Box)
    End Sub

    <Fact>
    Public Sub AddingAnEmployeeStaysRefusedWithoutCertificate()
        Dim Employee As New cEmployee
        Employee.ID = -1
        Employee.FirstName = "Sans"
        Employee.LastName = "Licence"

        Assert.Equal("Aucun certificat existant", Assert.ThrowsAny(Of Exception)(Sub() Employee.Save(Employee)).Message)
    End Sub

    Private Shared Sub Invoke(ByVal Target As Object, ByVal Name As String, ByVal ParamArray Args() As Object)
        Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(Target, Args)
    End Sub

    ''' <summary>
    ''' Runs Job and closes the message box it shows; returns the box's caption and text.
    ''' </summary>
    Private Shared Function ReadMsgBox(ByVal Job As Action) As String()
        Dim Seen As String() = Nothing
        Dim Tmr As New Timer With {.Interval = 50}

        AddHandler Tmr.Tick, Sub()
                                 For Each Box As Form In Application.OpenForms
                                     If Box.GetType().Name = "MessageBoxForm" AndAlso Box.Visible Then
                                         Seen = {Box.Text, Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)}
                                         Box.DialogResult = DialogResult.OK
                                         Exit For
                                     End If
                                 Next
                             End Sub
        Tmr.Start()
        Try
            Job()
        Finally
            Tmr.Dispose()
        End Try
        Return Seen
    End Function

End Class
