' Converts records from an older folder-based time-tracking layout into cEmployee and cPunch
' records. Choosing a folder fills an employee checklist from *.dat files and a year checklist
' from year-named subfolders. Converting saves each checked employee, with a photo taken from a
' matching .bmp file. Punch import then walks the year, month and day folders and reads each
' badge's .log file as pairs of time stamps. The buttons enforce the order: import is enabled only
' after the employee step succeeds, because each punch looks up its employee ID by badge.
Imports System.IO
Imports Tempus.EntityFramework.Objects
Public Class usrConverter
    ''' <summary>
    ''' Host form, closed by the end button.
    ''' </summary>
    Public mForm As Form
    ''' <summary>
    ''' Badges (the .dat file name without its extension). They stay index-aligned with
    ''' mEmployeesName and the cklEmployees items.
    ''' </summary>
    Public mEmployees As New List(Of String)
    Public mEmployeesName As New List(Of String)

    Public Sub New(ByRef Form As Form)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez any initialization après l'appel InitializeComponent().
        mForm = Form
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        FolderBrowserDialog1.ShowDialog()
        txtOldPath.Text = FolderBrowserDialog1.SelectedPath
        CheckPath(txtOldPath.Text)
    End Sub

    ''' <summary>
    ''' Null or empty input disables both actions. Otherwise it reloads the employee and year lists
    ''' and enables only the employee step.
    ''' </summary>
    Private Sub CheckPath(ByVal Path As String)
        If Path Is Nothing Then
            btnConvertEmpoyees.Enabled = False
            btnImportPunch.Enabled = False
            Exit Sub
        End If

        If Path = String.Empty Then
            btnConvertEmpoyees.Enabled = False
            btnImportPunch.Enabled = False
            Exit Sub
        End If

        btnConvertEmpoyees.Enabled = True
        btnImportPunch.Enabled = False
        Dim Employee As String = String.Empty

        Dim DirInfo As New DirectoryInfo(Path)

        Dim Files As FileInfo() = DirInfo.GetFiles("*.dat")
        cklEmployees.Items.Clear()
        mEmployees.Clear()
        mEmployeesName.Clear()
        ' Each .dat file's first field is read as the employee name. A file that fails is skipped,
        ' and file number 1 is closed so the next iteration can reopen it.
        For Each file As FileInfo In Files

            Try
                FileOpen(1, Path & "\" & file.Name, OpenMode.Input)
                Input(1, Employee)
                FileClose(1)
                ' For example, 0123.dat holding "Jean Roy" shows as "0123  Jean Roy". All three
                ' lists are appended only after a successful read, so indexes stay aligned.
                cklEmployees.Items.Add(file.Name.Replace(".dat", "  ") & Employee)
                mEmployees.Add(file.Name.Replace(".dat", ""))
                mEmployeesName.Add(Employee)
            Catch ex As Exception
                FileClose(1)
            End Try


        Next


        Dim Dirs As String() = Directory.GetDirectories(Path)
        cklYears.Items.Clear()

        For Each Dir As String In Dirs
            ' A year is listed only when the folder path ends with a number from 2005 to 2015, so
            ' "C:\old\2010" adds "2010".
            For i As Integer = 2005 To 2015
                If Dir.EndsWith(i.ToString()) Then
                    cklYears.Items.Add(i.ToString())
                End If
            Next
        Next

        ' Without a recognised year folder the location is rejected and both actions are disabled,
        ' though the employee list stays filled.
        If cklYears.Items.Count = 0 Then
            MsgBox("L'emplacement n'est pas valide.", MsgBoxStyle.Critical, "Conversion")
            btnConvertEmpoyees.Enabled = False
            btnImportPunch.Enabled = False
        End If

    End Sub

    Private Sub usrConverter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click
        mForm.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConvertEmpoyees.Click
        Try
            For Each emp As String In mEmployees
                If cklEmployees.GetItemCheckState(mEmployees.IndexOf(emp)) = CheckState.Checked Then
                    Dim NewEmpoyee As New cEmployee

                    ' Splits the name on spaces: "Jean Paul Roy" gives FirstName "Jean" and
                    ' LastName "Paul", and any further words are dropped.
                    Dim TempArray() As String = mEmployeesName(mEmployees.IndexOf(emp)).Split(CType(" ", Char))
                    NewEmpoyee.FirstName = TempArray(0)
                    If TempArray.Count > 1 Then
                        NewEmpoyee.LastName = TempArray(1)
                    End If

                    NewEmpoyee.Badge = emp
                    NewEmpoyee.ID = -1
                    ' Dates are set to the current time; the closing message asks the user to
                    ' finish employee settings afterwards.
                    NewEmpoyee.DateHired = Now
                    NewEmpoyee.DateFired = Now
                    NewEmpoyee.DOB = Now
                    NewEmpoyee.Active = True
                    ' A missing .bmp throws and jumps to the handler. Employees after it are not
                    ' saved and import stays disabled, while those already saved remain.
                    If txtOldPath.Text.EndsWith("\") Then
                        NewEmpoyee.Photo = New Bitmap(txtOldPath.Text & emp & ".bmp")
                    Else
                        NewEmpoyee.Photo = New Bitmap(Path.Combine(txtOldPath.Text, emp & ".bmp"))
                    End If

                    NewEmpoyee.Save(NewEmpoyee)

                End If
            Next
            MsgBox("Vous pouvez maintenant convertir le temps de l'ancien système; Ensuite Vous devriez finaliser de configurer les paramètres des employés")
            btnImportPunch.Enabled = True
            btnConvertEmpoyees.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnImportPunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportPunch.Click
        ' Ending is blocked during import. The Finally block re-enables both buttons even when a
        ' year fails, and an exception stops the remaining years.
        btnEnd.Enabled = False
        btnImportPunch.Enabled = False
        Try
            For Each year As Object In cklYears.CheckedItems

                ExtractYear(txtOldPath.Text, year.ToString)
            Next
            lblWarning.Text = "Opération terminée"
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            btnEnd.Enabled = True
            btnImportPunch.Enabled = True
        End Try
    End Sub

    Private Sub ExtractYear(ByVal Path As String, ByVal Year As String)
        If Path.EndsWith("\") = False Then
            Path &= "\"
        End If
        Dim Dirs As String() = Directory.GetDirectories(Path & Year)


        For Each Dir As String In Dirs
            For i As Integer = 1 To 12
                ' Month folders are matched by their two-digit suffix, 01 to 12, so "2010\03" is
                ' passed on as "03".
                If Dir.EndsWith(i.ToString().PadLeft(2, CType("0", Char))) Then
                    ExtractMonth(Path, Year, i.ToString().PadLeft(2, CType("0", Char)))
                End If
            Next


        Next
    End Sub


    Private Sub ExtractMonth(ByVal path As String, ByVal year As String, ByVal Month As String)
        If path.EndsWith("\") = False Then
            path &= "\"
        End If

        Dim Dirs As String() = Directory.GetDirectories(path & year & "\" & Month)


        For Each Dir As String In Dirs
            For i As Integer = 1 To 31
                ' Day folders are matched the same way, 01 to 31.
                If Dir.EndsWith(i.ToString().PadLeft(2, CType("0", Char))) Then
                    ExtractDay(path, year, Month, i.ToString().PadLeft(2, CType("0", Char)))
                End If

            Next
        Next
    End Sub

    Private Sub ExtractDay(ByVal Path As String, ByVal Year As String, ByVal Month As String, ByVal Day As String)
        If Path.EndsWith("\") = False Then
            Path &= "\"
        End If

        Dim Dirs As String() = Directory.GetFiles(Path & Year & "\" & Month & "\" & Day, "*.log")


        For Each Dir As String In Dirs

            ' Each .log file name is treated as the badge.
            Dir = IO.Path.GetFileNameWithoutExtension(Dir)
            ExtractPunches(Path, Year, Month, Day, Dir)
        Next
    End Sub

    Private Sub ExtractPunches(ByVal Path As String, ByVal Year As String, ByVal Month As String, ByVal Day As String, ByVal Badge As String)
        Dim Punch As New cPunch
        Dim Employee As New cEmployee
        Dim previousPunch As String = String.Empty
        Dim lastPunch As String = String.Empty


        If Path.EndsWith("\") = False Then
            Path &= "\"
        End If
        If IO.File.Exists(Path & Year & "\" & Month & "\" & Day & "\" & Badge & ".log") Then
            FileOpen(1, Path & Year & "\" & Month & "\" & Day & "\" & Badge & ".log", OpenMode.Input)
            Try
            ' Each pass reads two fields and records two punches. If the field count is odd, the
            ' second read fails at end of file; the Finally block closes the file and the error
            ' reaches the import handler.
            Do Until EOF(1)

                Input(1, previousPunch)
                Input(1, lastPunch)
                ' Keeps the first 19 characters, the length of a stamp such as "2010-03-05
                ' 08:00:00", before parsing.
                previousPunch = Mid(previousPunch, 1, 19)
                lastPunch = Mid(lastPunch, 1, 19)
                Punch = New cPunch
                Punch.Punch(Employee.GetIDofBadge(Badge, False), Convert.ToDateTime(previousPunch))
                Punch.Punch(Employee.GetIDofBadge(Badge, False), Convert.ToDateTime(lastPunch))
                lblWarning.Text = "Conversion en cours :" & Year & "-" & Month & "-" & Day
                ' Lets the progress label repaint during the long, single-threaded loop.
                Application.DoEvents()
            Loop
            Finally
                FileClose(1)
            End Try
        End If


    End Sub

End Class
