Imports System.Xml
Imports System.ServiceModel
Imports System.Security.Cryptography

Imports ElroVo.DLL

Public Class cRegistration
    Private mID As Integer
    Private mCertificate As String

    Public Property ID As Integer
        Set(value As Integer)
            mID = value
        End Set
        Get
            Return mID
        End Get
    End Property

    Public Property Certificate As String
        Set(value As String)
            mCertificate = value
        End Set
        Get
            Return mCertificate
        End Get
    End Property

    Public Function GetCertificate(Optional ByRef retID As Integer = 0) As cCertificateObj
        Dim Sql As New cSQL
        Dim Xml As New cXml
        Dim IDf As New FieldValue("Certificate", FieldValue.FieldTYPEOF.txt)
        Dim IDv As New FieldValue("ID", FieldValue.FieldTYPEOF.LongInt)
        Dim ReturnValue As New cCertificateObj
        Dim Security As New cSecurity

        'First, connect to the database
        Sql.AutoConnect()

        'Select the datagrid containing the certificate
        Sql.SelectDataObject("cRegistration", IDv)
        Sql.SelectDataObject("cRegistration", IDf)

        'Set the retrieved ID.
        retID = IDv.Value

        'Now, read from the returned datagrid the certificate.
        'we've already received which row, so let's get the value
        'that will contain the certificate.
        If IDf.Value Is Nothing Then
            Throw New Exception("Aucun certificat existant")
        End If

        'We have found the certificate. Decrypt the XML
        Xml.Deserialize(Security.DecryptString(IDf.Value), ReturnValue)

        Return ReturnValue
    End Function

    Public Sub SaveCertificate(ByVal Certificate As cCertificateObj)
        Dim Sql As New cSQL
        Dim Xml As New cXml
        Dim objFieldValue As FieldValue
        Dim FieldValues As New List(Of FieldValue)
        Dim objCurrentCertificateFieldValue As New FieldValue("Certificate", FieldValue.FieldTYPEOF.txt)
        Dim CurrentID As Integer
        Dim objCurrentCertificate As New cCertificateObj
        Dim Security As New cSecurity

        'This is the current certificate.
        Try
            'First, connect to the database
            Sql.AutoConnect()

            'Create the FieldValue object.
            objFieldValue = objCurrentCertificateFieldValue
            objFieldValue.Value = Security.EncryptString(Xml.Serialize(Certificate))
            FieldValues.Add(objFieldValue)

            'Find the existing certificate in the database
            objCurrentCertificate = GetCertificate(CurrentID)
            '"Register" the cRegistration object to be updated to the database.
            Sql.Update("cRegistration", FieldValues, New FieldValue("ID", FieldValue.FieldTYPEOF.LongInt, CurrentID))

        Catch ex As Exception
            Sql.Insert("cRegistration", FieldValues)
        End Try
    End Sub

    ''' <summary>
    ''' Retrieves the certificate from Elrovo servers and then records it in the local database.
    ''' </summary>
    ''' <param name="Success">Ref. Return TRUE if there is a certificate or return FALSE if not</param>
    ''' <returns>String. The message is used to let the user know about the status of certification</returns>
    Public Function GetCertificateFromElrovo(ByRef Success As Boolean) As String
        Dim Settings As New cSettings
        Dim GetCert As New Tempus.SOAP.cLicensingSoapClient
        Dim CertificateString As String
        Dim IsCertificate As Boolean
        Dim Xml As New cXml
        Dim CertificateCurrent As cCertificateObj

        IsCertificate = False
        CertificateString = String.Empty
        Settings.LoadSettings()
        CertificateCurrent = New cCertificateObj

        'Retrieve the certificate.
        Try
            CertificateString = GetCert.GetCertificate(Settings.CodeClient, Settings.CodeSecurity, IsCertificate)

            'Check if we have received a valid certificate
            If Not IsCertificate Then
                Success = False
                Return "Aucun certificat trouvé. Veuillez-vous assurer que votre CodeClient est valide."
            End If

            'Read the received certificate
            Xml.Deserialize(CertificateString, CertificateCurrent)

            'We know we've downloaded it.
            CertificateCurrent.DateDownloaded = Now
            Call SaveCertificate(CertificateCurrent)

            'We have added the certificate, and this new certificat is there and ok.
            Success = True
            Return "Le certificat a été téléchargé et appliqué"
        Catch ex As Exception
            Success = False
            Return "Impossible d'obtenir le certificat. Erreur: " & ex.Message
        End Try
    End Function


    Public Function CheckCodeClient(ByVal CodeClient As String, ByVal CodeCheck As String) As Boolean
        Dim Sql As New cSQL
        Dim Certificate As New cCertificate
        Dim objDataGRid As New cDataGrid
        Dim objCertificateSecurity As New Tempus.SOAP.cLicensingSoapClient
        Dim CertificateString As String = String.Empty

        Try
            'On prend le Certificat sur le Webservice
            CertificateString = objCertificateSecurity.CheckCodeClient(CodeClient, CodeCheck)
            MsgBox(CertificateString, , CodeClient)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Function


End Class
