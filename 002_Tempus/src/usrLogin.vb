Public Class usrLogin
    Inherits UserControl
    Public Event Authenticate(ByVal User As cUser)
End Class
