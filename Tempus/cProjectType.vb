' Loads and saves the cProjectType table as cProjectType objects and serves as both the record
' type and its data gateway. Rows that share a LevelID form one hierarchy, and their Level values
' give its depth, so most queries filter on that LevelID and Level pair. Each query method creates
' its own cSQL, calls AutoConnect and returns new instances, ignoring the fields of the instance
' it is called on; GetImageList is the one exception, caching its list on that instance. Within a
' hierarchy, the Level 0 row whose DefaultLevel is empty holds the job prefix and the job counter.
Imports Elrovo.DLL
Public Class cProjectType
    Private mID As Integer
    ''' <summary>
    ''' Groups rows into one hierarchy; every query filters on it.
    ''' </summary>
    Private mLevelID As Integer
    Private mName As String
    Private mNamePlurial As String
    ''' <summary>
    ''' Depth within the hierarchy, starting at 0; GetParentLevelName and GetChildLevelName step it
    ''' by one.
    ''' </summary>
    Private mLevel As Integer
    Private mDefaultLevel As String
    Private mPcTime As Integer
    Private mAuto As Boolean
    Private mIconIndex As Integer
    ''' <summary>
    ''' Built on first call to GetImageList and reused afterwards by this instance only.
    ''' </summary>
    Private mImageList As ImageList
    Private mPrefix As String
    Private mProductionOrder As Integer
    Private mProductionDeptID As Integer
    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property
    Public Property LevelID() As Integer
        Get
            Return mLevelID
        End Get
        Set(ByVal value As Integer)
            mLevelID = value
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
    ''' <summary>
    ''' When no plural is stored, the getter falls back to Name. SaveProjectType and
    ''' SaveDefaultLevel read this getter, so an empty plural is written back as the name.
    ''' </summary>
    Public Property NamePlurial() As String
        Get
            If mNamePlurial = "" Then
                Return mName
            Else
                Return mNamePlurial
            End If
        End Get
        Set(ByVal value As String)
            mNamePlurial = value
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
    Public Property DefaultLevel() As String
        Get
            Return mDefaultLevel
        End Get
        Set(ByVal value As String)
            mDefaultLevel = value
        End Set
    End Property
    Public Property PcTime() As Integer
        Get
            Return mPcTime
        End Get
        Set(ByVal value As Integer)
            mPcTime = value
        End Set
    End Property
    Public Property Auto() As Boolean
        Get
            Return mAuto
        End Get
        Set(ByVal value As Boolean)
            mAuto = value
        End Set
    End Property
    Public Property IconIndex() As Integer
        Get
            Return mIconIndex
        End Get
        Set(ByVal value As Integer)
            mIconIndex = value
        End Set
    End Property
    Public Property Prefix() As String
        Get
            Return mPrefix
        End Get
        Set(ByVal value As String)
            mPrefix = value
        End Set
    End Property
    ''' <summary>
    ''' The getter always returns 0 and the setter discards its value; the stored counter is read
    ''' and advanced only by GetNextJobNumber.
    ''' </summary>
    Public Property JobNumber() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property
    Public Property ProductionOrder() As Integer
        Get
            Return mProductionOrder
        End Get
        Set(ByVal value As Integer)
            mProductionOrder = value
        End Set
    End Property
    Public Property ProductionDeptID() As Integer
        Get
            Return mProductionDeptID
        End Get
        Set(ByVal value As Integer)
            mProductionDeptID = value
        End Set
    End Property
    ''' <summary>
    ''' Returns at most one object per LevelID from 0 up to the largest stored LevelID, taking the
    ''' first Level 0 row each query yields. A LevelID with no Level 0 row adds nothing, so the list
    ''' can be shorter than MaxID + 1. DefaultLevel, PcTime and Auto are not read and keep their
    ''' defaults.
    ''' </summary>
    Public Function GetList() As List(Of cProjectType)
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        Dim nList As New List(Of cProjectType)
        Dim dgr As New cDataGrid
        Dim FieldList As New List(Of String)
        Dim Level As Integer = 0
        Dim Obj As cProjectType = Nothing
        FieldList.Add("ID")
        FieldList.Add("LevelID")
        FieldList.Add("Name")
        FieldList.Add("NamePlurial")
        FieldList.Add("Level")
        FieldList.Add("DefaultLevel")
        FieldList.Add("PcTime")
        FieldList.Add("Auto")
        FieldList.Add("IconIndex")
        FieldList.Add("Prefix")
        FieldList.Add("ProductionOrder")
        FieldList.Add("ProductionDeptID")
        cSQL.AutoConnect()
        ' Upper bound for the loop; LevelID values are assumed to run upward from 0.
        Dim MaxID As Integer = cSQL.GetMaxField("cProjectType", "LevelID")

        While True
            ' The query for the current Level runs before the bound check, so when MaxID is 3 the
            ' loop issues five queries and uses the first four.
            dgr = cSQL.SelectData("cProjectType", FieldList, "WHERE LevelID=" & Level.ToString & " AND Level=0", False)
            If Level > MaxID Then Exit While
            For Each dr As cDataRow In dgr.GridOfData
                Obj = New cProjectType()
                Obj.ID = dr.GetData("ID").Value
                Obj.LevelID = dr.GetData("LevelID").Value
                Obj.Name = dr.GetData("Name").Value
                Obj.Level = dr.GetData("Level").Value
                Obj.IconIndex = dr.GetData("IconIndex").Value
                Obj.NamePlurial = dr.GetData("NamePlurial").Value
                Obj.Prefix = dr.GetData("Prefix").Value
                Obj.ProductionOrder = dr.GetData("ProductionOrder").Value
                Obj.ProductionDeptID = dr.GetData("ProductionDeptID").Value
                nList.Add(Obj)
                ' Only the first returned row for this LevelID is kept.
                Exit For
            Next

            Level += 1
        End While

        Return nList
    End Function
    ''' <summary>
    ''' Returns one object per distinct Level in the hierarchy, built from the first row returned
    ''' for that Level. For example, rows at Levels 0, 0, 1, 2, 2 give three objects. DefaultLevel,
    ''' PcTime and Auto are not read.
    ''' </summary>
    Public Function GetLevels(ByVal LevelID As Integer) As List(Of cProjectType)
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        Dim nList As New List(Of cProjectType)
        Dim dgr As New cDataGrid
        Dim FieldList As New List(Of String)
        Dim Level As Integer = 0
        Dim Obj As cProjectType
        ' Starts at -1 so that the first row, normally Level 0, is always added.
        Dim LastLevel As Integer = -1
        FieldList.Add("ID")
        FieldList.Add("LevelID")
        FieldList.Add("Name")
        FieldList.Add("Level")
        FieldList.Add("DefaultLevel")
        FieldList.Add("PcTime")
        FieldList.Add("Auto")
        FieldList.Add("IconIndex")
        FieldList.Add("NamePlurial")
        FieldList.Add("Prefix")
        FieldList.Add("ProductionOrder")
        FieldList.Add("ProductionDeptID")
        cSQL.AutoConnect()

        ' Sorting by Level is what makes the duplicate check below work, because rows of equal
        ' Level arrive next to each other.
        dgr = cSQL.SelectData("cProjectType", FieldList, "WHERE LevelID=" & LevelID.ToString & " ORDER BY Level ASC", False)

        For Each dr As cDataRow In dgr.GridOfData
            Obj = New cProjectType()
            Obj.ID = dr.GetData("ID").Value
            Obj.LevelID = dr.GetData("LevelID").Value
            Obj.Name = dr.GetData("Name").Value
            Obj.Level = dr.GetData("Level").Value
            Obj.IconIndex = dr.GetData("IconIndex").Value
            Obj.NamePlurial = dr.GetData("NamePlurial").Value
            Obj.Prefix = dr.GetData("Prefix").Value
            Obj.ProductionOrder = dr.GetData("ProductionOrder").Value
            Obj.ProductionDeptID = dr.GetData("ProductionDeptID").Value
            ' A row is kept only when its Level differs from the previous row's, so each depth
            ' appears once.
            If LastLevel <> Obj.Level Then
                nList.Add(Obj)
            End If
            LastLevel = Obj.Level
        Next

        Return nList
    End Function
    ''' <summary>
    ''' Runs the full GetLevels query and counts the distinct Levels it finds.
    ''' </summary>
    Public Function GetLevelCount(ByVal LevelID As Integer) As Integer

        Return GetLevels(LevelID).Count
    End Function
    ''' <summary>
    ''' Unlike the other readers, this one fills every field, including DefaultLevel, PcTime and
    ''' Auto.
    ''' </summary>
    Public Function GetDefaultLevels(ByVal LevelID As Integer, ByVal Level As Integer) As List(Of cProjectType)
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        Dim nList As New List(Of cProjectType)
        Dim dgr As New cDataGrid
        Dim FieldList As New List(Of String)
        Dim Level1 As Integer = 0
        Dim Obj As cProjectType
        FieldList.Add("ID")
        FieldList.Add("LevelID")
        FieldList.Add("Name")
        FieldList.Add("Level")
        FieldList.Add("DefaultLevel")
        FieldList.Add("PcTime")
        FieldList.Add("Auto")
        FieldList.Add("IconIndex")
        FieldList.Add("NamePlurial")
        FieldList.Add("Prefix")
        FieldList.Add("ProductionOrder")
        FieldList.Add("ProductionDeptID")
        cSQL.AutoConnect()

        ' Passing -1 for both arguments returns every row of the table, unfiltered and unsorted.
        ' Any other pair returns the rows at that depth, ordered by ProductionOrder.
        If LevelID = -1 And Level = -1 Then
            dgr = cSQL.SelectData("cProjectType", FieldList, "", False)
        Else
            dgr = cSQL.SelectData("cProjectType", FieldList, "WHERE LevelID=" & LevelID.ToString & " AND Level=" & Level.ToString & " ORDER BY ProductionOrder ASC", False)
        End If
        For Each dr As cDataRow In dgr.GridOfData
            Obj = New cProjectType()
            Obj.ID = dr.GetData("ID").Value
            Obj.LevelID = dr.GetData("LevelID").Value
            Obj.Name = dr.GetData("Name").Value
            Obj.Level = dr.GetData("Level").Value
            Obj.DefaultLevel = dr.GetData("DefaultLevel").Value
            Obj.PcTime = dr.GetData("PcTime").Value
            Obj.Auto = dr.GetData("Auto").Value
            Obj.IconIndex = dr.GetData("IconIndex").Value
            Obj.NamePlurial = dr.GetData("NamePlurial").Value
            Obj.Prefix = dr.GetData("Prefix").Value
            Obj.ProductionOrder = dr.GetData("ProductionOrder").Value
            Obj.ProductionDeptID = dr.GetData("ProductionDeptID").Value
            nList.Add(Obj)
        Next

        Return nList
    End Function
    ''' <summary>
    ''' An ID of 0 or more updates the row with that ID, and a negative ID inserts a new row. The ID
    ''' column itself is never written.
    ''' </summary>
    Public Sub SaveProjectType(ByVal ProjectType As cProjectType)
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        Dim FieldList As New List(Of FieldValue)
        FieldList.Add(New FieldValue("LevelID", FieldValue.FieldTYPEOF.INT1, ProjectType.LevelID))
        ' Name and DefaultLevel are given a length of 20; the other text fields are given none.
        FieldList.Add(New FieldValue("Name", FieldValue.FieldTYPEOF.VARCHAR, ProjectType.Name, 20))
        FieldList.Add(New FieldValue("Level", FieldValue.FieldTYPEOF.INT1, ProjectType.Level))
        FieldList.Add(New FieldValue("DefaultLevel", FieldValue.FieldTYPEOF.VARCHAR, ProjectType.DefaultLevel, 20))
        FieldList.Add(New FieldValue("PcTime", FieldValue.FieldTYPEOF.INT1, ProjectType.PcTime))
        FieldList.Add(New FieldValue("Auto", FieldValue.FieldTYPEOF.BOOL, ProjectType.Auto))
        FieldList.Add(New FieldValue("IconIndex", FieldValue.FieldTYPEOF.INT1, ProjectType.IconIndex))
        FieldList.Add(New FieldValue("NamePlurial", FieldValue.FieldTYPEOF.VARCHAR, ProjectType.NamePlurial))
        FieldList.Add(New FieldValue("Prefix", FieldValue.FieldTYPEOF.VARCHAR, ProjectType.Prefix))
        FieldList.Add(New FieldValue("ProductionOrder", FieldValue.FieldTYPEOF.INT1, ProjectType.ProductionOrder))
        FieldList.Add(New FieldValue("ProductionDeptID", FieldValue.FieldTYPEOF.INT1, ProjectType.ProductionDeptID))
        cSQL.AutoConnect()
        If ProjectType.ID >= 0 Then
            cSQL.Update("cProjectType", FieldList, New FieldValue("ID", FieldValue.FieldTYPEOF.INT1, ProjectType.ID))
        Else
            cSQL.Insert("cProjectType", FieldList)

        End If
    End Sub
    ''' <summary>
    ''' Writes one row that takes LevelID, Name and Level from the parent and every other column
    ''' from the child, with the child's Name stored as DefaultLevel. The child's ID picks the row
    ''' to update, or a negative ID inserts one. The LevelID and Level arguments are not read.
    ''' </summary>
    Public Sub SaveDefaultLevel(ByVal LevelID As Integer, ByVal Level As Integer, ByVal ParentProjectType As cProjectType, ByVal ChildProjectType As cProjectType)
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        Dim FieldList As New List(Of FieldValue)
        FieldList.Add(New FieldValue("LevelID", FieldValue.FieldTYPEOF.INT1, ParentProjectType.LevelID))
        FieldList.Add(New FieldValue("Name", FieldValue.FieldTYPEOF.VARCHAR, ParentProjectType.Name, 20))
        FieldList.Add(New FieldValue("Level", FieldValue.FieldTYPEOF.INT1, ParentProjectType.Level))
        FieldList.Add(New FieldValue("DefaultLevel", FieldValue.FieldTYPEOF.VARCHAR, ChildProjectType.Name, 20))
        FieldList.Add(New FieldValue("PcTime", FieldValue.FieldTYPEOF.INT1, ChildProjectType.PcTime))
        ' Auto is tagged as INT1 here, while SaveProjectType tags it as BOOL.
        FieldList.Add(New FieldValue("Auto", FieldValue.FieldTYPEOF.INT1, ChildProjectType.Auto))
        FieldList.Add(New FieldValue("IconIndex", FieldValue.FieldTYPEOF.INT1, ChildProjectType.IconIndex))
        FieldList.Add(New FieldValue("NamePlurial", FieldValue.FieldTYPEOF.VARCHAR, ChildProjectType.NamePlurial))
        FieldList.Add(New FieldValue("Prefix", FieldValue.FieldTYPEOF.VARCHAR, ChildProjectType.Prefix))
        FieldList.Add(New FieldValue("ProductionOrder", FieldValue.FieldTYPEOF.INT1, ChildProjectType.ProductionOrder))
        FieldList.Add(New FieldValue("ProductionDeptID", FieldValue.FieldTYPEOF.INT1, ChildProjectType.ProductionDeptID))
        cSQL.AutoConnect()
        If ChildProjectType.ID >= 0 Then
            cSQL.Update("cProjectType", FieldList, New FieldValue("ID", FieldValue.FieldTYPEOF.INT1, ChildProjectType.ID))
        Else
            cSQL.Insert("cProjectType", FieldList)

        End If
    End Sub
    ''' <summary>
    ''' Counts the rows that share this object's LevelID and Level. When fewer than two exist, the
    ''' row is kept and only its DefaultLevel is cleared, so that depth keeps its row and its name.
    ''' Otherwise the row with this ID is deleted.
    ''' </summary>
    Public Sub DeleteDefaultLevel(ByVal ProjectType As cProjectType)
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        Dim dgr As New cDataGrid
        cSQL.AutoConnect()
        ' Passing Nothing as the field list is used here only to count the matching rows.
        dgr = cSQL.SelectData("cProjectType", Nothing, "WHERE LevelID=" & ProjectType.LevelID.ToString & " and Level=" & ProjectType.Level.ToString, False)
        If dgr.GridOfData.Count < 2 Then
            cSQL.UpdateField("cProjectType", New FieldValue("DefaultLevel", FieldValue.FieldTYPEOF.VARCHAR, ""), New FieldValue("ID", FieldValue.FieldTYPEOF.INT1, ProjectType.ID))
        Else
            cSQL.Delete("cProjectType", ProjectType.ID)
        End If
    End Sub
    ''' <summary>
    ''' A negative ID marks an unsaved object, so the method returns without deleting anything. The
    ''' connection is still opened first.
    ''' </summary>
    Public Sub DeleteProjectType(ByVal ID As Integer)
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        cSQL.AutoConnect()
        If ID < 0 Then
            Exit Sub
        End If
        cSQL.Delete("cProjectType", ID)
    End Sub
    ''' <summary>
    ''' Deletes every row at this depth of the hierarchy, whatever its DefaultLevel.
    ''' </summary>
    Public Sub DeleteLevel(ByVal LevelID As Integer, ByVal Level As Integer)
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        cSQL.AutoConnect()
        cSQL.Delete("cProjectType", "WHERE LevelID=" & LevelID.ToString & " AND Level=" & Level.ToString)
    End Sub
    ''' <summary>
    ''' Returns the largest LevelID in the table. GetList uses the same maximum as its loop bound.
    ''' </summary>
    Public Function GetLastLevelID() As Integer
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        cSQL.AutoConnect()
        Return cSQL.GetMaxField("cProjectType", "LevelID")
    End Function
    ''' <summary>
    ''' Level 0 has no parent, so it returns an empty string without querying.
    ''' </summary>
    Public Function GetParentLevelName(ByVal LevelID As Integer, ByVal Level As Integer) As String
        If Level = 0 Then Return ""
        Return GetLevelName(LevelID, Level - 1)
    End Function
    ''' <summary>
    ''' No upper bound is checked, so what comes back past the deepest Level is whatever
    ''' SelectDataObject leaves in the FieldValue.
    ''' </summary>
    Public Function GetChildLevelName(ByVal LevelID As Integer, ByVal Level As Integer) As String
        Return GetLevelName(LevelID, Level + 1)
    End Function
    ''' <summary>
    ''' SelectDataObject fills the Value of the passed FieldValue from the Name column of the
    ''' matching row. When several rows share the pair, which one's Name is returned depends on the
    ''' helper.
    ''' </summary>
    Public Function GetLevelName(ByVal LevelID As Integer, ByVal Level As Integer) As String
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        Dim LevelNameOb As New FieldValue("Name", FieldValue.FieldTYPEOF.VARCHAR, "")
        cSQL.AutoConnect()
        cSQL.SelectDataObject("cProjectType", LevelNameOb,
                              "WHERE LevelID=" & LevelID.ToString & " and Level=" & Level.ToString)
        Return LevelNameOb.Value
    End Function
    ''' <summary>
    ''' The 31 icons are added in order, so an IconIndex of 0 shows Icon1 and 30 shows Icon31.
    ''' </summary>
    Public Function GetImageList() As ImageList
        If mImageList Is Nothing Then
            mImageList = New ImageList()
            mImageList.Images.Add(My.Resources.resImgProject.Icon1)
            mImageList.Images.Add(My.Resources.resImgProject.Icon2)
            mImageList.Images.Add(My.Resources.resImgProject.Icon3)
            mImageList.Images.Add(My.Resources.resImgProject.Icon4)
            mImageList.Images.Add(My.Resources.resImgProject.Icon5)
            mImageList.Images.Add(My.Resources.resImgProject.Icon6)
            mImageList.Images.Add(My.Resources.resImgProject.Icon7)
            mImageList.Images.Add(My.Resources.resImgProject.Icon8)
            mImageList.Images.Add(My.Resources.resImgProject.Icon9)
            mImageList.Images.Add(My.Resources.resImgProject.Icon10)
            mImageList.Images.Add(My.Resources.resImgProject.Icon11)
            mImageList.Images.Add(My.Resources.resImgProject.Icon12)
            mImageList.Images.Add(My.Resources.resImgProject.Icon13)
            mImageList.Images.Add(My.Resources.resImgProject.Icon14)
            mImageList.Images.Add(My.Resources.resImgProject.Icon15)
            mImageList.Images.Add(My.Resources.resImgProject.Icon16)
            mImageList.Images.Add(My.Resources.resImgProject.Icon17)
            mImageList.Images.Add(My.Resources.resImgProject.Icon18)
            mImageList.Images.Add(My.Resources.resImgProject.Icon19)
            mImageList.Images.Add(My.Resources.resImgProject.Icon20)
            mImageList.Images.Add(My.Resources.resImgProject.Icon21)
            mImageList.Images.Add(My.Resources.resImgProject.Icon22)
            mImageList.Images.Add(My.Resources.resImgProject.Icon23)
            mImageList.Images.Add(My.Resources.resImgProject.Icon24)
            mImageList.Images.Add(My.Resources.resImgProject.Icon25)
            mImageList.Images.Add(My.Resources.resImgProject.Icon26)
            mImageList.Images.Add(My.Resources.resImgProject.Icon27)
            mImageList.Images.Add(My.Resources.resImgProject.Icon28)
            mImageList.Images.Add(My.Resources.resImgProject.Icon29)
            mImageList.Images.Add(My.Resources.resImgProject.Icon30)
            mImageList.Images.Add(My.Resources.resImgProject.Icon31)
        End If
        Return mImageList
    End Function
    ''' <summary>
    ''' Sets the prefix only on the Level 0 row whose DefaultLevel is empty, the same row that
    ''' GetNextJobNumber reads. Single quotes are doubled so the text stays inside its SQL literal.
    ''' A failure is shown in a message box and not passed to the caller.
    ''' </summary>
    Public Sub SavePrefix(ByVal LevelID As Integer, ByVal Prefix As String)
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        cSQL.AutoConnect()
        Try
            cSQL.ExecuteCommand("UPDATE cProjectType SET Prefix='" & Replace(Prefix, "'", "''") & "' WHERE LevelID=" & LevelID.ToString & " AND Level=0 AND DefaultLevel like ''")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Issues the next job number for a hierarchy and returns it as the prefix followed by the
    ''' number padded to four digits. For example, with Prefix P and a stored JobNumber of 41, the
    ''' row is set to 42 and P0042 is returned. Numbers above 9999 keep all their digits, because
    ''' PadLeft only adds zeros.
    ''' </summary>
    Public Function GetNextJobNumber(ByVal LevelID As Integer) As String
        Dim cSQL As New cSQL(cSQL.ServerType.SQLSERVER_2005)
        Dim JobNumberOb As New FieldValue("JobNumber", FieldValue.FieldTYPEOF.INT1, 0)
        Dim PrefixOb As New FieldValue("Prefix", FieldValue.FieldTYPEOF.VARCHAR, 0)
        cSQL.AutoConnect()
        ' JobNumber and Prefix are read in two separate queries against the same Level 0 row.
        cSQL.SelectDataObject("cProjectType", JobNumberOb, "WHERE LevelID=" & LevelID.ToString & " and Level=0 and DefaultLevel like ''")
        cSQL.SelectDataObject("cProjectType", PrefixOb, "WHERE LevelID=" & LevelID.ToString & " and Level=0 and DefaultLevel like ''")
        ' A missing or NULL counter is treated as 0, so the first number issued is 1.
        If JobNumberOb.Value Is Nothing Then JobNumberOb.Value = 0
        ' When the counter is 0, the update does not include the value just read in its filter, so
        ' its result is not checked.
        If JobNumberOb.Value = 0 Then
            cSQL.ExecuteCommand("UPDATE cProjectType SET JobNumber=" & (JobNumberOb.Value + 1).ToString & " WHERE LevelID=" & LevelID.ToString & " AND Level=0 AND DefaultLevel like ''")
        Else
            ' Once a number has been issued, the row is also matched on the value just read. If
            ' JobNumber has moved on since the read, nothing matches and the number is read again.
            If cSQL.ExecuteCommand("UPDATE cProjectType SET JobNumber=" & (JobNumberOb.Value + 1).ToString & " WHERE LevelID=" & LevelID.ToString & " AND Level=0 AND JobNumber=" & JobNumberOb.Value.ToString) = 0 Then Return GetNextJobNumber(LevelID)
        End If
        ' JobNumberOb.Value still holds the value read before the update, so adding 1 gives the
        ' number just stored.
        Return PrefixOb.Value & (JobNumberOb.Value + 1).ToString.PadLeft(4, "0")
    End Function
End Class
