Imports Elrovo.DLL

''' <summary>
''' The database of a test run. Call TestDatabase.Use() at the start of any test that reaches the
''' database, directly or through the program's classes. It points the settings.ini of the test
''' output folder (through cLocalSettings, from the folder string the program builds) at the
''' database named by the environment variable TEMPUS_TEST_DB (default tempus_test) on the MariaDB
''' of scripts/services.sh, creates that database when it is missing and, once per run, makes the
''' program's tables in it with frmAttach's own "Exécuter", so that every New cSQL().AutoConnect()
''' in the program's classes reaches them. It returns the database name.
''' Tables are not emptied: a test makes the rows it needs.
''' </summary>
Public NotInheritable Class TestDatabase

    Private Shared mTablesMade As Boolean

    Public Shared Function Use() As String
        Dim lName As String = Environment.GetEnvironmentVariable("TEMPUS_TEST_DB")
        If lName = "" Then lName = "tempus_test"

        Dim lSettings As New cLocalSettings(SettingsFolder())
        lSettings.LoadSettings()
        lSettings.DatabaseServerType = cSQL.ServerType.SQLServer
        lSettings.SQLCatalog = lName
        lSettings.SaveSettings()

        Call New cSQL(cSQL.ServerType.SQLServer).CreateNewDatabase(lName, cSQL.ServerType.SQLServer)
        If Not mTablesMade Then
            RunAttach().Dispose()
            mTablesMade = True
        End If
        Return lName
    End Function

    ''' <summary>
    ''' The folder string the program builds for its settings.ini.
    ''' </summary>
    Public Shared Function SettingsFolder() As String
        Return Replace(IO.Path.GetDirectoryName(GetType(Tempus.cTools).Assembly.CodeBase), "file:\", "") & "\"
    End Function

    ''' <summary>
    ''' frmAttach shown on the database of the settings and its "Exécuter" clicked; the message box
    ''' that ends a first run is answered. Returns the form, with its scenario grid.
    ''' </summary>
    Public Shared Function RunAttach() As Tempus.frmAttach
        Dim lAttach As New Tempus.frmAttach
        lAttach.Show()
        AnswerMessageBoxes(Sub() Click(lAttach, "btnRun"))
        Return lAttach
    End Function

    ''' <summary>
    ''' cEmployee.Save stops at the licence, so a test's employee row is put in directly: active,
    ''' with the badge given (Nothing takes the next free one, as cEmployee.GetNextBadge gives a new
    ''' employee) and the fields given. Returns its ID.
    ''' </summary>
    Public Shared Function PutEmployee(ByVal Badge As String, ByVal LastName As String, ByVal ParamArray Fields() As FieldValue) As Integer
        Dim lFields As New List(Of FieldValue)(Fields)
        Dim lSQL As New cSQL

        If Badge Is Nothing Then Badge = New Tempus.cEmployee().GetNextBadge.ToString
        lFields.Add(New FieldValue("Badge", FieldValue.FieldTYPEOF.Text, Badge))
        lFields.Add(New FieldValue("FirstName", FieldValue.FieldTYPEOF.Text, "Test"))
        lFields.Add(New FieldValue("LastName", FieldValue.FieldTYPEOF.Text, LastName))
        lFields.Add(New FieldValue("Active", FieldValue.FieldTYPEOF.Boolean, True))
        lSQL.AutoConnect()
        lSQL.Insert("cEmployee", lFields)
        Return lSQL.GetLastID("cEmployee")
    End Function

End Class
