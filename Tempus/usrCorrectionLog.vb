''' <summary>
''' Shows one employee's correction log entries from the last 90 days in a grid, under a painted
''' title naming that employee. Setting EmployeeID calls RefreshData, which reloads the employee,
''' repaints the title and refills the grid. Load fills the user list that turns each entry's user
''' ID into a name, then refreshes again if an employee was already loaded. Rows filled before Load
''' get empty user names.
''' </summary>
Public Class usrCorrectionLog
    'Variables
    Private mEmployeeID As Integer
    Private mEmployee As cEmployee

    Private mCorrectionLog As New cCorrectionLog
    Private mUser As New cUser
    Private mListUsers As New List(Of cUser)

    Property EmployeeID() As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
            ' Setting the ID reloads at once; if set before Load fills mListUsers, Load reloads
            ' again.
            RefreshData()
        End Set
    End Property

    Private Sub picTitle_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picTitle.Paint
        Dim tools As New cTools
        ' Before the first RefreshData, mEmployee is Nothing, so the title shows only the heading.
        If mEmployee Is Nothing = True Then
            tools.DrawText(e, "Registre des Corrections", 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold Or FontStyle.Italic)
        Else
            tools.DrawText(e, "Registre des Corrections" & " -" & mEmployee.FirstName & " " & mEmployee.LastName & "{" & mEmployee.Badge & "}", 1, 5, "Arial", 22, Brushes.White, FontStyle.Bold Or FontStyle.Italic)
        End If
    End Sub

    Private Sub usrCorrectionLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Permet de pouvoir retourner le nom d'Usagé au lieu de l'id
        mListUsers = mUser.GetList
        If mEmployee IsNot Nothing Then RefreshData()
    End Sub

    Private Function GetUserName(ByVal userID As Integer) As String
        Dim User As cUser

        For Each User In mListUsers
            If User.ID = userID Then
                ' Users with no first name are shown by their user name; an ID not found in
                ' mListUsers gives "".
                If User.FirstName = "" Then
                    Return User.UserName
                Else
                    Return User.FirstName & " " & User.LastName
                End If
            End If
        Next

        Return ""
    End Function

    Private Sub dtgPunchList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgPunchList.CellContentClick

    End Sub

    Public Sub RefreshData()
        Dim log As cCorrectionLog

        'Set employee 
        mEmployee = New cEmployee
        ' A new cEmployee is made on each refresh, so the title uses the current mEmployeeID.
        mEmployee.LoadEmployee(mEmployeeID, False)

        'Refresh the title
        picTitle.Refresh()

        'Get the list of correction
        Dim correctionList As New List(Of cCorrectionLog)
        ' GetLogs is given the span from 90 days before now up to now, plus the employee ID.
        correctionList = mCorrectionLog.GetLogs(Now.AddDays(-90), Now, mEmployeeID)

        'Clear the list
        dtgPunchList.Rows.Clear()

        For Each log In correctionList
            ' Rows.Add appends at the end, so Rows.Count - 1 is the new row; cells 0 to 3 hold ID,
            ' date, user name and details.
            dtgPunchList.Rows.Add()

            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(0).Value = log.ID
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(1).Value = log.LogDate
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(2).Value = GetUserName(log.UserID)
            dtgPunchList.Rows(dtgPunchList.Rows.Count - 1).Cells(3).Value = log.Details
        Next
    End Sub
End Class
