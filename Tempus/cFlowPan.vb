''' <summary>
''' Holds one flow pan, with its name and background colour, and maps it to a row of the cFlowPan
''' table. The elements placed on it are cFlowElement rows whose PanID is this pan's ID. Save
''' inserts when the ID is zero or less and takes the new row number from GetLastID; otherwise it
''' updates the row with that ID. Load fills this instance, GetList returns a new object for each
''' stored pan, and Delete can remove the pan's elements along with it.
''' </summary>
Public Class cFlowPan

#Region "Declarations"
    Private mID As Integer
    Private mName As String
    ''' <summary>
    ''' The colour is kept as a plain Integer, which this class stores and returns without
    ''' interpreting.
    ''' </summary>
    Private mBackColor As Integer
#End Region
#Region "Properties"
    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
    Public Property BackColor() As Integer
        Get
            Return mBackColor
        End Get
        Set(ByVal value As Integer)
            mBackColor = value
        End Set
    End Property
#End Region
#Region "Methods"
    Public Sub Save()
        Dim aFields As New List(Of Elrovo.DLL.FieldValue)
        Dim oSQL As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.SQL)
        aFields.Add(New Elrovo.DLL.FieldValue("ID", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mID, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("Name", Elrovo.DLL.FieldValue.FieldTYPEOF.StringField, mName, 20, False))
        aFields.Add(New Elrovo.DLL.FieldValue("BackColor", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mBackColor, 20, False))
        oSQL.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Server, "")
        If mID <= 0 Then
            oSQL.Insert("cFlowPan", aFields)
            ' The ID read back here is what later Saves use to update rather than insert again. It
            ' is also the number cFlowElement rows need as their PanID to belong to this pan.
            mID = oSQL.GetLastID("cFlowPan")
        Else
            oSQL.Update("cFlowPan", aFields, New Elrovo.DLL.FieldValue("ID", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mID, 0, False))
        End If

    End Sub
    Public Sub Load(ByVal ID As Integer)
        Dim oSQL As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.SQL)
        Dim oData As New Elrovo.DLL.cDataGrid

        Try
            oSQL.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Server, "")
            oData = oSQL.SelectData("cFlowPan", Nothing, "WHERE ID=" & ID.ToString, True)
            Dim Row As New Elrovo.DLL.cDataRow
            Row = oData.GetRow(0)
            mID = Row.GetData("ID").Value
            mName = Row.GetData("Name").Value
            mBackColor = Row.GetData("BackColor").Value
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Passes an empty condition, so every pan in the table is returned; an empty table gives an
    ''' empty list.
    ''' </summary>
    Public Function GetList() As List(Of cFlowPan)
        Dim oSQL As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.SQL)
        Dim aPan As New List(Of cFlowPan)
        Dim oData As New Elrovo.DLL.cDataGrid
        Dim oPan As cFlowPan
        Dim Row As Elrovo.DLL.cDataRow

        Try
            oSQL.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Server, "")
            oData = oSQL.SelectData("cFlowPan", Nothing, "", False)
            For Each Row In oData.GridOfData
                oPan = New cFlowPan
                oPan.ID = Row.GetData("ID").Value
                oPan.Name = Row.GetData("Name").Value
                oPan.BackColor = Row.GetData("BackColor").Value
                aPan.Add(oPan)
            Next

        Catch ex As Exception
            Throw
        End Try
        Return aPan
    End Function
    ''' <summary>
    ''' The pan row is deleted first. With DeleteContent set, the cFlowElement rows whose PanID
    ''' equals the ID are removed next. With False they stay in the table, and cFlowElement.GetList
    ''' for that ID still returns them.
    ''' </summary>
    Public Sub Delete(ByVal ID As Integer, ByVal DeleteContent As Boolean)
        Dim oSQL As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.SQL)

        oSQL.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Server, "")
        oSQL.Delete("cFlowPan", ID)
        If DeleteContent Then
            oSQL.Delete("cFlowElement", "WHERE PanID=" & ID.ToString)
        End If
    End Sub
#End Region
End Class
