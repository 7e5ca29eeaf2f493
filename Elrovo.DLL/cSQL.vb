Imports MySqlConnector
Imports System.Text.RegularExpressions

''' <summary>
''' Data access of the program. Every server type runs on MariaDB here (see README): the SQL Server
''' names reach the server and catalog of the settings, the compact and OLE names a database named
''' after their file on 127.0.0.1. Each call opens a pooled connection of its own.
''' </summary>
Public Class cSQL

    Public Enum ServerType
        SQLServer = 0
        Database = 0
        MsSQL = 0
        MySQL = 0
        SQL = 0
        SQLSERVER_2005 = 0
        LocalNETWORK = 0
        SQLCe = 1
        Express = 1
        CompactDatabase = 1
        OLE = 2
    End Enum

    Public Enum SettingsSelector
        [Default] = 0
        Server = 0
        FromSettingsFile = 0
    End Enum

    Private mServerType As ServerType = ServerType.SQLServer
    Private mConnectionString As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal Type As ServerType)
        mServerType = Type
    End Sub

    ''' <summary>
    ''' Connects through settings.ini: the one in SettingsPath, or the one beside the program when it
    ''' is empty. The server type is the one the settings hold.
    ''' </summary>
    Public Sub AutoConnect(Optional ByVal Selector As SettingsSelector = SettingsSelector.Default, Optional ByVal SettingsPath As String = "")
        Dim oSettings As cLocalSettings
        Dim oSecurity As New cSecurity

        If SettingsPath = "" Then
            oSettings = New cLocalSettings
        Else
            oSettings = New cLocalSettings(SettingsPath)
        End If
        oSettings.LoadSettings()

        Select Case oSettings.DatabaseServerType
            Case ServerType.SQLCe
                mConnectionString = BuildConnectionString(ServerType.SQLCe, oSettings.SQLCEFilename, "", Nothing, "", oSecurity.DecryptString(oSettings.SQLCEPassword))
            Case ServerType.OLE
                mConnectionString = BuildConnectionString(ServerType.OLE, oSettings.OLEFilename, "", Nothing, oSettings.OLEUsername, oSecurity.DecryptString(oSettings.OLEPassword))
            Case Else
                mConnectionString = BuildConnectionString(ServerType.SQLServer, oSettings.SQLDatabaseSource, oSettings.SQLCatalog, Nothing, oSettings.SQLUsername, oSecurity.DecryptString(oSettings.SQLPassword))
        End Select
    End Sub

    ''' <summary>
    ''' For the compact and OLE types Server is the database file.
    ''' </summary>
    Public Sub ConnectToServer(ByVal Server As String, ByVal Catalog As String, ByVal Port As Object, ByVal Username As String, ByVal Password As String)
        mConnectionString = BuildConnectionString(mServerType, Server, Catalog, Port, Username, Password)
    End Sub

    ''' <summary>
    ''' Creates the database of the file (its name without folder and extension): on the server
    ''' of the settings for the SQL Server types, on 127.0.0.1 for the others, with the SQL account
    ''' of the settings. This instance is then connected to it.
    ''' </summary>
    Public Sub CreateNewDatabase(ByVal FileName As String, ByVal Type As ServerType)
        Dim oSettings As New cLocalSettings
        Dim oSecurity As New cSecurity
        Dim oBuilder As MySqlConnectionStringBuilder
        Dim lServer As String = FileName

        oSettings.LoadSettings()
        If Type = ServerType.SQLServer Then lServer = oSettings.SQLDatabaseSource
        oBuilder = New MySqlConnectionStringBuilder(BuildConnectionString(Type, lServer, "", Nothing, oSettings.SQLUsername, oSecurity.DecryptString(oSettings.SQLPassword)))
        oBuilder.Database = ""
        mConnectionString = oBuilder.ConnectionString
        Run("CREATE DATABASE IF NOT EXISTS " & Quote(DatabaseName(FileName)), Nothing)
        oBuilder.Database = DatabaseName(FileName)
        mConnectionString = oBuilder.ConnectionString
    End Sub

    ''' <summary>
    ''' An integer primary key (isPK, or the Autoincrement kind) is an AUTO_INCREMENT key. Strings
    ''' take their own Length, or CharLength when they have none; a Text (what frmAttach makes of a
    ''' String property) has no set length.
    ''' </summary>
    Public Sub CreateTable(ByVal Table As String, ByVal Fields As List(Of FieldValue), ByVal CharLength As Integer)
        Dim lColumns As New List(Of String)

        For Each oField As FieldValue In Fields
            lColumns.Add(ColumnDefinition(oField, CharLength))
        Next
        Run("CREATE TABLE " & Quote(Table) & " (" & String.Join(", ", lColumns) & ")", Nothing)
    End Sub

    ''' <summary>
    ''' Adds the columns the table lacks (a string with no Length of its own takes 255) and returns
    ''' a report of what it did.
    ''' </summary>
    Public Function AlterTable(ByVal Table As String, ByVal Fields As List(Of FieldValue)) As String
        Dim lTable As String = RealTableName(Table)
        Dim lExisting As New List(Of String)
        Dim lReport As String = ""

        For Each oRow As cDataRow In Query("SHOW COLUMNS FROM " & Quote(lTable), Nothing).GridOfData
            lExisting.Add(CStr(oRow.DataRow(0).Value).ToLowerInvariant)
        Next

        For Each oField As FieldValue In Fields
            If Not lExisting.Contains(oField.Field.ToLowerInvariant) Then
                Run("ALTER TABLE " & Quote(lTable) & " ADD COLUMN " & ColumnDefinition(oField, 255), Nothing)
                lReport &= "Colonne ajoutée: " & oField.Field & vbCrLf
            End If
        Next

        If lReport = "" Then lReport = "La table " & lTable & " est à jour."
        Return lReport
    End Function

    Public Sub DropTable(ByVal Table As String)
        Run("DROP TABLE " & Quote(RealTableName(Table)), Nothing)
    End Sub

    Public Function SelectData(ByVal Table As String, Optional ByVal Fields As List(Of String) = Nothing, Optional ByVal Where As String = "", Optional ByVal DistinctYN As Boolean = False) As cDataGrid
        Dim lColumns As String = "*"
        Dim lSQL As String = "SELECT "

        If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
            lColumns = String.Join(", ", Fields.ConvertAll(Function(f) Quote(f)))
        End If
        If DistinctYN Then lSQL &= "DISTINCT "
        lSQL &= lColumns & " FROM " & Quote(RealTableName(Table)) & " " & Where

        Return Query(lSQL, Nothing)
    End Function

    ''' <summary>
    ''' Fills Field.Value with the column of the first row found, or Nothing when there is none.
    ''' </summary>
    Public Sub SelectDataObject(ByVal Table As String, ByVal Field As FieldValue, Optional ByVal Where As String = "")
        Dim oRow As cDataRow = Query("SELECT " & Quote(Field.Field) & " FROM " & Quote(RealTableName(Table)) & " " & Where & " LIMIT 1", Nothing).GetRow(0)

        If oRow Is Nothing Then
            Field.Value = Nothing
        Else
            Field.Value = oRow.DataRow(0).Value
        End If
    End Sub

    ''' <summary>
    ''' The table's AUTO_INCREMENT column is left out: the server gives the new row its ID.
    ''' </summary>
    Public Sub Insert(ByVal Table As String, ByVal Values As List(Of FieldValue))
        Dim lTable As String = RealTableName(Table)
        Dim lAutoColumn As String = AutoIncrementColumn(lTable)
        Dim lColumns As New List(Of String)
        Dim lParameters As New List(Of Object)

        For Each oField As FieldValue In Values
            If String.Compare(oField.Field, lAutoColumn, True) <> 0 Then
                lColumns.Add(Quote(oField.Field))
                lParameters.Add(oField.Value)
            End If
        Next

        Run("INSERT INTO " & Quote(lTable) & " (" & String.Join(", ", lColumns) & ") VALUES (" & ParameterList(lParameters.Count) & ")", lParameters)
    End Sub

    ''' <summary>
    ''' Sets the given columns of the rows whose Where.Field equals Where.Value. The AUTO_INCREMENT
    ''' column is never written.
    ''' </summary>
    Public Sub Update(ByVal Table As String, ByVal Values As List(Of FieldValue), ByVal Where As FieldValue)
        Dim lTable As String = RealTableName(Table)
        Dim lAutoColumn As String = AutoIncrementColumn(lTable)
        Dim lSets As New List(Of String)
        Dim lParameters As New List(Of Object)

        For Each oField As FieldValue In Values
            If String.Compare(oField.Field, lAutoColumn, True) <> 0 Then
                lSets.Add(Quote(oField.Field) & " = @p" & lParameters.Count.ToString)
                lParameters.Add(oField.Value)
            End If
        Next
        If lSets.Count = 0 Then Exit Sub

        lParameters.Add(Where.Value)
        Run("UPDATE " & Quote(lTable) & " SET " & String.Join(", ", lSets) & " WHERE " & Quote(Where.Field) & " = @p" & (lParameters.Count - 1).ToString, lParameters)
    End Sub

    Public Sub UpdateField(ByVal Table As String, ByVal Value As FieldValue, ByVal Where As FieldValue)
        Update(Table, New List(Of FieldValue)({Value}), Where)
    End Sub

    Public Sub Delete(ByVal Table As String, ByVal ID As Integer)
        Run("DELETE FROM " & Quote(RealTableName(Table)) & " WHERE ID = @p0", New List(Of Object)(New Object() {ID}))
    End Sub

    ''' <summary>
    ''' Where is a whole clause, starting with WHERE.
    ''' </summary>
    Public Sub Delete(ByVal Table As String, ByVal Where As String)
        Run("DELETE FROM " & Quote(RealTableName(Table)) & " " & Where, Nothing)
    End Sub

    ''' <summary>
    ''' Returns the number of rows the statement matched.
    ''' </summary>
    Public Function ExecuteCommand(ByVal Command As String) As Integer
        Return Run(Command, Nothing)
    End Function

    ''' <summary>
    ''' The highest ID of the table, 0 when it is empty.
    ''' </summary>
    Public Function GetLastID(ByVal Table As String) As Integer
        Return GetMaxField(Table, "ID")
    End Function

    ''' <summary>
    ''' The highest value of the column, 0 when the table is empty.
    ''' </summary>
    Public Function GetMaxField(ByVal Table As String, ByVal Field As String) As Integer
        Dim oValue As Object = Query("SELECT MAX(" & Quote(Field) & ") FROM " & Quote(RealTableName(Table)), Nothing).GetRow(0).DataRow(0).Value

        If oValue Is Nothing Then Return 0
        Return CInt(oValue)
    End Function

    ''' <summary>
    ''' The FieldToReturn of the first row whose TargetField equals TargetValue, or Nothing.
    ''' AdditionalWhere is a clause of its own ("WHERE ..."), joined with AND.
    ''' </summary>
    Public Function GetFieldValueByTarget(ByVal Table As String, ByVal FieldToReturn As String, ByVal TargetField As String, ByVal TargetValue As Object, Optional ByVal AdditionalWhere As String = "") As Object
        Dim lSQL As String = "SELECT " & Quote(FieldToReturn) & " FROM " & Quote(RealTableName(Table)) & " WHERE " & Quote(TargetField) & " = @p0"
        Dim oRow As cDataRow

        AdditionalWhere = Regex.Replace(AdditionalWhere, "^\s*WHERE\b", "", RegexOptions.IgnoreCase)
        If AdditionalWhere.Trim <> "" Then lSQL &= " AND (" & AdditionalWhere & ")"

        oRow = Query(lSQL & " LIMIT 1", New List(Of Object)(New Object() {TargetValue})).GetRow(0)
        If oRow Is Nothing Then Return Nothing
        Return oRow.DataRow(0).Value
    End Function

    Public Function IsTableEmpty(ByVal Table As String) As Boolean
        Return Query("SELECT 1 FROM " & Quote(RealTableName(Table)) & " LIMIT 1", Nothing).GetRow(0) Is Nothing
    End Function

#Region "Connection"

    ''' <summary>
    ''' SQL Server types: the host is the part of Server before a "\" (the instance name has no
    ''' meaning here), the database is Catalog. Compact and OLE types: the database named after the
    ''' file Server, on 127.0.0.1; without a user of their own they use the SQL account of the
    ''' settings file.
    ''' </summary>
    Private Function BuildConnectionString(ByVal Type As ServerType, ByVal Server As String, ByVal Catalog As String, ByVal Port As Object, ByVal Username As String, ByVal Password As String) As String
        Dim oBuilder As New MySqlConnectionStringBuilder

        If Type = ServerType.SQLServer Then
            oBuilder.Server = Split(Server & "", "\")(0)
            oBuilder.Database = Catalog & ""
        Else
            oBuilder.Server = "127.0.0.1"
            oBuilder.Database = DatabaseName(Server)
            If Username & "" = "" Then
                Dim oSettings As New cLocalSettings
                Dim oSecurity As New cSecurity
                oSettings.LoadSettings()
                Username = oSettings.SQLUsername
                Password = oSecurity.DecryptString(oSettings.SQLPassword)
            End If
        End If
        If Port IsNot Nothing Then oBuilder.Port = CUInt(Port)
        oBuilder.UserID = Username & ""
        oBuilder.Password = Password & ""
        oBuilder.SslMode = MySqlSslMode.None

        Return oBuilder.ConnectionString
    End Function

    ''' <summary>
    ''' The database that stands for a database file: its name without folder and extension.
    ''' </summary>
    Private Function DatabaseName(ByVal FileName As String) As String
        Return IO.Path.GetFileNameWithoutExtension(Replace(FileName & "", "\", "/"))
    End Function

#End Region

#Region "Statements"

    ''' <summary>
    ''' Tables are found whatever the case of their name, as on SQL Server.
    ''' </summary>
    Private Function RealTableName(ByVal Table As String) As String
        Dim oRow As cDataRow = Query("SELECT TABLE_NAME FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND LOWER(TABLE_NAME) = LOWER(@p0)", New List(Of Object)(New Object() {Table})).GetRow(0)

        If oRow Is Nothing Then Return Table
        Return CStr(oRow.DataRow(0).Value)
    End Function

    Private Function AutoIncrementColumn(ByVal Table As String) As String
        Dim oRow As cDataRow = Query("SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = @p0 AND EXTRA LIKE '%auto_increment%'", New List(Of Object)(New Object() {Table})).GetRow(0)

        If oRow Is Nothing Then Return ""
        Return CStr(oRow.DataRow(0).Value)
    End Function

    Private Function ColumnDefinition(ByVal Field As FieldValue, ByVal CharLength As Integer) As String
        Dim lType As String
        Dim lLength As Integer = Field.Length

        If lLength <= 0 Then lLength = CharLength
        Select Case Field.ValueTYPEoF
            Case FieldValue.FieldTYPEOF.Autoincrement
                Return Quote(Field.Field) & " INT NOT NULL AUTO_INCREMENT PRIMARY KEY"
            Case FieldValue.FieldTYPEOF.Integer
                If Field.isPK Then Return Quote(Field.Field) & " INT NOT NULL AUTO_INCREMENT PRIMARY KEY"
                lType = "INT"
            Case FieldValue.FieldTYPEOF.Text
                lType = "TEXT"
            Case FieldValue.FieldTYPEOF.Date
                lType = "DATETIME(3)"
            Case FieldValue.FieldTYPEOF.Boolean
                lType = "TINYINT(1)"
            Case FieldValue.FieldTYPEOF.OleImage
                lType = "LONGBLOB"
            Case Else
                lType = "VARCHAR(" & lLength.ToString & ")"
        End Select
        If Field.isPK Then lType &= " NOT NULL PRIMARY KEY"

        Return Quote(Field.Field) & " " & lType
    End Function

    Private Shared Function Quote(ByVal Name As String) As String
        Return "`" & Replace(Name, "`", "``") & "`"
    End Function

    Private Shared Function ParameterList(ByVal Count As Integer) As String
        Dim lNames As New List(Of String)

        For i As Integer = 0 To Count - 1
            lNames.Add("@p" & i.ToString)
        Next
        Return String.Join(", ", lNames)
    End Function

    ''' <summary>
    ''' The SQL Server forms the program writes that MariaDB reads otherwise: CONVERT(DATETIME,
    ''' 'yyyy-mm-dd', 120) becomes CAST('yyyy-mm-dd' AS DATETIME), and a number stuck to the
    ''' keyword after it ("Active=1ORDER BY", "ProjectMasterID=3AND"), which MariaDB would read as
    ''' one name, gets its space back.
    ''' </summary>
    Private Shared Function ToMariaDB(ByVal Statement As String) As String
        Statement = Regex.Replace(Statement, "CONVERT\s*\(\s*DATETIME\s*,\s*('[^']*')\s*,\s*120\s*\)", "CAST($1 AS DATETIME)", RegexOptions.IgnoreCase)
        Statement = Regex.Replace(Statement, "\b(\d+)(AND|OR|ORDER)\b", "$1 $2", RegexOptions.IgnoreCase)
        Return Statement
    End Function

    ''' <summary>
    ''' What the parameters carry: Nothing and the empty date as NULL, an image as PNG bytes.
    ''' </summary>
    Private Shared Function ToParameter(ByVal Value As Object) As Object
        If Value Is Nothing Then Return DBNull.Value
        If TypeOf Value Is Date AndAlso CDate(Value) = Date.MinValue Then Return DBNull.Value
        If TypeOf Value Is Image Then
            Using oStream As New IO.MemoryStream
                CType(Value, Image).Save(oStream, Imaging.ImageFormat.Png)
                Return oStream.ToArray
            End Using
        End If
        Return Value
    End Function

    ''' <summary>
    ''' What the program reads back: NULL as Nothing, an image column as an Image.
    ''' </summary>
    Private Shared Function FromColumn(ByVal Value As Object) As Object
        If Value Is Nothing OrElse TypeOf Value Is DBNull Then Return Nothing
        If TypeOf Value Is Byte() Then
            If CType(Value, Byte()).Length = 0 Then Return Nothing
            Return Image.FromStream(New IO.MemoryStream(CType(Value, Byte())))
        End If
        Return Value
    End Function

    Private Function NewCommand(ByVal Connection As MySqlConnection, ByVal Statement As String, ByVal Parameters As List(Of Object)) As MySqlCommand
        Dim oCommand As New MySqlCommand(ToMariaDB(Statement), Connection)

        If Parameters IsNot Nothing Then
            For i As Integer = 0 To Parameters.Count - 1
                oCommand.Parameters.AddWithValue("@p" & i.ToString, ToParameter(Parameters(i)))
            Next
        End If
        Return oCommand
    End Function

    Private Function Run(ByVal Statement As String, ByVal Parameters As List(Of Object)) As Integer
        Using oConnection As New MySqlConnection(mConnectionString)
            oConnection.Open()
            Return NewCommand(oConnection, Statement, Parameters).ExecuteNonQuery()
        End Using
    End Function

    Private Function Query(ByVal Statement As String, ByVal Parameters As List(Of Object)) As cDataGrid
        Dim oGrid As New cDataGrid

        Using oConnection As New MySqlConnection(mConnectionString)
            oConnection.Open()
            Using oReader As MySqlDataReader = NewCommand(oConnection, Statement, Parameters).ExecuteReader
                While oReader.Read
                    Dim oRow As New cDataRow
                    For i As Integer = 0 To oReader.FieldCount - 1
                        oRow.DataRow.Add(New FieldValue(oReader.GetName(i), FieldValue.FieldTYPEOF.Text, FromColumn(oReader.GetValue(i))))
                    Next
                    oGrid.GridOfData.Add(oRow)
                End While
            End Using
        End Using
        Return oGrid
    End Function

#End Region

End Class
