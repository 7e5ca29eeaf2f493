Public Class usrPictureBrowser
    Inherits UserControl
    Public Property SizeX As Integer
    Public Property SizeY As Integer
    Public Event ImageSelected(ByVal img As Image)
End Class
