Imports Elrovo.DLL

''' <summary>
''' The company and business settings. They are kept in row 1 of the Settings table that frmAttach
''' creates: the settings screen's values by name in the Settings column, the logo in Logo and the
''' time of the last save in DateSet (the terminals reload when it changes).
''' </summary>
Public Class cSettings
    Private mCompanyName As String
    Private mAddress As String
    Private mTown As String
    Private mState As String
    Private mZip As String
    Private mCountry As String
    Private mPhone As String
    Private mFax As String
    Private mWebsite As String
    Private mCodeClient As String
    Private mCodeSecurity As String
    Private mOvertimeWeekHour As Integer
    Private mINfromSch As Boolean
    Private mOUTfromSch As Boolean
    Private mOverflowAutoOut As Boolean
    Private mRemLate As Integer
    Private mDateSet As Date

    Public Property CompanyName() As String
        Get
            Return mCompanyName
        End Get
        Set(ByVal value As String)
            mCompanyName = value
        End Set
    End Property
    Public Property Address() As String
        Get
            Return mAddress
        End Get
        Set(ByVal value As String)
            mAddress = value
        End Set
    End Property
    Public Property Town() As String
        Get
            Return mTown
        End Get
        Set(ByVal value As String)
            mTown = value
        End Set
    End Property
    Public Property State() As String
        Get
            Return mState
        End Get
        Set(ByVal value As String)
            mState = value
        End Set
    End Property
    Public Property Zip() As String
        Get
            Return mZip
        End Get
        Set(ByVal value As String)
            mZip = value
        End Set
    End Property
    Public Property Country() As String
        Get
            Return mCountry
        End Get
        Set(ByVal value As String)
            mCountry = value
        End Set
    End Property
    Public Property Phone() As String
        Get
            Return mPhone
        End Get
        Set(ByVal value As String)
            mPhone = value
        End Set
    End Property
    Public Property Fax() As String
        Get
            Return mFax
        End Get
        Set(ByVal value As String)
            mFax = value
        End Set
    End Property
    Public Property Website() As String
        Get
            Return mWebsite
        End Get
        Set(ByVal value As String)
            mWebsite = value
        End Set
    End Property
    Public Property CodeClient() As String
        Get
            Return mCodeClient
        End Get
        Set(ByVal value As String)
            mCodeClient = value
        End Set
    End Property
    Public Property CodeSecurity() As String
        Get
            Return mCodeSecurity
        End Get
        Set(ByVal value As String)
            mCodeSecurity = value
        End Set
    End Property
    Public Property OvertimeWeekHour() As Integer
        Get
            Return mOvertimeWeekHour
        End Get
        Set(ByVal value As Integer)
            mOvertimeWeekHour = value
        End Set
    End Property
    Public Property INfromSch() As Boolean
        Get
            Return mINfromSch
        End Get
        Set(ByVal value As Boolean)
            mINfromSch = value
        End Set
    End Property
    Public Property OUTfromSch() As Boolean
        Get
            Return mOUTfromSch
        End Get
        Set(ByVal value As Boolean)
            mOUTfromSch = value
        End Set
    End Property
    Public Property OverflowAutoOut() As Boolean
        Get
            Return mOverflowAutoOut
        End Get
        Set(ByVal value As Boolean)
            mOverflowAutoOut = value
        End Set
    End Property
    Public Property RemLate() As Integer
        Get
            Return mRemLate
        End Get
        Set(ByVal value As Integer)
            mRemLate = value
        End Set
    End Property
    Public Property DateSet() As Date
        Get
            Return mDateSet
        End Get
        Set(ByVal value As Date)
            mDateSet = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the settings from the Settings table and, when the settings screen is given, shows
    ''' them in its controls.
    ''' </summary>
    Public Sub LoadSettings(Optional ByVal SettingsControl As usrSettings = Nothing)
        Dim lSQL As New cSQL(cSQL.ServerType.SQLServer)
        Dim lFields As New List(Of String)
        Dim lRow As cDataRow
        Dim lXml As New cXml
        Dim lStored As Object = New List(Of String)
        Dim lValues As New Dictionary(Of String, String)

        lFields.Add("Settings")
        lFields.Add("DateSet")
        lSQL.AutoConnect()
        lRow = lSQL.SelectData("Settings", lFields, "WHERE ID=1").GetRow(0)

        ' frmAttach inserts row 1 with an empty Settings text, which leaves the defaults.
        If lRow.GetData("Settings").Value & "" <> "" Then
            ' lStored is declared as Object and looped over late-bound, so the stored text must
            ' deserialize to a sequence of strings of the form name=value, as SaveSettings writes
            ' it.
            lXml.Deserialize(lRow.GetData("Settings").Value, lStored)
            For Each lPair As String In lStored
                ' The split is at the first equals sign, so "txtZip=A=1" gives the key txtZip and
                ' the value "A=1". An entry with no equals sign makes IndexOf return -1, and
                ' Substring(0, -1) throws. When a name repeats, the later entry wins.
                lValues(lPair.Substring(0, lPair.IndexOf("="))) = lPair.Substring(lPair.IndexOf("=") + 1)
            Next
            ' When the Settings text is empty, this is skipped, so the properties keep their
            ' defaults (Nothing, 0 or False) and lValues stays empty for the screen below.
            ApplyValues(lValues)
        End If
        ' DateSet is read apart from the Settings text, and a value that is not a date leaves
        ' mDateSet unchanged.
        If IsDate(lRow.GetData("DateSet").Value) Then mDateSet = lRow.GetData("DateSet").Value

        If SettingsControl IsNot Nothing Then
            ' A control whose name has no stored value keeps what it shows. Check boxes and option
            ' buttons take CBool of the stored text, which SaveSettings writes as "True" or
            ' "False".
            For Each lControl As Object In ScreenControls(SettingsControl)
                If lValues.ContainsKey(lControl.Name) Then
                    If TypeOf lControl Is TextBox Then lControl.Text = lValues(lControl.Name) Else lControl.Checked = CBool(lValues(lControl.Name))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Takes the settings from the settings screen and writes them to row 1 of the Settings table
    ''' with a new DateSet. The logo is written by the screen itself.
    ''' </summary>
    Public Sub SaveSettings(ByVal SettingsControl As usrSettings)
        Dim lSQL As New cSQL(cSQL.ServerType.SQLServer)
        Dim lFields As New List(Of FieldValue)
        Dim lXml As New cXml
        Dim lStored As New List(Of String)
        Dim lValues As New Dictionary(Of String, String)

        ' Every control found on the screen is written, including empty boxes. The stored list
        ' follows the order reflection returns.
        For Each lControl As Object In ScreenControls(SettingsControl)
            ' Checked.ToString writes "True" or "False", the form that CBool in LoadSettings and
            ' ApplyValues reads back.
            If TypeOf lControl Is TextBox Then lValues(lControl.Name) = lControl.Text Else lValues(lControl.Name) = lControl.Checked.ToString
            lStored.Add(lControl.Name & "=" & lValues(lControl.Name))
        Next
        ' Applying the same values here makes this object match what is saved, without a reload.
        ApplyValues(lValues)
        ' The timestamp changes on every save, even when no value differs.
        mDateSet = Now

        lFields.Add(New FieldValue("Settings", FieldValue.FieldTYPEOF.StringType, lXml.Serialize(lStored), 4000))
        lFields.Add(New FieldValue("DateSet", FieldValue.FieldTYPEOF.DateType, mDateSet))
        lSQL.AutoConnect()
        ' Only the row with ID 1 is updated. The Logo column is not in lFields and stays as it is.
        lSQL.Update("Settings", lFields, New FieldValue("ID", FieldValue.FieldTYPEOF.IntegerType, 1))
    End Sub

    ''' <summary>
    ''' The settings are the screen's public boxes, check boxes and option buttons, kept by name.
    ''' </summary>
    Private Function ScreenControls(ByVal SettingsControl As usrSettings) As List(Of Control)
        Dim lControls As New List(Of Control)

        ' GetProperties with no arguments returns only public properties. The Is test needs the
        ' exact declared type, so a property declared as a subclass of TextBox, CheckBox or
        ' RadioButton is left out.
        For Each pInfo As Reflection.PropertyInfo In GetType(usrSettings).GetProperties()
            If pInfo.PropertyType Is GetType(TextBox) Or pInfo.PropertyType Is GetType(CheckBox) Or pInfo.PropertyType Is GetType(RadioButton) Then
                ' GetValue returns Object, which is added here without a cast. This relies on late
                ' binding, as do the .Name, .Text and .Checked calls on these controls elsewhere
                ' in the class.
                lControls.Add(pInfo.GetValue(SettingsControl, Nothing))
            End If
        Next
        Return lControls
    End Function

    ''' <summary>
    ''' The properties the program reads, from the screen's values by name.
    ''' </summary>
    Private Sub ApplyValues(ByVal Values As Dictionary(Of String, String))
        ' Names not listed here are still stored and shown on the screen, but they set no
        ' property.
        For Each lName As String In Values.Keys
            Select Case lName
                Case "txtCompanyName" : mCompanyName = Values(lName)
                Case "txtAddress" : mAddress = Values(lName)
                Case "txtTown" : mTown = Values(lName)
                Case "txtState" : mState = Values(lName)
                Case "txtZip" : mZip = Values(lName)
                Case "txtCountry" : mCountry = Values(lName)
                Case "txtPhone" : mPhone = Values(lName)
                Case "txtFax" : mFax = Values(lName)
                Case "txtWebSite" : mWebsite = Values(lName)
                Case "txtCodeClient" : mCodeClient = Values(lName)
                Case "txtSecurityCode" : mCodeSecurity = Values(lName)
                ' Val reads leading digits and gives 0 for text that is not a number. For example,
                ' "40h" gives 40 and "" gives 0. Its Double result is then converted to Integer.
                Case "txtOvertimeWeekHour" : mOvertimeWeekHour = Val(Values(lName))
                ' CBool accepts "True" and "False" as SaveSettings writes them. It throws on text
                ' it cannot convert.
                Case "chkINfromSch" : mINfromSch = CBool(Values(lName))
                Case "chkOUTfromSch" : mOUTfromSch = CBool(Values(lName))
                Case "chkOverflowAutoOut" : mOverflowAutoOut = CBool(Values(lName))
                ' RemLate is parsed the same way as OvertimeWeekHour, so a blank box stores 0.
                Case "txtRemLate" : mRemLate = Val(Values(lName))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' The logo saved in row 1 of the Settings table, or the built-in logo while none is saved.
    ''' </summary>
    Public Function GetLogo() As Image
        Dim lSQL As New cSQL(cSQL.ServerType.SQLServer)
        Dim lFields As New List(Of String)
        Dim lLogo As Object

        lFields.Add("Logo")
        lSQL.AutoConnect()
        ' Like LoadSettings, this reads the first row returned by the query on ID 1.
        lLogo = lSQL.SelectData("Settings", lFields, "WHERE ID=1").GetRow(0).GetData("Logo").Value
        ' Any value that is not an Image object falls back to the built-in logo. This includes an
        ' empty column.
        If TypeOf lLogo Is Image Then
            Return lLogo
        Else
            Return My.Resources.ResShared.imgLogoM
        End If
    End Function
End Class
