Imports Elrovo.DLL

''' <summary>
''' The maker's data classes on MariaDB, called as the Tempus files call them.
''' </summary>
Public Class DataTests

    ''' <summary>
    ''' Each test instance calls TestDatabase.Use() before anything else, so every cSQL.AutoConnect
    ''' in these tests reaches the test database.
    ''' </summary>
    Public Sub New()
        TestDatabase.Use()
    End Sub

    ''' <summary>
    ''' The columns frmAttach.CreateTableByObject builds from a class's public properties.
    ''' </summary>
    Private Shared Function FieldsOf(ByVal ClassObject As Type) As List(Of FieldValue)
        ' Each public property becomes one column, and its type comes from cTools.GetValueTypeOf.
        ' Only a property named exactly "ID" is flagged as primary key, so the table follows
        ' whatever property set the class has.
        Dim lFields As New List(Of FieldValue)
        Dim oTools As New Tempus.cTools

        For Each pInfo As Reflection.PropertyInfo In ClassObject.GetProperties()
            Dim oFieldValue As New FieldValue
            oFieldValue.Field = pInfo.Name
            If pInfo.Name = "ID" Then oFieldValue.isPK = True
            oFieldValue.ValueTYPEoF = oTools.GetValueTypeOf(pInfo)
            lFields.Add(oFieldValue)
        Next
        Return lFields
    End Function

    Private Shared Function NewTable(ByVal Table As String, ByVal Fields As List(Of FieldValue), ByVal CharLength As Integer) As cSQL
        ' The cSQL comes back already connected, and the caller reuses it for every later
        ' statement on the table.
        Dim oSQL As New cSQL
        oSQL.AutoConnect()
        ' The drop fails when the table does not exist yet, as on a first run. That failure is
        ' swallowed, so CreateTable always starts from an empty table.
        Try
            oSQL.DropTable(Table)
        Catch ex As Exception
        End Try
        oSQL.CreateTable(Table, Fields, CharLength)
        Return oSQL
    End Function

    Private Shared Function Punch(ByVal ID As Integer, ByVal TimeIN As Date, ByVal TimeOUT As Date) As List(Of FieldValue)
        ' Every row gets employee 7, project master 3, Paused False and the accented "Entrée";
        ' only the ID and the two times vary. The filters in the test rely on these fixed values.
        Dim lFields As New List(Of FieldValue)
        lFields.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.INTEGER_TYPE, ID))
        lFields.Add(New FieldValue("EmployeeID", FieldValue.FieldTYPEOF.[Integer], 7, 0, False))
        lFields.Add(New FieldValue("TimeIN", FieldValue.FieldTYPEOF.[Date], TimeIN, 0, False))
        lFields.Add(New FieldValue("TimeOUT", FieldValue.FieldTYPEOF.[Date], TimeOUT, 0, False))
        lFields.Add(New FieldValue("ProjectMasterID", FieldValue.FieldTYPEOF.[Integer], 3, 0, False))
        lFields.Add(New FieldValue("Paused", FieldValue.FieldTYPEOF.[Boolean], False, 0, False))
        lFields.Add(New FieldValue("Details", FieldValue.FieldTYPEOF.[String], "Entrée", 0, False))
        Return lFields
    End Function

    ''' <summary>
    ''' Drives one table through insert, read, update, filtered selects, single-value lookups and
    ''' both Delete overloads, in that order, since each step reads the rows the earlier ones left.
    ''' </summary>
    <Fact>
    Public Sub PunchRowsInsertedUpdatedSelectedAndDeleted()
        Dim oSQL As cSQL = NewTable("DataTestPunch", FieldsOf(GetType(Tempus.cPunch)), 100)

        ' A new row carries ID -1 (cHoliday.Save); an open punch has the empty date as TimeOUT.
        oSQL.Insert("DataTestPunch", Punch(-1, #3/5/2024 8:00:00 AM#, Nothing))
        ' The table name goes in lower case here and in mixed case on the next call; the test
        ' expects both to reach the same table.
        Dim lOpenID As Integer = oSQL.GetLastID("datatestpunch")
        oSQL.Insert("DataTestPunch", Punch(-1, #2/1/2024 8:00:00 AM#, #2/1/2024 4:00:00 PM#))
        ' Each insert takes the next ID, so the closed February punch gets lOpenID + 1.
        Assert.Equal(lOpenID + 1, oSQL.GetLastID("DataTestPunch"))

        ' cEmployee.GetEmployeesPunchedIN, then hTime.GetEmployeeCurrentState's reading.
        Dim oOpen As cDataRow = oSQL.SelectData("DataTestPunch", Nothing, "where TimeOUT is NULL").GetRow(0)
        Assert.Equal(lOpenID, CInt(oOpen.GetData("ID").Value))
        ' Nothing as a Date is the zero date. It is stored as NULL, since the "is NULL" filter
        ' finds the row, and read back as a date of 0 ticks.
        Assert.Equal(0L, CDate(oOpen.GetData("TimeOUT").Value).Ticks)
        Assert.False(CBool(oOpen.GetData("Paused").Value))
        ' The name is looked up in lower case against the "Details" column, and the accented value
        ' must survive the round trip.
        Assert.Equal("Entrée", CStr(oOpen.GetData("details").Value))

        ' cPunch.Punch out: the ID in the list is not written, the WHERE one picks the row.
        Dim lOut As New List(Of FieldValue)
        lOut.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.[Integer], 99, 0, False))
        lOut.Add(New FieldValue("TimeOUT", FieldValue.FieldTYPEOF.[Date], #3/5/2024 4:30:00 PM#, 0, False))
        oSQL.Update("DataTestPunch", lOut, New FieldValue("ID", FieldValue.FieldTYPEOF.[Integer], lOpenID, 0, False))

        ' hTime.vb:305, and the number stuck to the next keyword of cProject.vb:447 and
        ' cEmployee.LoadEmployees ("Active=1" & "ORDER BY ...").
        Dim oGrid As cDataGrid = oSQL.SelectData("DataTestPunch", Nothing, "WHERE EmployeeID=7 and TimeIN>=CONVERT(DATETIME, '2024-03-01' , 120)" & " ORDER BY TIMEIN", False)
        ' Only the March 5 punch is on or after March 1 2024, so one row comes back. Its TimeOUT
        ' shows the update hit that row and not row 99.
        Assert.Equal(1, oGrid.GridOfData.Count)
        Assert.Equal(lOpenID, CInt(oGrid.GetRow(0).GetData("ID").Value))
        Assert.Equal(#3/5/2024 4:30:00 PM#, CDate(oGrid.GetRow(0).GetData("TimeOUT").Value))
        ' The pieces join into "WHERE ProjectMasterID=3AND Paused=0ORDER BY ID DESC". Both rows
        ' have project 3 and Paused False, so 2 are expected.
        Assert.Equal(2, oSQL.SelectData("DataTestPunch", Nothing, "WHERE ProjectMasterID=3" & "AND Paused=0" & "ORDER BY ID DESC", True).GridOfData.Count)

        ' cProject.SetFirstIn and cEmployee.GetIDofBadge.
        Dim oFirstIn As New FieldValue("TimeIN", FieldValue.FieldTYPEOF.dtime)
        ' The test expects oFirstIn to be filled with the TimeIN of the earliest row in the order
        ' asked, which is the February 1 punch.
        oSQL.SelectDataObject("DataTestPunch", oFirstIn, "WHERE ProjectMasterID=3 OR ProjectID=3 ORDER BY TimeIN Asc")
        Assert.Equal(#2/1/2024 8:00:00 AM#, CDate(oFirstIn.Value))
        ' Asks for the ID of the row whose TimeIN equals the given time, with the extra filter
        ' appended; 8:00 on March 5 matches only the open punch.
        Assert.Equal(lOpenID, CInt(oSQL.GetFieldValueByTarget("DataTestPunch", "ID", "TimeIN", #3/5/2024 8:00:00 AM#, "Where Paused=0")))
        ' No row has employee 8, so the lookup must return something CInt turns into 0.
        Assert.Equal(0, CInt(oSQL.GetFieldValueByTarget("DataTestPunch", "ID", "EmployeeID", 8, "")))

        ' Deleting by ID removes one row, and GetRow(0) on the empty result then gives Nothing.
        ' Deleting by WHERE string then removes the remaining February row, leaving the table
        ' empty.
        oSQL.Delete("DataTestPunch", lOpenID)
        Assert.Null(oSQL.SelectData("DataTestPunch", Nothing, "WHERE ID=" & lOpenID.ToString, True).GetRow(0))
        oSQL.Delete("DataTestPunch", "WHERE EmployeeID=7")
        Assert.True(oSQL.IsTableEmpty("DataTestPunch"))
    End Sub

    <Fact>
    Public Sub SettingsTableKeepsTheLogoAndAnExistingTableIsAltered()
        ' frmAttach.LaunchScenario's Settings table and row, then usrSettings' logo update.
        Dim lFields As New List(Of FieldValue)
        ' The ID is autoincremented and left out of the insert, so the only row of the new table
        ' gets 1. The update key and the WHERE ID=1 below rely on that.
        lFields.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.Autoincrement, "", 0, True))
        lFields.Add(New FieldValue("Settings", FieldValue.FieldTYPEOF.StringType, "", 4000, False))
        lFields.Add(New FieldValue("Logo", FieldValue.FieldTYPEOF.ImageStream, "", 0, False))
        lFields.Add(New FieldValue("DateSet", FieldValue.FieldTYPEOF.DateType, "", 0, False))
        Dim oSQL As cSQL = NewTable("DataTestSettings", lFields, 4000)

        Dim lRow As New List(Of FieldValue)
        ' A string of exactly 4000 characters fills the declared length to its limit.
        lRow.Add(New FieldValue("Settings", FieldValue.FieldTYPEOF.StringType, New String("x"c, 4000), 4000, False))
        oSQL.Insert("DataTestSettings", lRow)

        ' The logo FieldValue is built field by field, with its type given as a bare number, and
        ' it carries a Bitmap object rather than bytes.
        Dim oLogo As New FieldValue
        oLogo.Field = "Logo"
        oLogo.ValueTYPEoF = 6
        oLogo.Value = New Bitmap(31, 17)
        ' The key carries only a name and a value, with no type set.
        Dim oKey As New FieldValue
        oKey.Field = "ID"
        oKey.Value = 1
        oSQL.Update("DataTestSettings", New List(Of FieldValue)({oLogo}), oKey)

        Dim oRow As cDataRow = oSQL.SelectData("DataTestSettings", Nothing, "WHERE ID=1").GetRow(0)
        Dim oImage As Image = oRow.GetData("Logo").Value
        ' The image read back must keep its 31 × 17 size.
        Assert.Equal(New Size(31, 17), New Bitmap(oImage).Size)
        ' DateSet was never written, so it reads as Nothing.
        Assert.Null(oRow.GetData("DateSet").Value)

        ' A second run: CreateTable fails on the existing table and AlterTable adds what is new.
        lFields.Add(New FieldValue("Comment", FieldValue.FieldTYPEOF.Text, "", 0, False))
        ' CreateTable must throw on a table that already exists. AlterTable then returns a text
        ' report that must name the added Comment column.
        Assert.ThrowsAny(Of Exception)(Sub() oSQL.CreateTable("DataTestSettings", lFields, 4000))
        Dim lReport As String = oSQL.AlterTable("DataTestSettings", lFields)
        Assert.Contains("Comment", lReport)
        ' On the existing row the new column is NULL, read back as Nothing.
        Assert.Null(oSQL.SelectData("DataTestSettings", New List(Of String)({"Comment"})).GetRow(0).GetData("Comment").Value)
    End Sub

    <Fact>
    Public Sub LocalSettingsSavedAndLoadedFromTheCallersFolderString()
        ' Each run gets its own folder under the temp path, named with a 32-hex-digit GUID, so
        ' runs never share a settings.ini.
        Dim lFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "DataTests" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(lFolder)
        ' The folder string is built the way the program builds its own: the file's URI, its
        ' directory part, any "file:\" prefix removed, then a trailing backslash.
        Dim lCodeBase As String = New Uri(IO.Path.Combine(lFolder, "Tempus.exe")).AbsoluteUri
        Dim lFolderString As String = Replace(IO.Path.GetDirectoryName(lCodeBase), "file:\", "") & "\"

        Dim oSaved As New cLocalSettings(lFolderString)
        ' The test expects the type saved as SQLCe to read back as CompactDatabase.
        oSaved.DatabaseServerType = cSQL.ServerType.SQLCe
        oSaved.SQLCEFilename = "C:\Données\Tempus.sdf"
        ' Only the encrypted form goes into the file, and decrypting what was loaded must give
        ' "tempus" again.
        oSaved.SQLPassword = New cSecurity().EncryptString("tempus")
        oSaved.SaveSettings()
        Assert.True(IO.File.Exists(IO.Path.Combine(lFolder, "settings.ini")))

        Dim oLoaded As New cLocalSettings(lFolderString)
        oLoaded.LoadSettings()
        Assert.Equal(cSQL.ServerType.CompactDatabase, oLoaded.DatabaseServerType)
        Assert.Equal("C:\Données\Tempus.sdf", oLoaded.SQLCEFilename)
        Assert.Equal("tempus", New cSecurity().DecryptString(oLoaded.SQLPassword))
        ' Settings never set read back as empty strings.
        Assert.True(oLoaded.SQLDatabaseSource = "" And oLoaded.OLEFilename = "")
        ' The folder is deleted recursively before the second half, which reads the program's real
        ' settings file.
        IO.Directory.Delete(lFolder, True)

        ' The program's own folder string and the one AutoConnect reads reach the same file.
        Dim oProgram As New cLocalSettings(Replace(IO.Path.GetDirectoryName(GetType(Tempus.cTools).Assembly.CodeBase), "file:\", "") & "\")
        Dim oLibrary As New cLocalSettings
        oProgram.LoadSettings()
        oLibrary.LoadSettings()
        Assert.Equal(TestDatabase.Use(), oProgram.SQLCatalog)
        Assert.Equal(oProgram.SQLCatalog, oLibrary.SQLCatalog)
    End Sub

    <Fact>
    Public Sub NewFlowElementSavedTwiceIsOneRow()
        ' A random PanID from 100000 to 999999 picks this test's row out of any others in
        ' cFlowElement.
        Dim oElement As New Tempus.cFlowElement
        oElement.PanID = New Random().Next(100000, 999999)
        oElement.Save()
        ' The first Save must give the new element its ID, so this second Save updates that row;
        ' Assert.Single checks that only one row exists.
        oElement.Save()

        Dim lSQL As New cSQL
        lSQL.AutoConnect()
        Assert.Single(lSQL.SelectData("cFlowElement", Nothing, "WHERE PanID=" & oElement.PanID).GridOfData)
        ' The row is removed so the table does not keep growing across runs.
        oElement.Delete(oElement.ID)
    End Sub

    <Fact>
    Public Sub SecurityAndXmlRoundTrips()
        Dim oSecurity As New cSecurity
        ' Text with an accent must decrypt back to itself, and the cipher text must differ from
        ' the plain text. The empty string must round trip too.
        Assert.Equal("Mot de passe é", oSecurity.DecryptString(oSecurity.EncryptString("Mot de passe é")))
        Assert.NotEqual("Mot de passe é", oSecurity.EncryptString("Mot de passe é"))
        Assert.Equal("", oSecurity.DecryptString(oSecurity.EncryptString("")))

        ' cFlowElement's list, read back into an object of the caller's type.
        Dim oXml As New cXml
        Dim lList As New List(Of String)({"a", "b"})
        Dim lRead As New List(Of String)
        ' Deserialize fills the object passed to it, so lRead must already exist with the caller's
        ' type.
        oXml.Deserialize(oXml.Serialize(lList), lRead)
        Assert.Equal(lList, lRead)
    End Sub

End Class
