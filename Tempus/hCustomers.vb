' Holds one customer record from the hCustomers table, loads and saves it through the cSQL helper
' from Elrovo.DLL, lists customers by name, and prints a landscape shipping label.
' LoadCustomerInfo fills the private fields from a table row. SaveCustomerInfo writes those same
' fields back, inserting when the ID is not positive and updating otherwise. GetList builds
' lightweight instances holding only ID and name, sorted by CompareByInfoName. PrintShippingLabel
' takes the sender block from cSettings and the recipient block from this instance's fields, so
' the record should be loaded or filled before printing.
Imports Elrovo.DLL
Public Class hCustomers
    ''' <summary>
    ''' Row key; zero or a negative value means the record has not been stored yet, which
    ''' SaveCustomerInfo uses to choose insert over update.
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

    Private mInfo_Country As String

    Public Property Info_Country() As String
        Get
            Return Me.mInfo_Country
        End Get
        Set(ByVal value As String)
            Me.mInfo_Country = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the fields with the row whose ID matches; because ID is an Integer, the
    ''' concatenated filter holds only digits. If the query, the row lookup or any column read
    ''' throws, the exception is caught and ignored, and the fields not yet assigned keep their
    ''' earlier values.
    ''' </summary>
    Public Sub LoadCustomerInfo(ByVal ID As Integer)
        Dim Sql As New cSQL
        Dim Gr As New cDataGrid
        Dim Ro As cDataRow
        Try
            Sql.AutoConnect()

            Gr = Sql.SelectData("hCustomers",, "WHERE ID=" & ID.ToString)

            Ro = New cDataRow
            ' Only the first returned row is read, since ID is expected to match a single record.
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

            Me.mInfo_Country = Ro.GetData("Info_Country").Value
        Catch Ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Sends all twelve columns, ID included, as FieldValue entries and returns the row's ID. For a
    ''' new record (ID of zero or less), the returned value comes from GetLastID after the insert.
    ''' m_Info_ID itself is left unchanged, so the caller must assign the result to ID before saving
    ''' the same object again, or another insert follows.
    ''' </summary>
    Public Function SaveCustomerInfo() As Integer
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
        D.Add(New FieldValue("Info_Country", FieldValue.FieldTYPEOF.Character, Me.mInfo_Country))

        Sql.AutoConnect()

        If Me.m_Info_ID <= 0 Then
            Sql.Insert("hCustomers", D)
            Return Sql.GetLastID("hCustomers")
        Else
            ' The last argument is the key the update matches on, so only the row with this ID
            ' changes.
            Sql.Update("hCustomers", D, New FieldValue("ID", FieldValue.FieldTYPEOF.Numeric, Me.m_Info_ID))
            Return Me.m_Info_ID
        End If

    End Function

    ''' <summary>
    ''' Returns a new list and leaves this instance untouched; each item carries only ID and
    ''' Info_Name, and all other fields stay Nothing. Rows with an empty name are filtered out by
    ''' the NOT LIKE '' condition.
    ''' </summary>
    Public Function GetList() As List(Of hCustomers)
        Dim Sql As New cSQL
        Dim R As New List(Of hCustomers)
        Dim Gr As New cDataGrid
        Dim Cols As New List(Of String)
        Dim i As Integer = 0

        Dim Cust As hCustomers

        Cols.Add("ID")
        Cols.Add("Info_Name")
        Cols.Add("Info_Contact")
        Sql.AutoConnect()

        Gr = Sql.SelectData("hCustomers", Cols, "WHERE Info_Name NOT LIKE ''", False)

        For Each r1 As cDataRow In Gr.GridOfData
            Cust = New hCustomers
            Cust.ID = r1.GetData("ID").Value
            Cust.Info_Name = r1.GetData("Info_Name").Value
            R.Add(Cust)
        Next

        ' Sorted in memory by name through String.CompareTo, which orders by the current culture.
        R.Sort(AddressOf CompareByInfoName)

        Return R
    End Function

    ''' <summary>
    ''' Comparison delegate for List.Sort: the result is negative, zero or positive as x's name
    ''' sorts before, equal to or after y's.
    ''' </summary>
    Private Function CompareByInfoName(ByVal x As hCustomers, ByVal y As hCustomers) As Integer
        If x.Info_Name.CompareTo(y.Info_Name) <> 0 Then
            Return x.Info_Name.CompareTo(y.Info_Name)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Lays out a single landscape page with a boxed return address at top left and a larger
    ''' recipient block at right, preceded by a black bar with white diagonal lines. Passing
    ''' PrinterSettings skips the dialog; cancelling the dialog returns without printing anything. A
    ''' non-empty ContactAS adds an "A/S:" line and makes the recipient box 50 units taller.
    ''' </summary>
    Public Sub PrintShippingLabel(Optional ByVal ContactAS As String = "", Optional ByVal PrinterSettings As System.Drawing.Printing.PrinterSettings = Nothing)
        Dim P As New Elrovo.DLL.cPage

        If PrinterSettings Is Nothing Then
            Dim PrintDialog1 As New PrintDialog
            If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                PrinterSettings = Nothing
                Exit Sub
            End If
            PrinterSettings = New System.Drawing.Printing.PrinterSettings
            PrinterSettings = PrintDialog1.PrinterSettings
        End If

        Dim S As New cSettings
        S.LoadSettings()

        Dim R As New Elrovo.DLL.cDocumentToPrint(PrinterSettings)
        R.Landscape = True

        P.AddElementString(S.CompanyName, 50, 50, New Font("Arial", 20, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        P.AddElementString(S.Address, 50, 80, New Font("Arial", 20, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        P.AddElementString(S.Town & ", " & S.State, 50, 110, New Font("Arial", 20, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        P.AddElementString(S.Country & ",  " & S.Zip, 50, 140, New Font("Arial", 20, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)

        ' Box around the four return-address lines, which start at 50,50 inside its corner at
        ' 40,40.
        P.AddElementRectangle(1, 40, 40, 440, 170)

        Dim H As Int32
        ' Recipient box height: 212 fits the name, address, town and country lines, and the extra
        ' 50 makes room for the A/S line.
        If ContactAS = "" Then H = 212 Else H = 262

        P.AddElementRectangle(1, 350, 390, 18, H, True, Color.Black, Brushes.Black)
        ' Each of the 19 passes draws two white lines, one from the bar's top and one from its
        ' bottom, each ending 18 units to the right at the bar's mid-height, which cuts a chevron
        ' pattern into the black bar. With H = 212, both lines meet at y = 390 + 106 + 1 = 497.
        For i As Int32 = 350 To 368
            P.AddElementLine(Color.White, 2, i, 390, i + 18, 390 + (H / 2) + 1)
            P.AddElementLine(Color.White, 2, i, 390 + H, i + 18, (390 + (H / 2) + 1))
        Next
        P.AddElementString(Me.mInfo_Name, 370, 400, New Font("Arial", 30, FontStyle.Bold, GraphicsUnit.Point), Brushes.Black)
        Dim AdTop As Int32
        ' AdTop starts at 0, so the first line under the name sits at 400 + 50 = 450, and each
        ' later line adds 50. Without a contact, address, town and country land at 450, 500 and
        ' 550; with one, the A/S line takes 450 and the rest move to 500, 550 and 600.
        AdTop = AdTop + 50
        If ContactAS <> "" Then
            P.AddElementString("A/S: " & ContactAS, 370, 400 + AdTop, New Font("Arial Narrow", 30, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
            AdTop = AdTop + 50
        End If

        P.AddElementString(Me.mInfo_Address, 370, 400 + AdTop, New Font("Arial", 30, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        AdTop = AdTop + 50
        P.AddElementString(Me.mInfo_Town & ", " & Me.mInfo_State, 370, 400 + AdTop, New Font("Arial", 30, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)
        AdTop = AdTop + 50
        P.AddElementString(Me.mInfo_Country & "    " & Me.mInfo_Zip, 370, 400 + AdTop, New Font("Arial", 30, FontStyle.Regular, GraphicsUnit.Point), Brushes.Black)

        ' Outline starts one unit left of the bar so it encloses both bar and text, using the same
        ' height H.
        P.AddElementRectangle(1, 349, 390, 670, H)

        R.AddPage(P)

        R.Print()

    End Sub

End Class
