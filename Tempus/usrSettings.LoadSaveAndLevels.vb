' Loads and saves the application settings shown in this control: the local connection settings
' held in mLocalSettings, plus the logo, work periods, departments and project types with their
' levels and default sub-levels. On Load, LoadSettings restyles the controls and removes the admin
' tabs when the control is locked. It then reads the connection settings, and only fills the
' database-backed lists if some data source is configured. The level editor keeps shared state in
' mCurrentLevelID, mCurrentLevel, mInsertNew and mProjectType, so btnAddLevel_Click or
' btnAlterLevel_Click must run before btnGridSave_Click. In the grids, a row's Tag holds its
' stored ID, and -1 marks a row that has not been saved yet.
Imports Elrovo.DLL
Imports System.Data
Imports System.Drawing

Partial Public Class usrSettings
  Inherits System.Windows.Forms.UserControl

  Public WithEvents chkINfromSch As CheckBox
  Public WithEvents chkOUTfromSch As CheckBox
  Public WithEvents chkOverflowAutoOut As CheckBox

#Region "Properties"

  ''' <summary>
  ''' When True, LoadSettings keeps only tabLocalSettings, the title text changes, and the main save
  ''' button saves only the connection settings. LoadSettings reads it, so it should be set before
  ''' Load or before the next reload.
  ''' </summary>
  Property IsLockedForTerminal() As Boolean
    Get
      Return mLocked
    End Get
    Set(ByVal value As Boolean)
      mLocked = value
    End Set
  End Property

  ''' <summary>
  ''' The form that btnCancelSettings_Click closes. It may stay Nothing, in which case only the
  ''' control is disposed.
  ''' </summary>
  Property RefForm() As Form
    Get
      Return mRefForm
    End Get
    Set(ByVal value As Form)
      mRefForm = value
    End Set
  End Property

  ''' <summary>
  ''' A Nothing user is replaced by a new cUser marked Admin, so it gets every tab. A non-admin user
  ''' has the five admin tabs disabled, though the tabs stay visible.
  ''' </summary>
  Property User() As cUser
    Get
      Return mUserConnected
    End Get
    Set(ByVal value As cUser)
      If value Is Nothing Then
        value = New cUser
        value.Admin = True
      End If
      mUserConnected = value

      tabBusiness.Enabled = mUserConnected.Admin
      tabAdminSettings.Enabled = mUserConnected.Admin
      tabDynamics.Enabled = mUserConnected.Admin
      tabTerminals.Enabled = mUserConnected.Admin
      tabUsers.Enabled = mUserConnected.Admin
    End Set
  End Property
#End Region

#Region "Private Methods"
  ''' <summary>
  ''' Runs when the browser reports a pick. The logo box is resized to the picked image's size and
  ''' shows a copy of it. The dialog is closed even when no image came back, and in that case the
  ''' old logo stays.
  ''' </summary>
  Private Sub Selectedimage(ByVal img As System.Drawing.Image) Handles lPictureBrowser.ImageSelected
    If img IsNot Nothing Then
      Dim bitmapImage As New Bitmap(img, img.Width, img.Height)
      Try
        If IsNothing(bitmapImage) Then
          'Error...
        Else
          ' Same size as the picture box
          picLogo.Width = bitmapImage.Width
          picLogo.Height = bitmapImage.Height
          picLogo.Image = bitmapImage
          bitmapImage = Nothing
        End If
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
    End If
    ' Setting its DialogResult ends the ShowDialog call in Button4_Click and enables the owner again.
    mFrmPicBrowser.DialogResult = DialogResult.OK
  End Sub
  ''' <summary>
  ''' First connects and drops any leftover sqlTest table, ignoring every error, including a failed
  ''' connection. It then reconnects, creates a one-field table and drops it again. Success is
  ''' reported only if the connect, create and drop all succeed; otherwise the message includes the
  ''' exception text. The account therefore needs the right to create and drop tables.
  ''' </summary>
  Private Sub TestConnexion(ByVal ServerType As cSQL.ServerType, ByVal Server As String, ByVal Catalog As String, ByVal Username As String, ByVal Password As String)
    'SQL Server
    Dim lSQL As New cSQL(ServerType)
    'Check whether the test table already exists
    Try
      lSQL.ConnectToServer(Server, Catalog, Nothing, Username, Password)
      'Drop
      lSQL.DropTable("sqlTest")
    Catch ex As Exception
      'No table
    End Try

    'reconnect
    Try
      'Create a test table
      Dim fieldsValues As New List(Of FieldValue)
      'Single ID field
      Dim fld As New FieldValue
      fld.Field = "ID" : fld.ValueTYPEoF = 0
      fieldsValues.Add(fld)

      lSQL.ConnectToServer(Server, Catalog, Nothing, Username, Password)
      lSQL.CreateTable("sqlTest", fieldsValues, 255)
      lSQL.DropTable("sqlTest")
      MsgBox("La connexion a réussi.", MsgBoxStyle.Information, "Test")

    Catch ex As Exception
      MsgBox("Impossible de se connecter à la base de données." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Test")
    End Try
  End Sub
  ''' <summary>
  ''' Shows only the panel whose database option is checked and hides the other two.
  ''' </summary>
  Private Sub TogglePanels()
    pnlOLE.Visible = optDbOLE.Checked
    pnlSQL.Visible = optDbSQLServer.Checked
    pnlSQLCE.Visible = optDbSQLCE.Checked
  End Sub
  ''' <summary>
  ''' Adds one item per image in the project-type image list, with i starting at -1 so the first
  ''' caption is "Icône 0". Each item's position equals its image index, so three images give items
  ''' 0, 1 and 2 pointing at images 0, 1 and 2. That is why btnGridSave_Click can store a selected
  ''' index from lstIcons directly as IconIndex.
  ''' </summary>
  Private Sub ShowProjectIcons()
    Dim i As Integer = -1
    Dim ptype As New cProjectType
    mImageList = ptype.GetImageList

    lstIcons.SmallImageList = mImageList
    lstIcons.LargeImageList = mImageList

    lstIcons.Items.Clear()
    For Each lImg In mImageList.Images
      i += 1
      lstIcons.Items.Add("Icône " & i.ToString, i)
    Next
  End Sub

  ''' <summary>
  ''' Copies the connection boxes into mLocalSettings, encrypting each password with cSecurity. The
  ''' SQL Server and SQL CE passwords come from mPasswordSQL and mPasswordCE, not from their boxes,
  ''' which hold a placeholder after loading. The OLE password comes from its box. After writing the
  ''' file, it reloads everything unless told not to, and then raises UpdateSettings.
  ''' </summary>
  Private Sub SaveBasicSettings(Optional ByVal DoNotLoadSettings As Boolean = False)
    'Save basic settings
    Dim security As New cSecurity
    'SQL
    mLocalSettings.SQLDatabaseSource = txtSQLServer.Text
    mLocalSettings.SQLCatalog = txtSQLCatalog.Text
    mLocalSettings.SQLUsername = txtSQLusername.Text
    mLocalSettings.SQLPassword = security.EncryptString(mPasswordSQL)
    'CE
    mLocalSettings.SQLCEFilename = txtSQLCEfilename.Text
    mLocalSettings.SQLCEPassword = security.EncryptString(mPasswordCE)
    'OLE
    mLocalSettings.OLEFilename = txtOLEdatabase.Text
    mLocalSettings.OLEUsername = txtOLEusername.Text
    mLocalSettings.OLEPassword = security.EncryptString(txtOLEpassword.Text)

    If optDbSQLServer.Checked = True Then
      mLocalSettings.DatabaseServerType = cSQL.ServerType.SQLServer
    ElseIf optDbSQLCE.Checked = True Then
      mLocalSettings.DatabaseServerType = cSQL.ServerType.SQLCe
    ElseIf optDbOLE.Checked = True Then
      mLocalSettings.DatabaseServerType = cSQL.ServerType.OLE
    Else
      MsgBox("Vous devez sélectionner un type de serveur", MsgBoxStyle.Information, "Paramètres")
    End If

    ' This line runs even after the missing-type message, so the file keeps whatever server type
    ' mLocalSettings already held.
    mLocalSettings.SaveSettings()
    If DoNotLoadSettings = False Then
      'Reload all setting
      LoadSettings()
    End If
    'RaiseEvent
    RaiseEvent UpdateSettings()
  End Sub
  ''' <summary>
  ''' Reads the settings file into the boxes. The SQL Server and SQL CE passwords are decrypted into
  ''' fields while their boxes show fixed text, so those passwords are never displayed. The OLE
  ''' password is decrypted straight into its box. Errors go back to the caller: LoadSettings
  ''' catches them and disables saving.
  ''' </summary>
  Private Sub LoadBasicSettings()
    Try
      Dim security As New cSecurity
      mLocalSettings.LoadSettings()

      txtSQLServer.Text = mLocalSettings.SQLDatabaseSource
      txtSQLCatalog.Text = mLocalSettings.SQLCatalog
      txtSQLusername.Text = mLocalSettings.SQLUsername

      mPasswordSQL = security.DecryptString(mLocalSettings.SQLPassword)
      txtSQLPassword.Text = "EncryptedPassword"
      txtSQLCEfilename.Text = mLocalSettings.SQLCEFilename
      txtSQLCEpassword.Text = "EncryptedPassword"
      mPasswordCE = security.DecryptString(mLocalSettings.SQLCEPassword)

      txtOLEdatabase.Text = mLocalSettings.OLEFilename
      txtOLEusername.Text = mLocalSettings.OLEUsername
      txtOLEpassword.Text = security.DecryptString(mLocalSettings.OLEPassword)

      ' Everything is cleared first so that exactly one option ends up checked. An unknown stored
      ' type falls back to SQL Server.
      optDbSQLServer.Checked = False
      optDbSQLCE.Checked = False
      optDbOLE.Checked = False
      pnlSQL.Visible = False
      pnlSQLCE.Visible = False
      pnlOLE.Visible = False

      Select Case mLocalSettings.DatabaseServerType
        Case cSQL.ServerType.SQLServer
          optDbSQLServer.Checked = True
        Case cSQL.ServerType.SQLCe
          optDbSQLCE.Checked = True
        Case cSQL.ServerType.OLE
          optDbOLE.Checked = True
        Case Else
          optDbSQLServer.Checked = True
      End Select

    Catch ex As Exception
      Throw
    End Try
  End Sub

#End Region

#Region "Main settings"
  Private Sub usrSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    LoadSettings()
  End Sub
  ''' <summary>
  ''' Builds the whole screen, and also runs again after each basic save. A font failure on one
  ''' control is ignored and does not stop the others. If the settings file cannot be read, saving
  ''' is disabled and nothing else loads.
  ''' </summary>
  Private Sub LoadSettings()
    ' Only direct children and their own children take the title font. Controls nested deeper keep
    ' their font.
    For Each lC As Control In Me.Controls
      Try
        lC.Font = Me.lblSettingsTitle.Font
        For Each lC2 As Control In lC.Controls
          Try
            lC2.Font = Me.lblSettingsTitle.Font
          Catch ex As Exception
          End Try
        Next
      Catch ex As Exception
      End Try
    Next

    If mLocked = True Then
      ' Over a copy: the collection changes as tabs are removed.
      For Each tab As TabPage In Me.tabSettings.TabPages.Cast(Of TabPage).ToArray()
        If tab IsNot tabLocalSettings Then
          tab.Enabled = False
          Me.tabSettings.TabPages.Remove(tab)
        End If
      Next
    End If

    'Load Basic Settings
    Try
      LoadBasicSettings()
      btnSaveSettings.Enabled = True
    Catch ex As Exception
      MsgBox("Error loading settings.ini file." & vbCrLf & vbCrLf & "Error: " & ex.Message)
      btnSaveSettings.Enabled = False
      Exit Sub
    End Try

    ' With no source of any type configured there is nothing to connect to, so the database-backed
    ' tabs stay empty and only the connection settings can be edited.
    If mLocalSettings.SQLCEFilename = "" And mLocalSettings.OLEFilename = "" And mLocalSettings.SQLDatabaseSource = "" Then
      'No file specified
    Else
      Dim lSettings As New cSettings()

      ' One try covers all the loads, so the first failure skips every load after it. The save
      ' button is left enabled even then.
      Try
        lSettings.LoadSettings(Me)
        LoadProjectTypes()
        picLogo.Image = lSettings.GetLogo
        LoadWorkPeriod()
        LoadDeptList()
        LoadUsers()
        LoadTerminals()
        ShowProjectIcons()
      Catch ex As Exception
        MsgBox("Impossible de charger les paramètres. Erreur: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
        btnSaveSettings.Enabled = True
      End Try
    End If
  End Sub

#End Region

#Region "Buttons"
  ''' <summary>
  ''' The title text is drawn on each paint rather than set once, and it depends on the lock state.
  ''' </summary>
  Private Sub picTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
    Dim lTools As New cTools

    If mLocked = False Then
      lTools.DrawText(e, "Paramètres & Configuration", 1, 1, "Arial", 20, Brushes.White, FontStyle.Bold Or FontStyle.Italic) ' Add the text to the label.
    Else
      lTools.DrawText(e, "Paramètres de la station d'accueil", 1, 1, "Arial", 20, Brushes.White, FontStyle.Bold Or FontStyle.Italic) ' Add the text to the label.
    End If
  End Sub

  ''' <summary>
  ''' Picks the SQL CE file. Cancelling the dialog leaves the current path unchanged.
  ''' </summary>
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    Dim dlgSQLCE As New OpenFileDialog

    dlgSQLCE.Filter = "Fichier de base données SQLCE (*.sdf)|*.sdf"
    If dlgSQLCE.ShowDialog() = DialogResult.OK Then txtSQLCEfilename.Text = dlgSQLCE.FileName
  End Sub
  ''' <summary>
  ''' Picks the Access file used by the OLE option. Cancelling leaves the current path unchanged.
  ''' </summary>
  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    Dim dlgSQLCE As New OpenFileDialog

    dlgSQLCE.Filter = "Base de données Microsoft Access (*.mdb)|*.mdb"
    If dlgSQLCE.ShowDialog() = DialogResult.OK Then txtOLEdatabase.Text = dlgSQLCE.FileName
  End Sub
  ''' <summary>
  ''' Passes mPasswordSQL, which holds the decrypted saved password, rather than the placeholder
  ''' text in txtSQLPassword.
  ''' </summary>
  Private Sub btnSQLTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSQLTest.Click
    TestConnexion(cSQL.ServerType.SQLServer, txtSQLServer.Text, txtSQLCatalog.Text, txtSQLusername.Text, mPasswordSQL)
  End Sub

  ''' <summary>
  ''' SQL CE needs only the file and its password, so the catalog and user name are passed empty.
  ''' </summary>
  Private Sub btnSQLCEtest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSQLCEtest.Click
    TestConnexion(cSQL.ServerType.SQLCe, txtSQLCEfilename.Text, "", "", mPasswordCE)
  End Sub

  Private Sub btnOLEtest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOLEtest.Click
    TestConnexion(cSQL.ServerType.OLE, txtOLEdatabase.Text, "", txtOLEusername.Text, txtOLEpassword.Text)
  End Sub

  ''' <summary>
  ''' Despite its name, this handles btnSaveBasicSettings. The main save button is handled by
  ''' btnSaveSettings_Click_1.
  ''' </summary>
  Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBasicSettings.Click
    SaveBasicSettings()
  End Sub

  ''' <summary>
  ''' Rereads the file, discarding any unsaved edits in the connection boxes.
  ''' </summary>
  Private Sub btnCancelBasicSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelBasicSettings.Click
    LoadBasicSettings()
  End Sub

#End Region

#Region "Dept list"
  ''' <summary>
  ''' An empty answer, which is also what a cancelled InputBox returns, adds nothing. A name that
  ''' exactly matches an existing one (the comparison is case-sensitive) is ignored without a
  ''' message. ID -1 marks the new department for SaveDept.
  ''' </summary>
  Private Sub btnDeptAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeptAdd.Click
    Dim NewDept As String = InputBox("Veuillez entrer un nom de département", "Département", "")
    If NewDept = "" Then Exit Sub

    For Each lItem In mListDept
      If lItem.Name = NewDept Then
        'Already exists
        Exit Sub
      End If
    Next

    Dim lNewDept As New cDept
    lNewDept.ID = -1
    lNewDept.Name = NewDept
    lNewDept.SaveDept()

    'Update the list
    LoadDeptList()
  End Sub

  ''' <summary>
  ''' The list box and mListDept are filled in the same order by LoadDeptList, so the selected
  ''' item's position is also its index in mListDept.
  ''' </summary>
  Private Sub btnDeptDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeptDelete.Click
    If lstDepartementsList.SelectedItems.Count = 0 Then Exit Sub

    mDept.Delete(mListDept(Me.lstDepartementsList.Items.IndexOf(lstDepartementsList.SelectedItem)).ID)

    'Update the list
    LoadDeptList()
  End Sub
  ''' <summary>
  ''' Refreshes mListDept and the list box together, which keeps the position match that
  ''' btnDeptDelete_Click relies on.
  ''' </summary>
  Private Sub LoadDeptList()
    mListDept = mDept.GetList
    lstDepartementsList.Items.Clear()
    For Each lDept As cDept In mListDept
      lstDepartementsList.Items.Add(lDept.Name)
    Next
  End Sub
#End Region

#Region "Settings - Picture Box"
  ''' <summary>
  ''' Puts the picture browser into the shared dialog form and shows it modally. Selectedimage ends
  ''' the dialog by setting its DialogResult. Docking fills the form, so the browser's size follows
  ''' the form's.
  ''' </summary>
  Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectLogo.Click
    mFrmPicBrowser.Width = 668
    mFrmPicBrowser.Height = 378
    mFrmPicBrowser.Controls.Add(lPictureBrowser)
    lPictureBrowser.SizeX = 180
    lPictureBrowser.SizeY = 90
    lPictureBrowser.Left = 0
    lPictureBrowser.Top = 0
    lPictureBrowser.Width = 660
    lPictureBrowser.Height = 370
    lPictureBrowser.Dock = DockStyle.Fill
    lPictureBrowser.Visible = True
    mFrmPicBrowser.Text = "Logo"
    mFrmPicBrowser.StartPosition = FormStartPosition.CenterScreen
    mFrmPicBrowser.ShowDialog()
    ' The form is hidden rather than disposed, so the same form can be shown again on the next
    ' click.
    mFrmPicBrowser.Visible = False
  End Sub
#End Region

#Region "Save & Cancel settings"
  ''' <summary>
  ''' When unlocked, saves the screen through cSettings, then the logo, then the work periods. A
  ''' cSettings failure is reported but does not stop the logo or work-period saves. When locked,
  ''' only the connection settings are saved.
  ''' </summary>
  Private Sub btnSaveSettings_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
    If Not mLocked Then 'Only admin
      Dim lSettings As New cSettings

      Dim lFieldValues As New List(Of FieldValue)
      Try
        lSettings.SaveSettings(Me)
      Catch ex As Exception
        MsgBox("Impossible d'enregistrer les paramètres. Erreur: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical)
      End Try

      'logo
      Dim LogoFV As New FieldValue
      LogoFV.Field = "Logo"
      LogoFV.ValueTYPEoF = 6
      ' An empty logo box receives the built-in logo, which is then saved as the logo too.
      If picLogo.Image Is Nothing Then
        picLogo.Image = My.Resources.ResShared.imgLogoM
      End If
      LogoFV.Value = New Bitmap(picLogo.Image, picLogo.Image.Width, picLogo.Image.Height)

      'Update settings (picture logo board)
      Dim lSQL As New cSQL(cSQL.ServerType.SQLServer)
      ' The connection is chosen from the settings file, whatever server type the constructor
      ' received.
      lSQL.AutoConnect(cSQL.SettingsSelector.FromSettingsFile, "")

      Dim lFVkey As New FieldValue
      lFVkey.Field = "ID"
      ' Only the Settings row with ID 1 receives the logo.
      lFVkey.Value = 1

      If IsNothing(LogoFV.Value) Then
        'Error
      Else
        lFieldValues.Add(LogoFV)
        lSQL.Update("Settings", lFieldValues, lFVkey)
      End If

      SaveWorkPeriods()

    Else
      SaveBasicSettings()
    End If
  End Sub
  ''' <summary>
  ''' Handles only rows that have a name or a stored ID, so blank new rows are dropped. A stored row
  ''' whose name was blanked has its times zeroed and is deleted. A named row takes its day as an
  ''' index into the day column's items and its times from cells 2 and 3. For example, the second
  ''' day item with "8h30" gives Day 1 and TimeStart 1900-01-01 08:30:00. A row with no day or an
  ''' unreadable time is reported and skipped. The final reload then drops that row's unsaved edits.
  ''' </summary>
  Private Sub SaveWorkPeriods()
    For Each lRow As DataGridViewRow In dtgWorkPeriod.Rows
      If lRow.Cells(0).Value <> "" Or lRow.Tag > 0 Then
        Dim lwp As New cWorkPeriod
        lwp.ID = lRow.Tag
        lwp.Name = lRow.Cells(0).Value
        ' This branch is reached only for stored rows, because a row with no name and no stored ID
        ' was filtered out above.
        If lRow.Cells(0).Value = "" Then
          lwp.TimeStart = New Date(1900, 1, 1, 0, 0, 0)
          lwp.TimeEnd = New Date(1900, 1, 1, 0, 0, 0)
        Else
          Dim lCombo As DataGridViewComboBoxCell = CType(lRow.Cells(1), DataGridViewComboBoxCell)
          Dim lHeaderCombo As DataGridViewComboBoxColumn = CType(dtgWorkPeriod.Columns(1), DataGridViewComboBoxColumn)
          lwp.Day = lHeaderCombo.Items.IndexOf(lCombo.Value)
          If lwp.Day < 0 Then
            MsgBox("Veuillez choisir un jour pour la période " & lwp.Name & ".", MsgBoxStyle.Exclamation, "Paramètres")
            Continue For
          End If

          Dim lT As Date
          ' Dots, "h" and dashes become colons so that "8h30", "8.30" and "8-30" all parse as
          ' 8:30. Only the time of day is kept, on the fixed date 1900-01-01. A value
          ' DateTime.Parse cannot read is reported and its row is skipped.
          Try
            lT = DateTime.Parse(Replace(Replace(Replace(CType(lRow.Cells(2).Value, String), ".", ":"), "h", ":"), "-", ":"))
            lwp.TimeStart = New Date(1900, 1, 1, lT.Hour, lT.Minute, lT.Second)

            lT = DateTime.Parse(Replace(Replace(Replace(CType(lRow.Cells(3).Value, String), ".", ":"), "h", ":"), "-", ":"))
            lwp.TimeEnd = New Date(1900, 1, 1, lT.Hour, lT.Minute, lT.Second)
          Catch ex As Exception
            MsgBox("Impossible d'enregistrer la période " & lwp.Name & ". Erreur: " & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Paramètres")
            Continue For
          End Try
        End If

        If lwp.Name = "" Then
          lwp.Delete()
        Else
          lwp.Save()
        End If

      End If
    Next
    ' Reloading brings back the stored IDs as Tags, so a row saved as new is updated, not inserted
    ' again, on the next save.
    LoadWorkPeriod()

  End Sub
  ''' <summary>
  ''' Adds one row per stored period. The day is shown as the column item at index Day, and the
  ''' times as H:mm with the minutes padded, so 8:05 stays 8:05. Seconds are not shown, so saving
  ''' again sets them to zero.
  ''' </summary>
  Private Sub LoadWorkPeriod()
    dtgWorkPeriod.Rows.Clear()
    Dim lListWP As New List(Of cWorkPeriod)
    ' lWP serves only to call LoadList and is then reused as the loop variable.
    Dim lWP As New cWorkPeriod

    lListWP = lWP.LoadList()
    For Each lWP In lListWP
      dtgWorkPeriod.Rows.Add()
      Dim lCombo As DataGridViewComboBoxCell = CType(dtgWorkPeriod.Rows(dtgWorkPeriod.Rows.Count - 1).Cells(1), DataGridViewComboBoxCell)
      Dim lHeaderCombo As DataGridViewComboBoxColumn = CType(dtgWorkPeriod.Columns(1), DataGridViewComboBoxColumn)

      dtgWorkPeriod.Rows(dtgWorkPeriod.Rows.Count - 1).Cells(0).Value = lWP.Name
      dtgWorkPeriod.Rows(dtgWorkPeriod.Rows.Count - 1).Cells(1).Value = lHeaderCombo.Items(lWP.Day)
      dtgWorkPeriod.Rows(dtgWorkPeriod.Rows.Count - 1).Cells(2).Value = lWP.TimeStart.Hour & ":" & lWP.TimeStart.Minute.ToString.PadLeft(2, "0"c)
      dtgWorkPeriod.Rows(dtgWorkPeriod.Rows.Count - 1).Cells(3).Value = lWP.TimeEnd.Hour & ":" & lWP.TimeEnd.Minute.ToString.PadLeft(2, "0"c)
      dtgWorkPeriod.Rows(dtgWorkPeriod.Rows.Count - 1).Tag = lWP.ID
    Next

  End Sub
  Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
    dtgWorkPeriod.Rows.Add()
    ' A tag of -1 marks a row that has no stored ID yet. The day starts on the first item, since
    ' SaveWorkPeriods stores the item's index.
    dtgWorkPeriod.Rows(dtgWorkPeriod.Rows.Count - 1).Tag = -1
    dtgWorkPeriod.Rows(dtgWorkPeriod.Rows.Count - 1).Cells(1).Value = colDay.Items(0)
  End Sub
  ''' <summary>
  ''' A new row that is blanked this way has no stored ID, so the next save skips it and the reload
  ''' removes it.
  ''' </summary>
  Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
    If dtgWorkPeriod.SelectedCells.Count = 0 Then Exit Sub

    ' Only the name is blanked: the next save deletes the rows that have an ID and no name.
    For iCell = 0 To dtgWorkPeriod.SelectedCells.Count - 1
      dtgWorkPeriod.Rows(dtgWorkPeriod.SelectedCells(iCell).RowIndex).Cells(0).Value = ""
    Next
  End Sub
  ''' <summary>
  ''' Nothing in this code disables the button again.
  ''' </summary>
  Private Sub dtgWorkPeriod_RowEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dtgWorkPeriod.RowEnter
    btnDelete.Enabled = True
  End Sub
  Private Sub dtgWorkPeriod_CellContentClick(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dtgWorkPeriod.CellContentClick

  End Sub
  ''' <summary>
  ''' While no data source is configured, the control refuses to close and shows lblMessage.
  ''' Otherwise it closes RefForm, raises UpdateSettings and disposes itself, after which the
  ''' control cannot be used.
  ''' </summary>
  Private Sub btnCancelSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelSettings.Click
    If mLocalSettings.SQLCEFilename = "" And mLocalSettings.OLEFilename = "" And mLocalSettings.SQLDatabaseSource = "" Then
      lblMessage.Visible = True
      'Don't allow then
    Else
      lblMessage.Visible = False
      If mRefForm IsNot Nothing Then mRefForm.Close()
      'Raise Event
      RaiseEvent UpdateSettings()
      'Dispose!
      Me.Dispose()
    End If
  End Sub
#End Region

#Region "Divisions"
#End Region
#Region "Levels"
  ''' <summary>
  ''' The new level's number is the current count of levels. With levels 0 to 2 listed, it becomes
  ''' Level 3, after the last one.
  ''' </summary>
  Private Sub btnAddLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddLevel.Click
    fraLevels.Visible = True
    mInsertNew = True
    mCurrentLevel = lstLevels.Items.Count
    txtLevelName.Text = ""
    txtLevelNamePlurial.Text = ""
    dtgDefaultLevels.Rows.Clear()
  End Sub
  ''' <summary>
  ''' Hides the editor without saving. mInsertNew and mCurrentLevel keep their values until the next
  ''' add or alter.
  ''' </summary>
  Private Sub btnGridCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridCancel.Click
    fraLevels.Visible = False
  End Sub
  ''' <summary>
  ''' Refilling the combo clears its selection, so the level list is emptied and locked until a type
  ''' is selected again.
  ''' </summary>
  Private Sub LoadProjectTypes()
    mListLevels = mProjectType.GetList
    ' The combo items are in the same order as mListLevels.
    cboTypeProject.Items.Clear()
    For Each lType As cProjectType In mListLevels
      cboTypeProject.Items.Add(lType.Name)
    Next
    lstLevels.Items.Clear()
    fraContentLevel.Enabled = False
    fraLevels.Visible = False
  End Sub
  Private Sub ReloadLevels()
    ' Reselecting the type refills lstLevels through cboTypeProject_SelectedIndexChanged.
    Dim lIndex As Integer = cboTypeProject.SelectedIndex
    LoadProjectTypes()
    cboTypeProject.SelectedIndex = lIndex
  End Sub
  ''' <summary>
  ''' Sets mCurrentLevelID, which every later level, sub-level and delete handler uses.
  ''' </summary>
  Private Sub cboTypeProject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTypeProject.SelectedIndexChanged
    If cboTypeProject.SelectedIndex < 0 Then Exit Sub

    mCurrentLevelID = mListLevels(cboTypeProject.SelectedIndex).LevelID
    txtProjectTypeName.Text = mListLevels(cboTypeProject.SelectedIndex).Name
    txtJobPrefix.Text = mListLevels(cboTypeProject.SelectedIndex).Prefix
    ' One entry per level, in Level order, so an entry's index is its Level.
    lstLevels.Items.Clear()
    For Each lLevel As cProjectType In mProjectType.GetLevels(mCurrentLevelID)
      lstLevels.Items.Add(lLevel.Name)
    Next
    fraContentLevel.Enabled = True
    fraLevels.Visible = False
  End Sub
  ''' <summary>
  ''' This is -1 when nothing is selected. btnAlterLevel_Click and btnDeleteLevel_Click check for
  ''' that first.
  ''' </summary>
  Private Sub lstLevels_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLevels.SelectedIndexChanged
    mCurrentLevel = lstLevels.SelectedIndex
  End Sub
  ''' <summary>
  ''' Setting the index to -1 fires cboTypeProject_SelectedIndexChanged, which exits early. The type
  ''' itself is only created by btnProjectCreate_Click.
  ''' </summary>
  Private Sub btnProjectNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectNew.Click
    cboTypeProject.SelectedIndex = -1
    txtProjectTypeName.Text = ""
    lstLevels.Items.Clear()
    fraContentLevel.Enabled = False
    fraLevels.Visible = False
    txtProjectTypeName.Focus()
  End Sub
  Private Sub btnProjectCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectCreate.Click
    If txtProjectTypeName.Text = "" Then Exit Sub

    ' A type is the Level 0 row of a new hierarchy; its empty DefaultLevel is the row that
    ' SavePrefix and GetNextJobNumber use.
    Dim lType As New cProjectType
    lType.ID = -1
    ' Each new type starts a hierarchy numbered one past the highest existing one; for example, a
    ' highest LevelID of 4 gives 5.
    lType.LevelID = mProjectType.GetLastLevelID + 1
    lType.Level = 0
    lType.Name = txtProjectTypeName.Text
    lType.DefaultLevel = ""
    lType.Prefix = ""
    mProjectType.SaveProjectType(lType)

    ' GetList lists the types by LevelID, so the new one is the last.
    LoadProjectTypes()
    ' Selecting the new type fires cboTypeProject_SelectedIndexChanged, which loads its (empty)
    ' level list and sets mCurrentLevelID.
    cboTypeProject.SelectedIndex = cboTypeProject.Items.Count - 1
  End Sub
  ''' <summary>
  ''' After confirmation, each level that GetLevels returns for the selected type is deleted one at
  ''' a time.
  ''' </summary>
  Private Sub btnProjectDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProjectDelete.Click
    If cboTypeProject.SelectedIndex < 0 Then Exit Sub

    If MsgBox("Voulez-vous supprimer le type de projet '" & cboTypeProject.Text & "' et tous ses niveaux?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Suppression") = MsgBoxResult.Yes Then
      For Each lLevel As cProjectType In mProjectType.GetLevels(mCurrentLevelID)
        mProjectType.DeleteLevel(mCurrentLevelID, lLevel.Level)
      Next
      LoadProjectTypes()
      txtProjectTypeName.Text = ""
    End If
  End Sub
  Private Sub btnAlterLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlterLevel.Click
    If lstLevels.SelectedIndex < 0 Then Exit Sub

    fraLevels.Visible = True
    mCurrentLevel = lstLevels.SelectedIndex
    txtLevelName.Text = lstLevels.SelectedItem
    dtgDefaultLevels.Rows.Clear()
    ' The level's own row has no DefaultLevel and is kept in mProjectType for the save (without
    ' such a row the save inserts one); the other rows are its default sub-levels, one grid row
    ' each with its ID in the Tag.
    mInsertNew = True
    For Each lType As cProjectType In mProjectType.GetDefaultLevels(mCurrentLevelID, mCurrentLevel)
      If lType.DefaultLevel = "" Then
        mInsertNew = False
        mProjectType = lType
        txtLevelNamePlurial.Text = lType.NamePlurial
        ' An icon index past the end of the list is ignored. In that case the previous selection
        ' in lstIcons is left as it was.
        If lType.IconIndex < lstIcons.Items.Count Then lstIcons.Items(lType.IconIndex).Selected = True
      Else
        dtgDefaultLevels.Rows.Add(lType.DefaultLevel, lType.PcTime, lType.ProductionOrder, lType.Auto)
        dtgDefaultLevels.Rows(dtgDefaultLevels.Rows.Count - 1).Tag = lType.ID
      End If
    Next
  End Sub
  ''' <summary>
  ''' Deletes the selected level of the current type, then ReloadLevels refreshes the list while
  ''' keeping the selected type.
  ''' </summary>
  Private Sub btnDeleteLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteLevel.Click
    If lstLevels.SelectedIndex < 0 Then Exit Sub

    If MsgBox("Voulez-vous supprimer le niveau '" & lstLevels.SelectedItem & "' et ses éléments par défaut?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Suppression") = MsgBoxResult.Yes Then
      mProjectType.DeleteLevel(mCurrentLevelID, mCurrentLevel)
      ReloadLevels()
    End If
  End Sub
  ''' <summary>
  ''' Tag -1 marks the sub-level as new for SaveDefaultLevel.
  ''' </summary>
  Private Sub btnAddNewSubLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewSubLevel.Click
    dtgDefaultLevels.Rows.Add()
    dtgDefaultLevels.Rows(dtgDefaultLevels.Rows.Count - 1).Tag = -1
  End Sub
  ''' <summary>
  ''' A stored sub-level is deleted from the database at once, before any save. A new one is only
  ''' removed from the grid.
  ''' </summary>
  Private Sub btnDeleteSublevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSublevel.Click
    If dtgDefaultLevels.CurrentRow Is Nothing Then Exit Sub

    If dtgDefaultLevels.CurrentRow.Tag > 0 Then
      Dim lDefault As New cProjectType
      lDefault.ID = dtgDefaultLevels.CurrentRow.Tag
      lDefault.LevelID = mCurrentLevelID
      lDefault.Level = mCurrentLevel
      mProjectType.DeleteDefaultLevel(lDefault)
    End If
    dtgDefaultLevels.Rows.Remove(dtgDefaultLevels.CurrentRow)
  End Sub
  Private Sub btnGridSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGridSave.Click
    ' A new level gets ID -1 so that SaveProjectType inserts it, and no DefaultLevel, so that
    ' the lists of default sub-levels (usrProject) pass over its row. An altered level keeps the
    ' row that btnAlterLevel_Click read.
    If mInsertNew Then
      mProjectType = New cProjectType
      mProjectType.ID = -1
      mProjectType.LevelID = mCurrentLevelID
      mProjectType.Level = mCurrentLevel
    End If
    mProjectType.Name = txtLevelName.Text
    mProjectType.NamePlurial = txtLevelNamePlurial.Text
    ' With no icon selected, an altered level keeps its stored icon and a new level keeps its
    ' default one.
    If lstIcons.SelectedIndices.Count > 0 Then mProjectType.IconIndex = lstIcons.SelectedIndices(0)
    mProjectType.SaveProjectType(mProjectType)

    ' Each default row takes the level's icon and plural, as SaveDefaultLevel stores them from
    ' the child.
    For Each lRow As DataGridViewRow In dtgDefaultLevels.Rows
      Dim lDefault As New cProjectType
      lDefault.ID = lRow.Tag
      lDefault.Name = lRow.Cells(0).Value
      ' Appending "" turns an empty cell into "", which Val reads as 0. Val reads only the leading
      ' number, so "2.5h" gives 2.5.
      lDefault.PcTime = Val(lRow.Cells(1).Value & "")
      lDefault.ProductionOrder = Val(lRow.Cells(2).Value & "")
      ' An unticked or never-touched check cell is Nothing, and CBool turns that into False.
      lDefault.Auto = CBool(lRow.Cells(3).Value)
      lDefault.IconIndex = mProjectType.IconIndex
      lDefault.NamePlurial = mProjectType.NamePlurial
      mProjectType.SaveDefaultLevel(mCurrentLevelID, mCurrentLevel, mProjectType, lDefault)
    Next

    fraLevels.Visible = False
    ReloadLevels()
  End Sub
  Private Sub dtgDefaultLevels_CellContentClick(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dtgDefaultLevels.CellContentClick
    ' A tick in the "Auto." column is committed at once, so that a save right after keeps it.
    dtgDefaultLevels.CommitEdit(DataGridViewDataErrorContexts.Commit)
  End Sub
#End Region

End Class
