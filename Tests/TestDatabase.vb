''' <summary>
''' The database of a test run. Call TestDatabase.Use() at the start of any test that reaches the
''' database, directly or through the program's classes. It points the settings.ini of the test
''' output folder (through cLocalSettings, from the folder string the program builds) at the
''' database named by the environment variable TEMPUS_TEST_DB (default tempus_test) on the MariaDB
''' of scripts/services.sh, and creates that database when it is missing, so that every
''' New cSQL().AutoConnect() in the program's classes reaches it. It returns the database name.
''' Tables are not emptied: a test makes the rows it needs.
''' </summary>
Public NotInheritable Class TestDatabase

    Public Shared Function Use() As String
        Dim lName As String = Environment.GetEnvironmentVariable("TEMPUS_TEST_DB")
        If lName = "" Then lName = "tempus_test"

        Dim lSettings As New Elrovo.DLL.cLocalSettings(Replace(IO.Path.GetDirectoryName(GetType(Tempus.cTools).Assembly.CodeBase), "file:\", "") & "\")
        lSettings.LoadSettings()
        lSettings.DatabaseServerType = Elrovo.DLL.cSQL.ServerType.SQLServer
        lSettings.SQLCatalog = lName
        lSettings.SaveSettings()

        Call New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.SQLServer).CreateNewDatabase(lName, Elrovo.DLL.cSQL.ServerType.SQLServer)
        Return lName
    End Function

End Class
