Public Class usrFind
    Inherits UserControl
    Public Property SelectedID As Integer
    Public Property Table As String
    Public Property Title As String
    Public Event CloseCtl()
End Class
