' Persists one terminal record per computer in a "cTerminal" SQL Server table and reads it back,
' using the cSQL, cDataGrid and FieldValue types from Elrovo.DLL. Each property is backed by a
' private field, and Save, Load, Delete and SubScribe move those fields to and from one table row.
' Every database method opens its own cSQL connection through AutoConnect before querying. An ID
' of zero or less means the row does not exist yet, which Save and SubScribe use to choose between
' insert and update. Load, GetList and Delete swallow every exception, so a failure leaves the
' object or list as it stood when the error was thrown.
Imports Elrovo.DLL

Public Class cTerminal

    ' ************************************ MEMBERS

    Private mID As Integer
    Private mIsInactive As Boolean
    Private mIsTerminal As Boolean
    Private mName As String
    Private mIP As String
    Private mDetails As String
    Private mTaskToPost As Integer
    Private mTaskValue As String

    ' ************************************ ENUM

    Enum TaskCommand
        None
        Restart
        SetTime
        Lock
        Unlock
        Update
    End Enum

    ' ************************************ PROPERTIES

    Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property
    Property IsInactive() As Boolean
        Get
            Return mIsInactive
        End Get
        Set(ByVal value As Boolean)
            mIsInactive = value
        End Set
    End Property
    Property IsTerminal() As Boolean
        Get
            Return mIsTerminal
        End Get
        Set(ByVal value As Boolean)
            mIsTerminal = value
        End Set
    End Property
    Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
    Property IP() As String
        Get
            Return mIP
        End Get
        Set(ByVal value As String)
            mIP = value
        End Set
    End Property
    Property Details() As String
        Get
            Return mDetails
        End Get
        Set(ByVal value As String)
            mDetails = value
        End Set
    End Property
    Property TaskToPost() As Integer
        Get
            Return mTaskToPost
        End Get
        Set(ByVal value As Integer)
            mTaskToPost = value
        End Set
    End Property
    Property TaskValue() As String
        Get
            Return mTaskValue
        End Get
        Set(ByVal value As String)
            mTaskValue = value
        End Set
    End Property

    ' ************************************ METHODS

    Public Sub Save()
        Dim objectFieldValue As New List(Of FieldValue)  ' Initialize a new instance to list of parameters

        Dim db As New cSQL(cSQL.ServerType.SQLServer)  'Initialize a new instance to cSql class

        objectFieldValue.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.NumericField, mID, 0, False))
        objectFieldValue.Add(New FieldValue("IsInactive", FieldValue.FieldTYPEOF.Boolean, mIsInactive, 0, False))
        objectFieldValue.Add(New FieldValue("IsTerminal", FieldValue.FieldTYPEOF.Boolean, mIsTerminal, 0, False))
        objectFieldValue.Add(New FieldValue("Name", FieldValue.FieldTYPEOF.String, mName, 20, False))
        objectFieldValue.Add(New FieldValue("IP", FieldValue.FieldTYPEOF.String, mIP, 20, False))
        objectFieldValue.Add(New FieldValue("Details", FieldValue.FieldTYPEOF.String, mDetails, 20, False))
        objectFieldValue.Add(New FieldValue("TaskToPost", FieldValue.FieldTYPEOF.NumericField, mTaskToPost, 0, False))
        objectFieldValue.Add(New FieldValue("TaskValue", FieldValue.FieldTYPEOF.String, mTaskValue, 20, False))

        ' The connection must be open before Insert or Update; this line sits outside any Try, so
        ' a connection failure reaches the caller.
        db.AutoConnect(cSQL.SettingsSelector.Default, "")
        Dim LastID As Integer
        ' New records are inserted and the generated ID is read back, so a second Save on the same
        ' object updates that row instead of inserting a duplicate.
        If mID <= 0 Then
            db.Insert("cTerminal", objectFieldValue)
            LastID = db.GetLastID("cterminal")
            mID = LastID
        Else
            ' The ID is sent both in the field list and as the WHERE criterion, so the row is
            ' matched on its current ID.
            db.Update("cTerminal", objectFieldValue, _
                     New FieldValue("ID", FieldValue.FieldTYPEOF.NumericField, mID, 0, False))
        End If

    End Sub

    Public Sub Load(Name As String)
        Load(0, Name)
    End Sub

    Public Sub Load(ID As Integer)
        Load(ID, "")
    End Sub

    ''' <summary>
    ''' Both public Load overloads funnel here; a positive ID wins, and the name is used only when
    ''' the ID is zero or less.
    ''' </summary>
    Private Sub Load(ID As Integer, Name As String)
        Dim db As New cSQL(cSQL.ServerType.SQLServer)
        Dim data As New cDataGrid
        Dim row As cDataRow
        Dim query As String = String.Empty

        If ID > 0 Then
            query = "WHERE ID=" & ID.ToString()
        Else
            ' Doubling single quotes keeps a name like O'Neil inside the literal as 'O''Neil';
            ' with no % in the name, LIKE behaves as an exact match.
            query = "WHERE Name like'" & Replace(Name, "'", "''") & "'"
        End If

        Try
            db.AutoConnect(cSQL.SettingsSelector.Default, "")
            data = db.SelectData("cTerminal", Nothing, query, True)

            row = New cDataRow
            ' Only the first returned row is read, so a name that matches several rows loads just
            ' one of them.
            row = data.GetRow(0)
            mID = row.GetData("ID").Value
            mIsInactive = row.GetData("IsInactive").Value
            mIsTerminal = row.GetData("IsTerminal").Value
            mName = row.GetData("Name").Value
            mIP = row.GetData("IP").Value
            mDetails = row.GetData("Details").Value
            mTaskToPost = row.GetData("TaskToPost").Value
            mTaskValue = row.GetData("TaskValue").Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds fresh cTerminal objects from the rows rather than filling this instance; with
    ''' TerminalOnly False, no WHERE clause is sent and every row is returned.
    ''' </summary>
    Public Function GetList(TerminalOnly As Boolean)
        Dim collection As New List(Of cTerminal)
        Dim db As New cSQL(cSQL.ServerType.SQLServer)
        Dim data As New cDataGrid
        Dim query As String = String.Empty

        If TerminalOnly = True Then query = "WHERE IsTerminal=1"

        Try
            db.AutoConnect(cSQL.SettingsSelector.Default, "")
            data = db.SelectData("cTerminal", Nothing, query, False)

            For Each row As cDataRow In data.GridOfData
                Dim instance As New cTerminal
                With instance
                    .ID = row.GetData("ID").Value
                    .IsInactive = row.GetData("IsInactive").Value
                    .IsTerminal = row.GetData("IsTerminal").Value
                    .Name = row.GetData("Name").Value
                    .IP = row.GetData("IP").Value
                    .Details = row.GetData("Details").Value
                    .TaskToPost = row.GetData("TaskToPost").Value
                    .TaskValue = row.GetData("TaskValue").Value
                End With
                collection.Add(instance)

            Next
        Catch ex As Exception
        End Try
        Return collection
    End Function

    Public Sub Delete()
        Dim db As New cSQL(cSQL.ServerType.SQLServer)
        Try
            db.AutoConnect(cSQL.SettingsSelector.Default, "")
            ' Deletes by the current mID and leaves this object's fields untouched, so a later
            ' Save still sees the old ID and issues an update.
            db.Delete("cTerminal", mID)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads every matching row and counts them; GetCountAll works the same way with no filter.
    ''' </summary>
    Public Function GetCountTerminal()
        Return GetList(True).count
    End Function

    Public Function GetCountAll()
        Return GetList(False).count
    End Function

    ''' <summary>
    ''' Registers a computer by name: a fresh instance is loaded so this object's own fields are not
    ''' overwritten by the lookup.
    ''' </summary>
    Public Sub SubScribe(ComputerName As String, IP As String, IsTerminal As Boolean)

        Dim objectFieldValue As New List(Of FieldValue)  ' Initialize a new instance to list of parameters
        Dim db As New cSQL(cSQL.ServerType.SQLServer) 'Initialize a new instance to cSql class
        Dim Terminal As New cTerminal
        ' If no row matches, the fresh instance keeps its default ID of 0, which selects the
        ' insert branch below.
        Terminal.Load(ComputerName)

        ' Only ID, IsTerminal, Name and IP are written, so an update leaves IsInactive, Details,
        ' TaskToPost and TaskValue in the row unchanged.
        objectFieldValue.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.NumericField, Terminal.ID, 0, False))
        objectFieldValue.Add(New FieldValue("IsTerminal", FieldValue.FieldTYPEOF.Boolean, IsTerminal, 0, False))
        objectFieldValue.Add(New FieldValue("Name", FieldValue.FieldTYPEOF.String, ComputerName, 20, False))
        objectFieldValue.Add(New FieldValue("IP", FieldValue.FieldTYPEOF.String, IP, 20, False))


        db.AutoConnect(cSQL.SettingsSelector.Default, "")
        If Terminal.ID <= 0 Then 'New terminal
            db.Insert("cTerminal", objectFieldValue) 'Insert a new row with objectFieldValue
            Me.mID = db.GetLastID("cTerminal")  'Get the Last ID
        Else
            db.Update("cTerminal", objectFieldValue, _
                      New FieldValue("ID", FieldValue.FieldTYPEOF.NumericField, Terminal.ID, 0, False))  'Updating a Existed using criteria 
            ' Only the ID is copied onto this object; its other fields are not loaded from the
            ' row.
            Me.mID = Terminal.ID
        End If
    End Sub

    ''' <summary>
    ''' Returns the physical address text of the first non-loopback interface as GetPhysicalAddress
    ''' formats it, or an empty string when no such interface exists.
    ''' </summary>
    Public Function GetMacAddress() As String

        Dim macAddresses As String = ""
        Dim macAddress As String = ""
        Dim i As Integer = 0

        For Each nic As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            ' The loopback has no address (Linux lists it first).
            If nic.NetworkInterfaceType = System.Net.NetworkInformation.NetworkInterfaceType.Loopback Then Continue For
            macAddress = nic.GetPhysicalAddress().ToString()
            Do While (i < macAddress.Length)
                macAddresses += macAddress(i)
                i += 1
                If ((i Mod 2) = 0) And (i < macAddress.Length) Then macAddresses += "-"
            Loop
            ' Stops after the first non-loopback interface, so later adapters are never examined.
            Exit For
        Next

        Return macAddress
    End Function

End Class
