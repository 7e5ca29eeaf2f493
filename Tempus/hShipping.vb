' Holds one shipping destination from the hShipping table and follows the same load and save
' pattern as the customer record, but without a country field and without printing.
' LoadShippingInfo fills the private fields from the row with a given ID. SaveShippingInfo writes
' them back, inserting when the ID is not positive and updating otherwise. GetList returns
' name-only instances already ordered by the database query.
Imports Elrovo.DLL
Public Class hShipping

    ''' <summary>
    ''' Row key; zero or a negative value marks an unsaved record and makes SaveShippingInfo insert.
    ''' </summary>
    Private m_Info_ID As Integer
    Public Property ID() As Integer
        Get
            Return Me.m_Info_ID
        End Get
        Set(ByVal value As Integer)
            Me.m_Info_ID = value
        End Set
    End Property
    Private mInfo_Name As String

    Public Property Info_Name() As String
        Get
            Return Me.mInfo_Name
        End Get
        Set(ByVal value As String)
            Me.mInfo_Name = value
        End Set
    End Property

    Private mInfo_Address As String

    Public Property Info_Address() As String
        Get
            Return Me.mInfo_Address
        End Get
        Set(ByVal value As String)
            Me.mInfo_Address = value
        End Set
    End Property

    Private mInfo_Town As String

    Public Property Info_Town() As String
        Get
            Return Me.mInfo_Town
        End Get
        Set(ByVal value As String)
            Me.mInfo_Town = value
        End Set
    End Property

    Private mInfo_State As String

    Public Property Info_State() As String
        Get
            Return Me.mInfo_State
        End Get
        Set(ByVal value As String)
            Me.mInfo_State = value
        End Set
    End Property

    Private mInfo_Zip As String

    Public Property Info_Zip() As String
        Get
            Return Me.mInfo_Zip
        End Get
        Set(ByVal value As String)
            Me.mInfo_Zip = value
        End Set
    End Property

    Private mInfo_Phone As String

    Public Property Info_Phone() As String
        Get
            Return Me.mInfo_Phone
        End Get
        Set(ByVal value As String)
            Me.mInfo_Phone = value
        End Set
    End Property
    Private mInfo_Ext As String

    Public Property Info_Ext() As String
        Get
            Return Me.mInfo_Ext
        End Get
        Set(ByVal value As String)
            Me.mInfo_Ext = value
        End Set
    End Property
    Private mInfo_Fax As String

    Public Property Info_Fax() As String
        Get
            Return Me.mInfo_Fax
        End Get
        Set(ByVal value As String)
            Me.mInfo_Fax = value
        End Set
    End Property
    Private mInfo_Email As String

    Public Property Info_Email() As String
        Get
            Return Me.mInfo_Email
        End Get
        Set(ByVal value As String)
            Me.mInfo_Email = value
        End Set
    End Property
    Private mInfo_Contact As String

    Public Property Info_Contact() As String
        Get
            Return Me.mInfo_Contact
        End Get
        Set(ByVal value As String)
            Me.mInfo_Contact = value
        End Set
    End Property
    ''' <summary>
    ''' Reads the first row matching the ID into all eleven fields. Any exception during the query
    ''' or the column reads is caught and ignored, leaving the fields not yet assigned at their
    ''' earlier values.
    ''' </summary>
    Public Sub LoadShippingInfo(ByVal ID As Integer)
        Dim Sql As New cSQL
        Dim Gr As New cDataGrid
        Dim Ro As cDataRow
        Try
            Sql.AutoConnect()

            Gr = Sql.SelectData("hShipping",, "WHERE ID=" & ID.ToString)

            Ro = New cDataRow
            Ro = Gr.GetRow(0)
            Me.m_Info_ID = Ro.GetData("ID").Value
            Me.mInfo_Name = Ro.GetData("Info_Name").Value
            Me.mInfo_Address = Ro.GetData("Info_Address").Value
            Me.mInfo_Town = Ro.GetData("Info_Town").Value
            Me.mInfo_State = Ro.GetData("Info_State").Value
            Me.mInfo_Zip = Ro.GetData("Info_Zip").Value

            Me.mInfo_Phone = Ro.GetData("Info_Phone").Value
            Me.mInfo_Ext = Ro.GetData("Info_Ext").Value

            Me.mInfo_Fax = Ro.GetData("Info_Fax").Value
            Me.mInfo_Email = Ro.GetData("Info_Email").Value
            Me.mInfo_Contact = Ro.GetData("Info_Contact").Value

        Catch Ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Returns the stored ID. As with the customer record, m_Info_ID is not updated after an
    ''' insert, so the caller must keep the returned value.
    ''' </summary>
    Public Function SaveShippingInfo() As Integer
        Dim Sql As New cSQL

        Dim D As New List(Of FieldValue)
        D.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.Numeric, Me.m_Info_ID))
        D.Add(New FieldValue("Info_Name", FieldValue.FieldTYPEOF.Character, Me.mInfo_Name))
        D.Add(New FieldValue("Info_Address", FieldValue.FieldTYPEOF.Character, Me.mInfo_Address))
        D.Add(New FieldValue("Info_Town", FieldValue.FieldTYPEOF.Character, Me.mInfo_Town))
        D.Add(New FieldValue("Info_State", FieldValue.FieldTYPEOF.Character, Me.mInfo_State))
        D.Add(New FieldValue("Info_Zip", FieldValue.FieldTYPEOF.Character, Me.mInfo_Zip))
        D.Add(New FieldValue("Info_Phone", FieldValue.FieldTYPEOF.Character, Me.mInfo_Phone))
        D.Add(New FieldValue("Info_Ext", FieldValue.FieldTYPEOF.Character, Me.mInfo_Ext))
        D.Add(New FieldValue("Info_Fax", FieldValue.FieldTYPEOF.Character, Me.mInfo_Fax))
        D.Add(New FieldValue("Info_Email", FieldValue.FieldTYPEOF.Character, Me.mInfo_Email))
        D.Add(New FieldValue("Info_Contact", FieldValue.FieldTYPEOF.Character, Me.mInfo_Contact))

        Sql.AutoConnect()

        If Me.m_Info_ID <= 0 Then
            Sql.Insert("hShipping", D)

            Dim LastID As Integer = Sql.GetLastID("hShipping")

            ' When GetLastID yields 0, the ID is taken from the highest existing ID instead: rows
            ' are fetched in descending ID order and the first one is read, so IDs 3, 7 and 12
            ' give 12. This relies on the newly inserted row having the largest ID.
            If LastID = 0 Then
                Dim LastGr As cDataGrid = Sql.SelectData("hShipping", , "ORDER BY ID DESC")

                LastID = LastGr.GetRow(0).GetData("ID").Value
            End If

            Return LastID
        Else
            ' The trailing FieldValue is the match key, so only the row with this ID is changed.
            Sql.Update("hShipping", D, New FieldValue("ID", FieldValue.FieldTYPEOF.Numeric, Me.m_Info_ID))
            Return Me.m_Info_ID
        End If

    End Function
    ''' <summary>
    ''' Unlike the customer list, ordering comes from the SQL ORDER BY clause, so the sequence
    ''' follows the database's collation rather than String.CompareTo. Empty names are excluded, and
    ''' each item holds only ID and Info_Name.
    ''' </summary>
    Public Function GetList() As List(Of hShipping)
        Dim Sql As New cSQL
        Dim r As New List(Of hShipping)
        Dim Gr As New cDataGrid
        Dim Cols As New List(Of String)
        Dim i As Integer = 0

        Dim Ship As hShipping

        Cols.Add("ID")
        Cols.Add("Info_Name")
        Sql.AutoConnect()

        Gr = Sql.SelectData("hShipping", Cols, "WHERE Info_Name NOT LIKE '' ORDER BY Info_Name ASC", False)

        For Each r1 As cDataRow In Gr.GridOfData
            Ship = New hShipping
            Ship.ID = r1.GetData("ID").Value
            Ship.Info_Name = r1.GetData("Info_Name").Value
            r.Add(Ship)
        Next

        Return r
    End Function
End Class
