''' <summary>
''' Holds one department's ID and name and moves them to and from the cDept table through the
''' Elrovo.DLL cSQL helper. Each method creates its own cSQL object and calls AutoConnect with the
''' default settings before querying, so no connection is shared between calls. GetDept loads one
''' row into this instance. SaveDept uses the current field values to choose between insert, update
''' and delete. GetList builds a new cDept for each row returned.
''' </summary>
Public Class cDept
    Dim mID As Integer
    Dim mName As String
    Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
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
    Public Sub GetDept(ByVal ID As Integer)
        Dim sql As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.LocalNETWORK)
        Dim result As New Elrovo.DLL.cDataGrid

        Try
            sql.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Default, "")

            ' The WHERE text is built by appending the Integer parameter, so only a number can
            ' reach the query string here.
            result = sql.SelectData("cDept", Nothing, "WHERE ID=" & ID.ToString(), True)
            Dim row As New Elrovo.DLL.cDataRow
            row = result.GetRow(0)
            ' When GetRow yields Nothing, the method returns and ID and Name keep their earlier
            ' values.
            If row Is Nothing Then Exit Sub

            mID = CInt(row.GetData("ID").Value)
            mName = CStr(row.GetData("Name").Value)

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Sub SaveDept()
        Dim fields As New List(Of Elrovo.DLL.FieldValue)
        Dim sql As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.LocalNETWORK)

        fields.Add(New Elrovo.DLL.FieldValue("ID", Elrovo.DLL.FieldValue.FieldTYPEOF.INT, mID, 0, False))
        fields.Add(New Elrovo.DLL.FieldValue("Name", Elrovo.DLL.FieldValue.FieldTYPEOF.VARCHAR, mName, 20, False))

        sql.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Default, "")

        ' An ID of zero or less means a new department. For an existing ID, an empty Name deletes
        ' the row: ID 5 with Name "" deletes row 5, while ID 5 with "Sales" updates the row whose
        ' ID is 5.
        If (mID <= 0) Then
            sql.Insert("cDept", fields)
        Else
            If (Name = "") Then
                sql.Delete("cDept", mID)
            Else
                sql.Update("cDept", fields, New Elrovo.DLL.FieldValue("ID", Elrovo.DLL.FieldValue.FieldTYPEOF.INT, mID, 0, False))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works only from the given ID and leaves this instance's fields untouched.
    ''' </summary>
    Public Sub Delete(ByVal ID As Integer)
        Dim sql As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.LocalNETWORK)
        sql.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Default, "")
        sql.Delete("cDept", ID)
    End Sub
    Public Function GetList() As List(Of cDept)
        Dim sql As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.LocalNETWORK)
        Dim result As New List(Of cDept)
        Dim r As New Elrovo.DLL.cDataGrid
        Dim objRes As cDept

        Try
            sql.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Default, "")

            ' Unlike GetDept, no WHERE text is passed, and each returned row becomes a separate
            ' cDept.
            r = sql.SelectData("cDept", Nothing, "", False)

            For Each row As Elrovo.DLL.cDataRow In r.GridOfData
                objRes = New cDept
                objRes.ID = CInt(row.GetData("ID").Value)
                objRes.Name = CStr(row.GetData("Name").Value)

                result.Add(objRes)
            Next

        Catch ex As Exception
            Throw
        End Try

        ' If a step throws, the error passes to the caller and no partial list is returned.
        Return result
    End Function
End Class
