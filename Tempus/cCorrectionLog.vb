' Holds one correction-log record and moves it between memory and the cCorrectionLog table through
' cSQL. GetCorrectionLog reads a record by ID into the current instance. Log builds a fresh
' instance stamped with the current time and saves it, so the caller's own fields stay untouched.
' SaveCorrectionLog chooses insert, delete or update from the ID and the two person IDs. Every
' GetLogs overload funnels into the four-argument version, where -1 means a filter is unused, and
' returns new instances rather than filling Me.
Imports Elrovo.DLL

Public Class cCorrectionLog

    Private mID As Integer
    Private mUserID As Integer
    Private mEmployeeID As Integer
    Private mLogDate As Date
    Private mDetails As String

    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property

    Public Property UserID() As Integer
        Get
            Return mUserID
        End Get
        Set(ByVal value As Integer)
            mUserID = value
        End Set
    End Property

    Public Property EmployeeID() As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
        End Set
    End Property
    Public Property LogDate() As Date
        Get
            Return mLogDate
        End Get
        Set(ByVal value As Date)
            mLogDate = value
        End Set
    End Property
    Public Property Details() As String
        Get
            Return mDetails
        End Get
        Set(ByVal value As String)
            mDetails = value
        End Set
    End Property
    ''' <summary>
    ''' An absent ID or a failed query throws to the caller.
    ''' </summary>
    Public Sub GetCorrectionLog(ByVal ID As Integer)

        Dim mSQL As New cSQL
        Dim DT As New cDataGrid
        Dim DR As cDataRow

        Try
            mSQL.AutoConnect()
            DT = mSQL.SelectData("cCorrectionLog", Nothing, "WHERE ID=" & ID.ToString, True)
            DR = New cDataRow
            ' Only the first row of the result is copied into the fields.
            DR = DT.GetRow(0)
            mID = DR.GetData("ID").Value
            mUserID = DR.GetData("UserID").Value
            mEmployeeID = DR.GetData("EmployeeID").Value
            mLogDate = DR.GetData("LogDate").Value
            mDetails = DR.GetData("Details").Value
        Catch ex As Exception
            Throw
        End Try

    End Sub

    Public Sub SaveCorrectionLog()
        Dim Values As New List(Of Elrovo.DLL.FieldValue)
        Dim mSQL As New cSQL
        Values.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.FLD_INT, Me.mID, 0, False))
        Values.Add(New FieldValue("UserID", FieldValue.FieldTYPEOF.FLD_INT, Me.mUserID, 0, False))
        Values.Add(New FieldValue("EmployeeID", FieldValue.FieldTYPEOF.FLD_INT, Me.mEmployeeID, 0, False))
        Values.Add(New FieldValue("LogDate", FieldValue.FieldTYPEOF.FLD_DATETIME, Me.mLogDate, 0, False))
        Values.Add(New FieldValue("Details", FieldValue.FieldTYPEOF.FLD_TEXT, Me.mDetails, 100, False))


        mSQL.AutoConnect()
        ' A zero or negative ID marks a record that is not yet stored, so it is inserted. A stored
        ' record whose UserID and EmployeeID are both zero or negative is deleted instead of
        ' updated, so clearing both IDs and saving removes the row.
        If Me.mID <= 0 Then
            mSQL.Insert("cCorrectionLog", Values)
        Else
            If Me.mUserID <= 0 And Me.mEmployeeID <= 0 Then
                mSQL.Delete("cCorrectionLog", Me.mID)
            Else
                mSQL.Update("cCorrectionLog", Values, New Elrovo.DLL.FieldValue("ID", FieldValue.FieldTYPEOF.FLD_INT, Me.mID, 0, False))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works on a new instance, not Me. Its ID stays 0, so SaveCorrectionLog always takes the
    ''' insert branch, even when both person IDs are zero or negative.
    ''' </summary>
    Public Sub Log(ByVal UserID As Integer, ByVal EmployeeID As Integer, ByVal Details As String)
        Dim Log As New cCorrectionLog

        Log.UserID = UserID
        Log.EmployeeID = EmployeeID
        Log.LogDate = DateAndTime.Now
        Log.Details = Details
        Log.SaveCorrectionLog()
    End Sub
    Public Function GetLogs(ByVal StartDate As Date, ByVal EndDate As Date) As List(Of cCorrectionLog)
        GetLogs = GetLogs(StartDate, EndDate, -1, -1)
    End Function
    Public Function GetLogs(ByVal StartDate As Date, ByVal EndDate As Date, ByVal EmployeeID As Integer) As List(Of cCorrectionLog)
        GetLogs = GetLogs(StartDate, EndDate, -1, EmployeeID)
    End Function
    Public Function GetLogs(ByVal StartDate As Date, ByVal EndDate As Date, ByVal EmployeeID As Integer, ByVal User As cUser) As List(Of cCorrectionLog)
        ' This overload takes EmployeeID before the user, while the integer overload takes UserID
        ' first. The user's ID becomes the UserID filter.
        GetLogs = GetLogs(StartDate, EndDate, User.ID, EmployeeID)
    End Function
    ''' <summary>
    ''' Returns a new list of new instances, which is empty when no row matches. Both bounds use
    ''' only the date part, so a StartDate with any time of day matches from midnight of that day.
    ''' Style 120 makes SQL Server read the built text as yyyy-mm-dd.
    ''' </summary>
    Public Function GetLogs(ByVal StartDate As Date, ByVal EndDate As Date, ByVal UserID As Integer, ByVal EmployeeID As Integer) As List(Of cCorrectionLog)
        Dim Logs As New List(Of cCorrectionLog)
        Dim Log As cCorrectionLog
        Dim Cols As List(Of String)
        Dim mSQL As New cSQL
        Dim DG As New cDataGrid
        Dim strWhere As String = String.Empty

        mSQL.AutoConnect()
        Cols = New List(Of String)
        Cols.Add("ID")
        Cols.Add("UserID")
        Cols.Add("EmployeeID")
        Cols.Add("LogDate")
        Cols.Add("Details")

        strWhere = "WHERE LogDate >= CONVERT(DATETIME, '" & StartDate.Year & "-" & StartDate.Month.ToString.PadLeft(2, "0") & "-" & StartDate.Day.ToString.PadLeft(2, "0") & "' , 120)"
        ' Only the date part of EndDate is used, so the whole of that day is included.
        Dim NextDay As Date = EndDate.Date.AddDays(1)
        strWhere = strWhere & " and LogDate < CONVERT(DATETIME, '" & NextDay.Year & "-" & NextDay.Month.ToString.PadLeft(2, "0") & "-" & NextDay.Day.ToString.PadLeft(2, "0") & "' , 120)"
        ' UserID filters only when positive, but EmployeeID filters from 0 upward. Passing 0 for
        ' EmployeeID matches rows whose EmployeeID is 0, while 0 for UserID matches every user.
        If UserID > 0 Then
            strWhere = strWhere & " and UserID=" & UserID.ToString
        End If

        If EmployeeID >= 0 Then
            strWhere = strWhere & " and EmployeeID=" & EmployeeID.ToString
        End If
        DG = mSQL.SelectData("cCorrectionLog", Cols, strWhere, False)
        ' Each row is copied through the public properties into a new instance, in the order the
        ' database returns them.
        For Each DR As cDataRow In DG.GridOfData

            Log = New cCorrectionLog
            Log.ID = DR.GetData("ID").Value
            Log.UserID = DR.GetData("UserID").Value
            Log.EmployeeID = DR.GetData("EmployeeID").Value
            Log.LogDate = DR.GetData("LogDate").Value
            Log.Details = DR.GetData("Details").Value
            Logs.Add(Log)
        Next


        Return Logs
    End Function
End Class
