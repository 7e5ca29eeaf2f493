Public Class frmStartupSelector
    Inherits Form
End Class
