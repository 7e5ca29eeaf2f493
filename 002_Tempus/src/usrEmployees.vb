Public Class usrEmployees
    Inherits UserControl
    Public Property EmployeeID As Integer
    Public Property User As cUser
    Public Event AnalyseTime(ByVal EmployeeID As Integer)
    Public Event ReloadList()
    Public Event ShowSchedule()
End Class
