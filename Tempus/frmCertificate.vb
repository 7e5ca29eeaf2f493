''' <summary>
''' A form class that adds no code of its own here.
''' </summary>
Public Class frmCertificate

End Class
