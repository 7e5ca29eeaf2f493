' Sets up the application's database from a grid of planned steps. On load it reads the local
' settings and lists one row per table, with an extra first row when a SQL CE file must be
' created. Run then executes the steps in order: it creates each table from the public properties
' of a type by reflection, falls back to altering the table when creation fails, and finally
' creates and fills the Settings table. Each step shows its outcome in its row as an icon and a
' text. The table rows and the calls in LaunchScenario are matched by index, shifted by mRowDecal.
Imports Elrovo.DLL

Public Class frmAttach

    ''' <summary>
    ''' The directory of the assembly's CodeBase URI still carries a "file:\" prefix, so it is
    ''' stripped and a trailing backslash added, giving the program's own folder as the settings
    ''' location.
    ''' </summary>
    Private mSettings As New Elrovo.DLL.cLocalSettings(Replace(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().CodeBase), "file:\", "") + "\")
    ''' <summary>
    ''' Row offset for the table steps. It is 1 when ListScenario put the database-creation row at
    ''' index 0, and 0 otherwise. For example, with that row present, the cDept step (index 0)
    ''' updates grid row 1.
    ''' </summary>
    Private mRowDecal As Integer = 0
    ''' <summary>
    ''' Set only by ListScenario; tells LaunchScenario to run CreateDatabase before the table steps.
    ''' </summary>
    Private mCreateDatabaseCE As Boolean = False

    Private Sub frmAttach_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run before ListScenario, which reads DatabaseServerType and SQLCEFilename from
        ' these settings.
        mSettings.LoadSettings()
        ListScenario()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch; column 0 holds the status icon, column 1 the step label and
    ''' column 2 the status text.
    ''' </summary>
    Private Sub ListScenario()

        lblMessage.Text = "Cliquez sur Exécuter afin d'effectuer la mise en service"

        Dim oRow As DataGridViewRow
        dtgScenario.Rows.Clear()

        ' The database row is added only for the Express server type with a non-empty file name
        ' whose file does not exist yet.
        If mSettings.DatabaseServerType = cSQL.ServerType.Express And mSettings.SQLCEFilename <> "" Then
            If Not IO.File.Exists(mSettings.SQLCEFilename) Then
                oRow = New DataGridViewRow
                oRow.CreateCells(dtgScenario)
                oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
                oRow.Cells(1).Value = "Création de la base de données SQLCE35"
                oRow.Cells(2).Value = "Prévu"
                dtgScenario.Rows.Add(oRow)
                mRowDecal = 1
                mCreateDatabaseCE = True
            End If
        End If

        ' These nineteen rows must keep the same order as the CreateTableByObject calls in
        ' LaunchScenario, because those calls address rows by index 0 to 18 plus mRowDecal.
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cDept"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cEmployee"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cFlowElement"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cFlowPan"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cLocalSettings"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cProject"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cProjectType"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cPunch"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cRegistration"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cScheduleItem"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cSettings"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cTerminal"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cTransaction"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cUser"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cWorkPeriod"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)

        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table hCustomers"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table hShipping"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)

        ' Rows 17 and 18; the Settings table created at the end of LaunchScenario has no row of
        ' its own.
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cHoliday"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)
        oRow = New DataGridViewRow
        oRow.CreateCells(dtgScenario)
        oRow.Cells(0).Value = My.Resources.ResShared.imgBlank
        oRow.Cells(1).Value = "Création de la table cCorrectionLog"
        oRow.Cells(2).Value = "Prévu"
        dtgScenario.Rows.Add(oRow)

    End Sub

    Private Sub LaunchScenario()
        lblMessage.Text = "L'opération est en cours..."
        ' CreateDatabase catches its own errors and marks row 0, so the table steps still run
        ' after a failed database creation.
        If mCreateDatabaseCE Then
            CreateDatabase()
        End If

        ' An exception that escapes a step ends all the remaining steps. Rows not reached keep
        ' their "Prévu" status and a message box shows the error.
        Try
            ' One connection object is shared by every step below.
            Dim oSQL As New cSQL(mSettings.DatabaseServerType)
            oSQL.AutoConnect()

            Dim oFields As New List(Of FieldValue)

            ' Columns of the Settings table: an auto-increment ID primary key, a 4000-character
            ' string, an image and a date. They are used only after all the class tables exist.
            oFields.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.Autoincrement, "", 0, True))
            oFields.Add(New FieldValue("Settings", FieldValue.FieldTYPEOF.StringType, "", 4000, False))
            oFields.Add(New FieldValue("Logo", FieldValue.FieldTYPEOF.ImageStream, "", 0, False))
            oFields.Add(New FieldValue("DateSet", FieldValue.FieldTYPEOF.DateType, "", 0, False))

            ' Every call passes InsertID False, so the type's own ID property becomes the primary
            ' key, with a string length of 100. With the database row present, the last step
            ' (cCorrectionLog, 18) writes to grid row 19.
            CreateTableByObject(oSQL, GetType(cDept), False, 100, 0 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cEmployee), False, 100, 1 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cFlowElement), False, 100, 2 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cFlowPan), False, 100, 3 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cLocalSettings), False, 100, 4 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cProject), False, 100, 5 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cProjectType), False, 100, 6 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cPunch), False, 100, 7 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cRegistration), False, 100, 8 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cScheduleItem), False, 100, 9 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cSettings), False, 100, 10 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cTerminal), False, 100, 11 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cTransaction), False, 100, 12 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cUser), False, 100, 13 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cWorkPeriod), False, 100, 14 + mRowDecal)
            CreateTableByObject(oSQL, GetType(hCustomers), False, 100, 15 + mRowDecal)
            CreateTableByObject(oSQL, GetType(hShipping), False, 100, 16 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cHoliday), False, 100, 17 + mRowDecal)
            CreateTableByObject(oSQL, GetType(cCorrectionLog), False, 100, 18 + mRowDecal)

            ' This has no grid row, so a failure here only shows up through the Catch message box,
            ' and the insert below is skipped.
            oSQL.CreateTable("Settings", oFields, 4000)

            ' The list is replaced so the insert carries only the Settings column, adding one row
            ' to the new table.
            oFields = New List(Of FieldValue)
            oFields.Add(New FieldValue("Settings", FieldValue.FieldTYPEOF.StringType, "", 4000, False))
            oSQL.Insert("Settings", oFields)

            ' Shown whenever no exception escaped, even if some rows show a failure, since
            ' CreateTableByObject catches creation errors itself.
            MsgBox("La mise en route tu système a été effectué", MsgBoxStyle.Information, "Mise en route")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Mise en route")
        End Try

    End Sub

    ''' <summary>
    ''' Always writes to row 0, which holds the database step only because ListScenario places it
    ''' first whenever mCreateDatabaseCE is True.
    ''' </summary>
    Sub CreateDatabase()
        Try
            Dim oSQL As New cSQL(mSettings.DatabaseServerType)
            oSQL.CreateNewDatabase(mSettings.SQLCEFilename, cSQL.ServerType.Express)
            dtgScenario.Rows(0).Cells(0).Value = My.Resources.ResShared.imgGreenDot
            dtgScenario.Rows(0).Cells(2).Value = "Succès"

        Catch ex As Exception
            dtgScenario.Rows(0).Cells(0).Value = My.Resources.ResShared.imgRedDot
            dtgScenario.Rows(0).Cells(2).Value = "ÉCHEC /" & ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Builds the column list from the type's public properties, then creates the table named by
    ''' the section of the type's full name that GetSectionString returns for index 1 with '.' as
    ''' separator.
    ''' </summary>
    Sub CreateTableByObject(ByVal SqlInstance As cSQL, ByVal ClassObject As Type, ByVal InsertID As Boolean, ByVal nCharLength As Integer, ByVal IndexOfRow As Integer)

        Dim myTable As New List(Of FieldValue)

        Dim mType As Reflection.PropertyInfo() = ClassObject.GetProperties()
        Dim oCommon As New Common
        Dim oTools As New cTools

        ' With InsertID True, an ID primary key field is put first and the type's own ID property
        ' is skipped by the loop below; the calls in this form never take this branch.
        If InsertID Then
            Dim smyData As New FieldValue
            smyData.Field = "ID"
            smyData.isPK = True
            smyData.ValueTYPEoF = 1
            myTable.Add(smyData)
        End If

        For Each pInfo As Reflection.PropertyInfo In mType
            Dim oFieldValue As New FieldValue
            ' Keeps every property not named ID, and keeps ID only when InsertID is False, marking
            ' it as primary key. For example, properties ID and Name with InsertID False give the
            ' fields ID (key) and Name.
            If pInfo.Name <> "ID" Or (pInfo.Name = "ID" And Not InsertID) Then
                oFieldValue.Field = pInfo.Name

                If Not InsertID And pInfo.Name = "ID" Then oFieldValue.isPK = True

                oFieldValue.ValueTYPEoF = oTools.GetValueTypeOf(pInfo)
                myTable.Add(oFieldValue)
            End If

        Next

        Try

            ' DoEvents lets the grid repaint the "En cours..." status while the run is still
            ' executing on the UI thread.
            dtgScenario.Rows(IndexOfRow).Cells(0).Value = My.Resources.ResShared.imgBlank
            dtgScenario.Rows(IndexOfRow).Cells(2).Value = "En cours..."
            Application.DoEvents()

            SqlInstance.CreateTable(oCommon.GetSectionString(ClassObject.FullName.ToString, "."c, 1), myTable, nCharLength)

            dtgScenario.Rows(IndexOfRow).Cells(0).Value = My.Resources.ResShared.imgGreenDot
            dtgScenario.Rows(IndexOfRow).Cells(2).Value = "Succès"
            Application.DoEvents()

        Catch ex As Exception
            ' The row stays marked as failed even when the AlterTable call below succeeds.
            ' Exceptions thrown by AlterTable are not caught here, so they reach LaunchScenario's
            ' Catch and stop the remaining steps.
            dtgScenario.Rows(IndexOfRow).Cells(0).Value = My.Resources.ResShared.imgRedDot
            dtgScenario.Rows(IndexOfRow).Cells(2).Value = "Échec /" & ex.Message
            AlterTable(SqlInstance, ClassObject, False, 0, IndexOfRow)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same property-based field list as CreateTableByObject, without the synthetic ID
    ''' branch, and hands it to cSQL.AlterTable for the same table name.
    ''' </summary>
    Private Sub AlterTable(ByVal SqlInstance As cSQL, ByVal ClassObject As Type, ByVal InsertID As Boolean, ByVal nCharLength As Integer, ByVal IndexOfRow As Integer)

        Dim mType As Reflection.PropertyInfo() = ClassObject.GetProperties()
        Dim oTools As New cTools

        Dim myTable As New List(Of FieldValue)
        Dim oCommon As New Common
        Dim strReturn As String

        For Each pInfo As Reflection.PropertyInfo In mType
            Dim oFieldValue As New FieldValue
            If pInfo.Name <> "ID" Or (pInfo.Name = "ID" And Not InsertID) Then
                oFieldValue.Field = pInfo.Name

                If Not InsertID And pInfo.Name = "ID" Then oFieldValue.isPK = True

                oFieldValue.ValueTYPEoF = oTools.GetValueTypeOf(pInfo)
                myTable.Add(oFieldValue)
            End If

        Next

        strReturn = SqlInstance.AlterTable(oCommon.GetSectionString(ClassObject.FullName.ToString, "."c, 1), myTable)
        ' The text returned by AlterTable is kept as the tooltip of the step's label cell, the
        ' only place it is shown.
        dtgScenario.Rows(IndexOfRow).Cells(1).ToolTipText = strReturn

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closed first so the window that opened this dialog is enabled again (Mono).
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click

        ' Disabled first, because the DoEvents calls during the run would otherwise let a second
        ' click start the scenario again.
        btnRun.Enabled = False
        LaunchScenario()
        ' Left disabled afterwards, so the scenario runs at most once each time the form is open.
        btnRun.Enabled = False

    End Sub

End Class
