' Describes a named period with a day number and start and end times, stored as rows of the
' cWorkPeriod table through the cSQL helper. Load fills the current instance from the row with a
' given ID. LoadList builds one new instance per row. Save and Delete both go through
' SaveOrDelete, which picks insert, update or delete. Each database call first connects with the
' default settings.
Imports Elrovo.DLL

Public Class cWorkPeriod
    Private mID As Integer
    Private mName As String
    Private mDay As Integer
    Private mTimeStart As DateTime
    Private mTimeEnd As DateTime

    Public Property ID() As Integer
        Get
            Return Me.mID
        End Get
        Set(ByVal value As Integer)
            Me.mID = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return Me.mName
        End Get
        Set(ByVal value As String)
            Me.mName = value
        End Set
    End Property

    Public Property Day() As Integer
        Get
            Return Me.mDay
        End Get
        Set(ByVal value As Integer)
            Me.mDay = value
        End Set
    End Property

    Public Property TimeStart() As DateTime
        Get
            Return Me.mTimeStart
        End Get
        Set(ByVal value As DateTime)
            Me.mTimeStart = value
        End Set
    End Property


    Public Property TimeEnd() As DateTime
        Get
            Return Me.mTimeEnd
        End Get
        Set(ByVal value As DateTime)
            Me.mTimeEnd = value
        End Set
    End Property

    ''' <summary>
    ''' Reloads this instance using the ID it already holds.
    ''' </summary>
    Public Sub Load()
        Me.Load(Me.mID)
    End Sub
    ''' <summary>
    ''' Copies each returned row into this instance, so the last row wins. When no row matches, the
    ''' fields keep their earlier values.
    ''' </summary>
    Public Sub Load(ByVal ID As Integer)
        Dim db As New cSQL(cSQL.ServerType.SQLServer)
        Dim dtg As New cDataGrid
        Dim row As cDataRow

        Try
            db.AutoConnect(cSQL.SettingsSelector.Default, "")
            dtg = db.SelectData("cWorkPeriod", Nothing, "Where ID=" & ID.ToString, True)
            For Each row In dtg.GridOfData
                Me.mID = CInt(row.GetData("ID").Value)
                Me.mName = CStr(row.GetData("Name").Value)
                Me.mDay = CInt(row.GetData("Day").Value)
                Me.mTimeStart = CDate(row.GetData("TimeStart").Value)
                Me.mTimeEnd = CDate(row.GetData("TimeEnd").Value)
            Next
        Catch ex As Exception
            ' Rethrows the same exception unchanged, keeping its stack trace.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Reads every row without a filter and turns each one into a new instance. This instance
    ''' itself is left unchanged.
    ''' </summary>
    Public Function LoadList() As List(Of cWorkPeriod)
        Dim lst As New List(Of cWorkPeriod)
        Dim wp As cWorkPeriod

        Dim db As New cSQL(cSQL.ServerType.SQLServer)
        Dim dtg As New cDataGrid
        Dim row As cDataRow

        Try
            db.AutoConnect(cSQL.SettingsSelector.Default, "")
            dtg = db.SelectData("cWorkPeriod", Nothing, "", False)
            For Each row In dtg.GridOfData
                wp = New cWorkPeriod
                wp.ID = CInt(row.GetData("ID").Value)
                wp.Name = CStr(row.GetData("Name").Value)
                wp.Day = CInt(row.GetData("Day").Value)
                wp.TimeStart = CDate(row.GetData("TimeStart").Value)
                wp.TimeEnd = CDate(row.GetData("TimeEnd").Value)
                lst.Add(wp)
            Next
        Catch ex As Exception
            Throw
        End Try

        Return lst
    End Function

    Private Sub SaveOrDelete(ByVal Delete As Boolean)
        ' All five columns, ID included, are sent for both insert and update.
        Dim Lstfld As New List(Of FieldValue)
        Dim db As New cSQL(cSQL.ServerType.SQLServer)
        Lstfld.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.NumberINT, Me.mID, 0, False))
        Lstfld.Add(New FieldValue("Name", FieldValue.FieldTYPEOF.Text, Me.mName, 20, False))
        Lstfld.Add(New FieldValue("Day", FieldValue.FieldTYPEOF.NumberINT, Me.mDay, 20, False))
        Lstfld.Add(New FieldValue("TimeStart", FieldValue.FieldTYPEOF.NumberDATETIME, Me.mTimeStart, 20, False))
        Lstfld.Add(New FieldValue("TimeEnd", FieldValue.FieldTYPEOF.NumberDATETIME, Me.mTimeEnd, 20, False))

        db.AutoConnect(cSQL.SettingsSelector.Default, "")
        ' An ID of zero or below means not yet stored: insert, then read back the table's last ID
        ' so later saves update that row. A delete request fails this test and goes to the next
        ' branch, even with such an ID.
        If Me.mID <= 0 And Not Delete Then
            db.Insert("cWorkPeriod", Lstfld)
            Me.mID = db.GetLastID("cWorkPeriod")
        ElseIf Delete Then
            db.Delete("cWorkPeriod", Me.mID)
        Else
            ' Targets the row whose ID equals this instance's ID.
            db.Update("cWorkPeriod", Lstfld, New FieldValue("ID", FieldValue.FieldTYPEOF.NumberINT, Me.mID, 0, False))
        End If
    End Sub
    Public Sub Save()
        Me.SaveOrDelete(False)
    End Sub
    Public Sub Delete()
        Me.SaveOrDelete(True)
    End Sub
End Class
