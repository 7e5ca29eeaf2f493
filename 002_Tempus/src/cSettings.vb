Imports Elrovo.DLL

Public Class cSettings
    Public Sub LoadSettings(Optional ByVal SettingsControl As usrSettings = Nothing)
    End Sub
    Public Sub SaveSettings(ByVal SettingsControl As usrSettings)
    End Sub
    Public Function GetLogo() As Image
        Return Nothing
    End Function
    Public Property Address As String
    Public Property CodeClient As String
    Public Property CodeSecurity As String
    Public Property CompanyName As String
    Public Property Country As String
    Public Property DateSet As Date
    Public Property Fax As String
    Public Property INfromSch As Boolean
    Public Property OUTfromSch As Boolean
    Public Property OverflowAutoOut As Boolean
    Public Property OvertimeWeekHour As Integer
    Public Property Phone As String
    Public Property RemLate As Integer
    Public Property State As String
    Public Property Town As String
    Public Property Website As String
    Public Property Zip As String
End Class
