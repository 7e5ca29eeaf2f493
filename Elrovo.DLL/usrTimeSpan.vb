''' <summary>
''' Shows and edits a duration in hours and minutes.
''' </summary>
Public Class usrTimeSpan
    Inherits UserControl

    Public Property Value As TimeSpan

End Class
