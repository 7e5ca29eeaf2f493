' Fills this certificate's inherited fields from a cRegistration lookup and writes them back
' through cRegistration. GetCertificate copies each value out of the object returned by
' GetCertificate(0), so SaveCertificate stores whatever this instance holds.
Imports Elrovo.DLL

Public Class cCertificate
    Inherits cCertificateObj

    Public Sub GetCertificate()

        Try
            Dim res As cRegistration
            Dim oRes As cCertificateObj

            res = New cRegistration()
            oRes = New cCertificateObj()

            oRes = res.GetCertificate(0)

            ' If the lookup returned Nothing, this first access throws. An exception partway
            ' through leaves earlier fields already overwritten.
            mMaxEmployees = oRes.MaxEmployees
            mCodeCheck = oRes.CodeCheck
            mCodeClient = oRes.CodeClient
            mBank = oRes.Bank
            mClientName = oRes.ClientName
            mProject = oRes.Project
            mDate = oRes.CertDate
            mPlanning = oRes.Planning
            mFlux = oRes.Flux
            mRevocated = oRes.Revocated
            mMessage = oRes.Message
            mAudit = oRes.Audit
            mClientNameTitle = oRes.mClientNameTitle
            mDateDownloaded = oRes.DateDownloaded

        Catch ex As Exception
            Throw

        End Try

    End Sub

    Public Sub SaveCertificate()
        Dim oReg As cRegistration

        oReg = New cRegistration()

        ' Passes this instance itself, so its current field values are what gets saved.
        oReg.SaveCertificate(Me)

    End Sub

End Class
