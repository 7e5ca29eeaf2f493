''' <summary>
''' Holds one element placed on a flow pan (its pan, terminal, type, level, position, size and
''' titles) and maps it to one row of the cFlowElement table through cSQL. Load fills the fields of
''' the current instance from the row with a given ID. GetList instead builds a fresh cFlowElement
''' for each row of one pan and leaves the instance it is called on untouched. Save chooses between
''' insert and update from the current ID, and after an insert it writes the new row ID back, so a
''' second Save updates that same row. Title carries a serialized list of strings, which SetTitle
''' writes and GetTitles reads back.
''' </summary>
Public Class cFlowElement
#Region "Declarations"
    Private mID As Integer
    Private mPanID As Integer
    Private mTerminalID As Integer
    Private mName As String
    ''' <summary>
    ''' Stored as the enum, but the ElementType property reads and writes it as Integer. That
    ''' conversion does not check membership, so a number outside Element_Type, such as 99, is kept
    ''' as is and saved as 99.
    ''' </summary>
    Private mElementType As Element_Type
    Private mLevel As Integer
    ''' <summary>
    ''' Holds either raw text or the serialized list written by SetTitle. GetTitles expects the
    ''' serialized form, and an empty string means no titles.
    ''' </summary>
    Private mTitle As String
    Private mXPos As Integer
    Private mYPos As Integer
    Private mWidth As Integer
    Private mHeight As Integer
    Private mForceTerminalID As Integer
    Private mContentType As Integer
    ''' <summary>
    ''' Underlying values start at 0 and follow declaration order: Terminal 0, Section 1, DeskClient
    ''' 2, Wall 3, Desk 4, FloorPath 5, Label 6, MetalDesk 7. These are the numbers Save writes to
    ''' the ElementType column, so reordering or inserting members changes the meaning of rows
    ''' already stored.
    ''' </summary>
    Public Enum Element_Type
        Terminal
        Section
        DeskClient
        Wall
        Desk
        FloorPath
        Label
        MetalDesk
    End Enum
    ' The names usrProductionFlow uses for the same values; a floor path is its island.
    Public Enum FlowElement
        ''' <summary>
        ''' Each member takes the number of its Element_Type counterpart, so Type_Island equals 5
        ''' and converts straight to FloorPath. DeskClient (2) has no name in this enum.
        ''' </summary>
        Type_Terminal = Element_Type.Terminal
        Type_Section = Element_Type.Section
        Type_Wall = Element_Type.Wall
        Type_Desk = Element_Type.Desk
        Type_Island = Element_Type.FloorPath
        Type_Label = Element_Type.Label
        Type_MetalDesk = Element_Type.MetalDesk
    End Enum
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
    Public Property PanID() As Integer
        Get
            Return mPanID
        End Get
        Set(ByVal value As Integer)
            mPanID = value
        End Set
    End Property
    Public Property TerminalID() As Integer
        Get
            Return mTerminalID
        End Get
        Set(ByVal value As Integer)
            mTerminalID = value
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
    Public Property ElementType() As Integer
        Get
            Return mElementType
        End Get
        Set(ByVal value As Integer)
            mElementType = value
        End Set
    End Property
    Public Property Level() As Integer
        Get
            Return mLevel
        End Get
        Set(ByVal value As Integer)
            mLevel = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            mTitle = value
        End Set
    End Property
    Public Property X() As Integer
        Get
            Return mXPos
        End Get
        Set(ByVal value As Integer)
            mXPos = value
        End Set
    End Property
    Public Property Y() As Integer
        Get
            Return mYPos
        End Get
        Set(ByVal value As Integer)
            mYPos = value
        End Set
    End Property
    Public Property Width() As Integer
        Get
            Return mWidth
        End Get
        Set(ByVal value As Integer)
            mWidth = value
        End Set
    End Property
    Public Property Height() As Integer
        Get
            Return mHeight
        End Get
        Set(ByVal value As Integer)
            mHeight = value
        End Set
    End Property
    Public Property ForceTerminalID() As Integer
        Get
            Return mForceTerminalID
        End Get
        Set(ByVal value As Integer)
            mForceTerminalID = value
        End Set
    End Property
    Public Property ContentType() As Integer
        Get
            Return mContentType
        End Get
        Set(ByVal value As Integer)
            mContentType = value
        End Set
    End Property
#End Region
#Region "Methods"
    ''' <summary>
    ''' Gathers every column, ID included, into a field list, then picks the statement from mID.
    ''' Zero or a negative value inserts a new row and reads its number back; any positive value
    ''' updates the row with that ID. For example, a new element with ID 0 is inserted, GetLastID
    ''' returns say 42, mID becomes 42, and the next Save updates row 42 instead of inserting again.
    ''' </summary>
    Public Sub Save()
        Dim aFields As New List(Of Elrovo.DLL.FieldValue)
        Dim oSQL As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.SQL)

        aFields.Add(New Elrovo.DLL.FieldValue("ID", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mID, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("PanID", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mPanID, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("TerminalID", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mTerminalID, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("Name", Elrovo.DLL.FieldValue.FieldTYPEOF.StringField, mName, 20, False))
        aFields.Add(New Elrovo.DLL.FieldValue("ElementType", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mElementType, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("Level", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mLevel, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("Title", Elrovo.DLL.FieldValue.FieldTYPEOF.StringField, mTitle, 20, False))
        aFields.Add(New Elrovo.DLL.FieldValue("X", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mXPos, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("Y", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mYPos, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("Width", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mWidth, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("Height", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mHeight, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("ForceTerminalID", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mForceTerminalID, 0, False))
        aFields.Add(New Elrovo.DLL.FieldValue("ContentType", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mContentType, 0, False))

        ' Each persistence method builds its own cSQL and connects through AutoConnect with the
        ' server settings before issuing any statement.
        oSQL.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Server, "")
        If mID <= 0 Then
            oSQL.Insert("cFlowElement", aFields)
            ' Without this read-back mID would stay 0, and every later Save on this instance would
            ' insert another row.
            mID = oSQL.GetLastID("cFlowElement")
        Else
            ' The row to change is chosen by the separate ID key passed as the last argument.
            oSQL.Update("cFlowElement", aFields, New Elrovo.DLL.FieldValue("ID", Elrovo.DLL.FieldValue.FieldTYPEOF.NumberField, mID, 0, False))
        End If

    End Sub
    ''' <summary>
    ''' Works on the ID argument rather than on mID, so it can remove any element and leaves this
    ''' instance's fields unchanged.
    ''' </summary>
    Public Sub Delete(ByVal ID As Integer)
        Dim oSQL As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.SQL)

        oSQL.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Server, "")
        oSQL.Delete("cFlowElement", ID)

    End Sub
    ''' <summary>
    ''' Overwrites every field of this instance with the row returned for the ID. The Try only
    ''' rethrows, so connection or query failures reach the caller unchanged.
    ''' </summary>
    Public Sub Load(ByVal ID As Integer)
        Dim oSQL As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.SQL)
        Dim oData As New Elrovo.DLL.cDataGrid

        Try
            oSQL.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Server, "")
            oData = oSQL.SelectData("cFlowElement", Nothing, "WHERE ID=" & ID.ToString, True)
            Dim Row As New Elrovo.DLL.cDataRow
            ' Only row 0 is read, so if the query returns more rows, the rest are ignored.
            Row = oData.GetRow(0)
            mID = Row.GetData("ID").Value
            mPanID = Row.GetData("PanID").Value
            mTerminalID = Row.GetData("TerminalID").Value
            mName = Row.GetData("Name").Value
            mElementType = Row.GetData("ElementType").Value
            mLevel = Row.GetData("Level").Value
            mTitle = Row.GetData("Title").Value
            mXPos = Row.GetData("X").Value
            mYPos = Row.GetData("Y").Value
            mWidth = Row.GetData("Width").Value
            mHeight = Row.GetData("Height").Value
            mForceTerminalID = Row.GetData("ForceTerminalID").Value
            mContentType = Row.GetData("ContentType").Value
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Ignores the state of the object it is called on. It queries the rows with the given PanID
    ''' and builds a new cFlowElement for each one through the public properties, in the order the
    ''' grid returns them. With no matching rows it returns an empty list, not Nothing.
    ''' </summary>
    Public Function GetList(ByVal PanID As Integer) As List(Of cFlowElement)
        Dim oSQL As New Elrovo.DLL.cSQL(Elrovo.DLL.cSQL.ServerType.SQL)
        Dim aPan As New List(Of cFlowElement)
        Dim oData As New Elrovo.DLL.cDataGrid
        Dim oElement As cFlowElement
        Dim Row As Elrovo.DLL.cDataRow
        Try
            oSQL.AutoConnect(Elrovo.DLL.cSQL.SettingsSelector.Server, "")
            oData = oSQL.SelectData("cFlowElement", Nothing, "WHERE PanID=" & PanID.ToString, False)
            For Each Row In oData.GridOfData
                oElement = New cFlowElement
                oElement.ID = Row.GetData("ID").Value
                oElement.PanID = Row.GetData("PanID").Value
                oElement.TerminalID = Row.GetData("TerminalID").Value
                oElement.Name = Row.GetData("Name").Value
                oElement.ElementType = Row.GetData("ElementType").Value
                oElement.Level = Row.GetData("Level").Value
                oElement.Title = Row.GetData("Title").Value
                oElement.X = Row.GetData("X").Value
                oElement.Y = Row.GetData("Y").Value
                oElement.Width = Row.GetData("Width").Value
                oElement.Height = Row.GetData("Height").Value
                oElement.ForceTerminalID = Row.GetData("ForceTerminalID").Value
                oElement.ContentType = Row.GetData("ContentType").Value
                aPan.Add(oElement)
            Next

        Catch ex As Exception
            Throw
        End Try
        Return aPan
    End Function
    ''' <summary>
    ''' An empty Title yields an empty list without calling the deserializer. Otherwise the stored
    ''' text and aTitles are handed to cXml.Deserialize, and aTitles is returned.
    ''' </summary>
    Public Function GetTitles() As List(Of String)
        Dim oXml As New Elrovo.DLL.cXml
        Dim aTitles As New List(Of String)

        If Me.mTitle <> "" Then
            oXml.Deserialize(Me.mTitle, aTitles)
        End If
        Return aTitles
    End Function
    ''' <summary>
    ''' Nothing and an empty list both set Title to an empty string, which GetTitles turns back into
    ''' an empty list; only a list with at least one entry is serialized. The change is in memory
    ''' only, so Save must follow for the table to see it.
    ''' </summary>
    Public Sub SetTitle(ByVal ListTitles As List(Of String))
        If Not ListTitles Is Nothing Then
            If ListTitles.Count > 0 Then
                Dim oXml As New Elrovo.DLL.cXml
                Me.mTitle = oXml.Serialize(ListTitles)
            Else
                Me.mTitle = ""
            End If
        Else
            Me.mTitle = ""
        End If
    End Sub
#End Region
End Class
