Imports System.Reflection

''' <summary>
''' The licence service round trips, against the stand-in stubs/LicenceServer (started by
''' scripts/services.sh on the endpoint of App.config), which always refuses.
''' </summary>
Public Class LicenceTests

    <Fact>
    Public Sub GetCertificateFromElrovoReportsTheRefusal()
        Dim Success As Boolean = True
        Dim Msg As String = New cRegistration().GetCertificateFromElrovo(Success)

        Assert.False(Success)
        Assert.Equal("Aucun certificat trouvé. Veuillez-vous assurer que votre CodeClient est valide.", Msg)
    End Sub

    <Fact>
    Public Sub CheckCodeClientShowsTheServiceAnswer()
        Dim Box As String() = ReadMsgBox(Sub() Call New cRegistration().CheckCodeClient("C-1234", "5678"))

        Assert.Equal({"C-1234", "Code client refusé : aucune licence n'est accordée à ce code."}, Box)
    End Sub

    ''' <summary>
    ''' Runs Job and closes the message box it shows; returns the box's caption and text.
    ''' </summary>
    Private Function ReadMsgBox(ByVal Job As Action) As String()
        Dim Seen As String() = Nothing
        Dim Tmr As New Timer With {.Interval = 100}

        AddHandler Tmr.Tick, Sub()
                                 For Each Box As Form In Application.OpenForms
                                     If Box.GetType().Name = "MessageBoxForm" Then
                                         Seen = {Box.Text, Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)}
                                         Tmr.Stop()
                                         Box.Close()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        Tmr.Start()
        Job()
        Tmr.Dispose()
        Return Seen
    End Function

End Class
