''' <summary>
''' Employee management panel. EmployeeID loads an employee (-1 prepares a new one) into plain
''' label/box pairs, one per cEmployee field, and Enregistrer writes them back through
''' cEmployee.Save. ReloadList asks the host to redraw its employee list after a save,
''' ShowSchedule and AnalyseTime ask it to open the schedule and the time report of the employee.
''' </summary>
Public Class usrEmployees
    Inherits UserControl

    Public Event AnalyseTime(ByVal EmployeeID As Integer)
    Public Event ReloadList()
    Public Event ShowSchedule()

    Private mTitle As String = "Gestion employés"
    Private mEmployee As New cEmployee
    Private mUser As cUser
    ''' <summary>
    ''' One editor per cEmployee property, keyed by the property name.
    ''' </summary>
    Private mEditors As New Dictionary(Of String, Control)

    Private WithEvents picTitle As New PictureBox
    Private WithEvents btnSave As New Button
    Private WithEvents btnCancel As New Button
    Private WithEvents btnPhoto As New Button
    Private WithEvents btnPrintBadge As New Button
    Private WithEvents btnSchedule As New Button
    Private WithEvents btnTimeReport As New Button
    Private pnlButtons As New FlowLayoutPanel
    Private pnlFields As New FlowLayoutPanel
    Private picPhoto As New PictureBox
    Private cmbDept As New ComboBox

    ''' <summary>
    ''' The controls are built in code. Each editor is created by AddGroup from the cEmployee
    ''' property it edits, so adding a field only needs a new "Property=Label" entry below.
    ''' </summary>
    Public Sub New()
        picTitle.Dock = DockStyle.Top
        picTitle.Height = 43
        picTitle.Image = My.Resources.ResShared.Header
        picTitle.SizeMode = PictureBoxSizeMode.StretchImage

        btnSave.Text = "Enregistrer"
        btnCancel.Text = "Annuler"
        btnPhoto.Text = "Photo..."
        btnPrintBadge.Text = "Imprimer le matricule"
        btnSchedule.Text = "Horaire"
        btnTimeReport.Text = "Rapport de temps"
        For Each Btn As Button In New Button() {btnSave, btnCancel, btnPhoto, btnPrintBadge, btnSchedule, btnTimeReport}
            Btn.AutoSize = True
            pnlButtons.Controls.Add(Btn)
        Next
        pnlButtons.Dock = DockStyle.Top
        pnlButtons.Height = 34

        pnlFields.Dock = DockStyle.Fill
        pnlFields.AutoScroll = True
        cmbDept.DropDownStyle = ComboBoxStyle.DropDownList
        cmbDept.DisplayMember = "Name"

        ' Each name before "=" must be a public property of cEmployee. Otherwise GetProperty
        ' returns Nothing and AddGroup fails on PropertyType. A name listed twice makes
        ' mEditors.Add throw.
        AddGroup("Identification", "Badge=Matricule", "FirstName=Prénom", "LastName=Nom", "Female=Femme", "Active=Actif", _
                 "DeptID=Département", "Fonction=Fonction", "RFID=Clé RFID", "Password=Mot de passe (registre)", "Photo=Photo")
        AddGroup("Coordonnées", "AddressLine1=Adresse", "AddressLine2=Adresse (suite)", "City=Ville", "State=Province", _
                 "ZipCode=Code postal", "Country=Pays", "PhoneNumber=Téléphone", "MobileNumber=Cellulaire", "FaxNumber=Télécopieur", _
                 "Email=Courriel", "EmergencyContactName=Contact d'urgence", "EmergencyPhoneNumber=Téléphone d'urgence", _
                 "EmergencyContactTypeID=Lien du contact d'urgence")
        AddGroup("Emploi", "NAS=NAS", "DOB=Date de naissance", "DateHired=Date d'embauche", "DateFired=Date de départ", _
                 "Rate=Taux horaire", "ScheduleRulesID=Règle d'horaire", "BreakMinutes=Pause (minutes)")
        AddGroup("Banque d'heures", "BankOff=Aucune banque d'heures", "BankSysDefault=Valeurs du système", "BankDayYN=Banque par jour", _
                 "BankDayMax=Heures maximum par jour", "BankWeekYN=Banque par semaine", "BankWeekMax=Heures maximum par semaine", _
                 "BankAsSchedule=Selon l'horaire")
        AddGroup("Jours fériés", "HolidayYN=Payé les jours fériés", "HolidayHours=Heures par jour férié", _
                 "HolidayWkBnk=Férié travaillé en banque", "HolidayPdBnk=Férié payé en banque")
        AddGroup("Poinçons", "SISO=Entrée et sortie seulement (sans projet)", "SAE=Accès au registre (libre-service)", "IIS=IIS", _
                 "ShowMenuOut=Menu de sortie au terminal", "AutoOFF=Aucun ajustement automatique", "AutoSysDefault=Ajustements du système", _
                 "INfromSch=Entrée selon l'horaire", "OUTfromSch=Sortie selon l'horaire", "OverflowAutoOut=Sortie oubliée selon l'horaire", _
                 "RemLate=Minutes ajoutées au retard")

        ' Docking is laid out from the last control added to the first. picTitle takes the top
        ' edge, pnlButtons goes under it, and pnlFields fills what is left. Adding pnlFields first
        ' keeps Fill from covering the two strips.
        Me.Controls.AddRange(New Control() {pnlFields, pnlButtons, picTitle})
        Me.Size = New Size(860, 600)
        ' Runs after every group exists, so the first FillForm sets all editors and button states
        ' for the blank employee.
        FillForm()
    End Sub

    ''' <summary>
    ''' -1 prepares a new employee with the next free badge; 0 leaves the panel empty and disabled.
    ''' </summary>
    Public Property EmployeeID() As Integer
        Get
            Return mEmployee.ID
        End Get
        Set(ByVal value As Integer)
            ' A new instance is made on every set, so unsaved edits are dropped. Any value that is
            ' neither positive nor -1 leaves this fresh, unloaded cEmployee.
            mEmployee = New cEmployee
            If value > 0 Then
                mEmployee.LoadEmployee(value)
            ElseIf value = -1 Then
                ' -1 marks an employee not yet saved. btnSave_Click tests it to look up the new ID
                ' after saving.
                mEmployee.ID = -1
                mEmployee.Badge = mEmployee.GetNextBadge.ToString
                mEmployee.Active = True
                mEmployee.DateHired = Today
            End If
            ' Refills every editor and recomputes the enabled states from the new ID.
            FillForm()
        End Set
    End Property

    ''' <summary>
    ''' A user without Admin or AddEmployee can neither add nor deactivate an employee.
    ''' </summary>
    Public Property User() As cUser
        Get
            Return mUser
        End Get
        Set(ByVal value As cUser)
            ' The rights are read in FillForm, so it is rerun to update the Active box and
            ' Enregistrer.
            mUser = value
            FillForm()
        End Set
    End Property

    ''' <summary>
    ''' Adds a group box of label/editor pairs; each field is written "Property=Label".
    ''' </summary>
    Private Sub AddGroup(ByVal Title As String, ByVal ParamArray Fields() As String)
        Dim Group As New GroupBox
        ' Y is the top of the next row. It starts at 20 to clear the group caption.
        Dim Y As Integer = 20

        Group.Text = Title
        For Each Field As String In Fields
            Dim PropName As String = Field.Split("="c)(0)
            Dim Caption As New Label
            Dim Editor As Control
            ' Property lookup by name is case-sensitive.
            Dim PropType As Type = GetType(cEmployee).GetProperty(PropName).PropertyType

            ' DeptID and Photo are matched by name before the type tests. They get the shared
            ' combo and picture box, not the editor their type would pick.
            If PropName = "DeptID" Then
                Editor = cmbDept
            ElseIf PropName = "Photo" Then
                picPhoto.SizeMode = PictureBoxSizeMode.Zoom
                picPhoto.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
                picPhoto.Height = 110
                Editor = picPhoto
            ElseIf PropType Is GetType(Boolean) Then
                Editor = New CheckBox
            ElseIf PropType Is GetType(Date) Then
                Dim Picker As New DateTimePicker
                ' An unchecked date is saved empty.
                Picker.ShowCheckBox = True
                Picker.Format = DateTimePickerFormat.Short
                Editor = Picker
            ElseIf PropType Is GetType(String) Then
                Editor = New TextBox
            Else
                ' Every other property type gets a number box whose range is 0 to 1,000,000.
                ' FillForm throws when it sets a value outside that range.
                Dim Number As New NumericUpDown
                Number.Maximum = 1000000
                If PropType Is GetType(Double) Then Number.DecimalPlaces = 2
                Editor = Number
            End If

            Caption.Text = Field.Split("="c)(1)
            Caption.SetBounds(10, Y + 3, 190, 20)
            Editor.Left = 205
            Editor.Top = Y
            Editor.Width = 210
            Group.Controls.Add(Caption)
            Group.Controls.Add(Editor)
            mEditors.Add(PropName, Editor)
            ' Each row is as tall as its editor plus 6 pixels. For example, the photo row at Y
            ' moves the next row down by 110 + 6 = 116.
            Y += Editor.Height + 6
        Next
        Group.Size = New Size(425, Y + 6)
        pnlFields.Controls.Add(Group)
    End Sub

    Private Sub FillForm()
        Dim NoDept As New cDept
        Dim Editor As Object
        Dim Value As Object
        ' With no user set, adding is allowed.
        Dim CanAdd As Boolean = mUser Is Nothing OrElse mUser.Admin OrElse mUser.AddEmployee

        ' The department list is rebuilt only when an employee or a new one is shown. "(Aucun)" is
        ' placed first so that "no department" can be chosen.
        If mEmployee.ID <> 0 Then
            cmbDept.Items.Clear()
            NoDept.Name = "(Aucun)"
            cmbDept.Items.Add(NoDept)
            cmbDept.Items.AddRange(NoDept.GetList.ToArray)
        End If

        ' Editor and Value are typed Object, so Checked, Value and Text are resolved late-bound on
        ' whatever control each entry holds.
        For Each Field As KeyValuePair(Of String, Control) In mEditors
            Editor = Field.Value
            Value = CallByName(mEmployee, Field.Key, CallType.Get)
            If Editor Is cmbDept Then
                ' The combo is reset first so that a DeptID matching no item leaves nothing
                ' selected. If several items match, the last one wins.
                cmbDept.SelectedIndex = -1
                For Each Dept As cDept In cmbDept.Items
                    If Dept.ID = mEmployee.DeptID Then cmbDept.SelectedItem = Dept
                Next
            ElseIf Editor Is picPhoto Then
                picPhoto.Image = Value
            ElseIf TypeOf Editor Is CheckBox Then
                Editor.Checked = Value
            ElseIf TypeOf Editor Is DateTimePicker Then
                ' DateTimePicker cannot show dates before 1753, such as an empty date.
                Editor.Checked = Value >= DateTimePicker.MinimumDateTime
                If Editor.Checked Then Editor.Value = Value
            ElseIf TypeOf Editor Is NumericUpDown Then
                ' NumericUpDown.Value is Decimal, so integer and double properties are converted.
                Editor.Value = CDec(Value)
            Else
                ' Concatenating with "" turns Nothing into an empty box.
                Editor.Text = "" & Value
            End If
        Next

        ' Users without the right cannot change Active, so they cannot deactivate anyone.
        mEditors("Active").Enabled = CanAdd
        ' ID 0 means no employee is shown, so both panels are disabled.
        pnlFields.Enabled = mEmployee.ID <> 0
        pnlButtons.Enabled = mEmployee.ID <> 0
        ' A saved employee can always be saved again. A new one (ID -1) can be saved only with
        ' CanAdd. For example, -1 without rights gives False Or False, so the button is disabled.
        btnSave.Enabled = mEmployee.ID <> -1 Or CanAdd
        ' Badge, schedule and report all need a stored ID, so new and empty employees are
        ' excluded.
        btnPrintBadge.Enabled = mEmployee.ID > 0
        btnSchedule.Enabled = mEmployee.ID > 0
        btnTimeReport.Enabled = mEmployee.ID > 0
        ' The header text is built from mEmployee in picTitle_Paint, so it is repainted here.
        picTitle.Refresh()
    End Sub

    Private Sub ReadForm()
        Dim Editor As Object
        Dim Value As Object

        For Each Field As KeyValuePair(Of String, Control) In mEditors
            Editor = Field.Value
            If Editor Is cmbDept Then
                ' No selection stores department 0.
                Value = If(cmbDept.SelectedItem Is Nothing, 0, cmbDept.SelectedItem.ID)
            ElseIf Editor Is picPhoto Then
                Value = picPhoto.Image
            ElseIf TypeOf Editor Is CheckBox Then
                Value = Editor.Checked
            ElseIf TypeOf Editor Is DateTimePicker Then
                ' An unchecked date is passed as Nothing. This reaches the property as the default
                ' date, which FillForm shows unchecked because it falls before MinimumDateTime.
                Value = If(Editor.Checked, Editor.Value.Date, Nothing)
            ElseIf TypeOf Editor Is NumericUpDown Then
                Value = Editor.Value
            Else
                Value = Editor.Text
            End If
            ' Each value goes back through the property setter named by the key, and late binding
            ' converts it to the property's type.
            CallByName(mEmployee, Field.Key, CallType.Let, Value)
        Next
    End Sub

    Private Sub picTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim oTools As New cTools
        Dim Text As String = mTitle

        ' ID 0 shows only the title, -1 adds "Nouvel employé", and a stored ID adds the name and
        ' badge.
        If mEmployee.ID = -1 Then
            Text &= " - Nouvel employé"
        ElseIf mEmployee.ID > 0 Then
            Text &= " - " & mEmployee.FirstName & " " & mEmployee.LastName & " {" & mEmployee.Badge & "}"
        End If
        oTools.DrawText(e, Text, 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold Or FontStyle.Italic)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The form is read first so that the duplicate checks test the badge and key just typed.
        ReadForm()

        ' The employee's own ID is passed to BadgeAttributed along with the badge. Any result
        ' above 0 stops the save before anything is written.
        If mEmployee.BadgeAttributed(mEmployee.Badge, mEmployee.ID) > 0 Then
            MsgBox("Le matricule '" & mEmployee.Badge & "' est déjà attribué à un autre employé.", MsgBoxStyle.Exclamation, mTitle)
            Exit Sub
        End If
        ' An empty RFID skips the check, so any number of employees may have no key.
        If mEmployee.RFID <> "" AndAlso mEmployee.RFIDattributed(mEmployee.RFID, mEmployee.ID) > 0 Then
            MsgBox("La clé RFID #" & mEmployee.RFID & " est déjà attribuée à un autre employé.", MsgBoxStyle.Exclamation, mTitle)
            Exit Sub
        End If

        ' Save refuses a new employee beyond the certificate's limit and a change of name; its
        ' message is shown as is.
        Try
            mEmployee.Save(mEmployee)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, mTitle)
            Exit Sub
        End Try

        ' Save does not set the ID of a new employee here. It is looked up by the badge, which the
        ' check above required to be unattributed.
        If mEmployee.ID = -1 Then mEmployee.ID = mEmployee.GetIDofBadge(mEmployee.Badge, True)
        RaiseEvent ReloadList()
        ' Reassigning the ID reloads the employee from storage and refills the form, so it shows
        ' what was saved.
        EmployeeID = mEmployee.ID
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Reloads the same ID and drops the edits. For a new employee this starts over with a
        ' fresh next badge.
        EmployeeID = mEmployee.ID
    End Sub

    Private Sub btnPhoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPhoto.Click
        Dim Dlg As New OpenFileDialog
        Dim oTools As New cTools

        Dlg.Filter = "Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif"
        ' The badge leaves about 110 pixels of height for the photo.
        If Dlg.ShowDialog = DialogResult.OK Then picPhoto.Image = oTools.ResizeImage(New Bitmap(Dlg.FileName), 0, 110)
    End Sub

    Private Sub btnPrintBadge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintBadge.Click
        ' A white card; the badge draws its blue bands on a white background.
        Dim Card As New Bitmap(210, 330)
        Graphics.FromImage(Card).Clear(Color.White)
        ' PrintBadge receives the ID and draws on the blank card.
        mEmployee.PrintBadge(mEmployee.ID, Card)
    End Sub

    Private Sub btnSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchedule.Click
        RaiseEvent ShowSchedule()
    End Sub

    Private Sub btnTimeReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeReport.Click
        ' The schedule event carries no ID, so its host reads EmployeeID. The time report gets the
        ' ID directly.
        RaiseEvent AnalyseTime(mEmployee.ID)
    End Sub

End Class
