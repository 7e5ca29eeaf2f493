Imports Elrovo.DLL


Public Class cEmployee
    Inherits hTime

    ''' <summary>
    ''' Database key of the employee. Save reads it to choose between insert and update: -1 means
    ''' insert, 0 inserts only into an empty table, and any other value updates the row with that
    ''' ID.
    ''' </summary>
    Private mID As Integer
    ''' <summary>
    ''' Exposed through the Badge property, so Save and LoadEmployee use the column name Badge.
    ''' GetBadgeImageT prints this text under the barcode and also encodes it into the barcode.
    ''' </summary>
    Private mMatricule As String
    Private mDeptID As Integer
    Private mFirstName As String
    Private mLastName As String
    Private mAddressLine1 As String
    Private mAddressLine2 As String
    Private mCity As String
    Private mState As String
    Private mZipCode As String
    Private mPhoneNumber As String
    Private mFaxNumber As String
    Private mMobileNumber As String
    Private mEmergencyPhoneNumber As String
    Private mEmergencyContactName As String
    ''' <summary>
    ''' Stored as a String while the EmergencyContactTypeID property exposes an Integer. Each get
    ''' and set therefore goes through Visual Basic's implicit String/Integer conversion.
    ''' </summary>
    Private mEmergencyContactTypeID As String
    Private mEmail As String
    Private mNAS As String
    Private mDateOfBirth As Date
    Private mDateHired As Date
    Private mDateFired As Date
    Private mScheduleRulesID As Integer
    Private mRate As Double
    Private mFunction As String
    Private mCountry As String
    Private mActive As Boolean
    Private mFemale As Boolean
    ''' <summary>
    ''' Set only through the Photo property, which stores its own bitmap copy rather than the
    ''' caller's image.
    ''' </summary>
    Private mPhoto As Image
    Private mBankOff As Boolean
    Private mBankSysDefault As Boolean
    Private mBankDayMax As Integer
    Private mBankWeekMax As Integer
    Private mBankAsSchedule As Boolean
    Private mBankDayYN As Boolean
    Private mBankWeekYN As Boolean
    Private mRFID As String
    ''' <summary>
    ''' Connection object that ConnectSql replaces on each call. Save and LoadEmployees call
    ''' ConnectSql before touching it. Other methods here open their own local cSQL instead.
    ''' </summary>
    Private mSQL As cSQL
    ''' <summary>
    ''' IDs of the employees to draw on the next page. The print methods fill it before each Print
    ''' call, and GetBadgeImageT loops over it. A page holds at most nine entries because the 3x3
    ''' grid wraps at that count.
    ''' </summary>
    Private mBatchOf9Badges As New List(Of Integer)
    Private mPassword As String
    Private mHolidayYN As Boolean
    Private mHolidayHours As Integer
    Private mHolidayWkBnk As Boolean
    Private mHolidayPdBnk As Boolean
    Private mSISO As Boolean
    Private mSAE As Boolean
    Private mIIS As Boolean
    Private mAutoOff As Boolean
    Private mAutoSysDefault As Boolean
    Private mINfromSch As Boolean
    Private mOUTfromSch As Boolean
    Private mOverflowAutoOut As Boolean
    Private mRemLate As Integer
    Private mBreakMinutes As Integer
    ''' <summary>
    ''' Template image that every badge is drawn on. PrintBadge or SetBadgePicture set it. Its pixel
    ''' at (3,3) decides the colour scheme in GetBadgeImageT.
    ''' </summary>
    Private mBadgePicture As Bitmap
    Private mShowMenuOut As Boolean

#Region "Properties"
    ''' <summary>
    ''' Save builds its column list from the public properties of this class by reflection. Each
    ''' property name here must match a cEmployee column, and adding a public property adds a field
    ''' to every save.
    ''' </summary>
    Public Property ID() As Integer
        Get
            ID = mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property
    Public Property DeptID() As Integer
        Get
            DeptID = mDeptID
        End Get
        Set(ByVal value As Integer)
            mDeptID = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes mMatricule. The column and reflected property name is Badge, which is what
    ''' Save writes and LoadEmployee, GetNextBadge and the lookup functions read.
    ''' </summary>
    Public Property Badge() As String
        Get
            Badge = mMatricule
        End Get
        Set(ByVal value As String)
            mMatricule = value
        End Set
    End Property
    Public Property FirstName() As String
        Get
            FirstName = mFirstName
        End Get
        Set(ByVal value As String)
            mFirstName = value
        End Set
    End Property
    Public Property LastName() As String
        Get
            LastName = mLastName
        End Get
        Set(ByVal value As String)
            mLastName = value
        End Set
    End Property
    Public Property AddressLine1() As String
        Get
            AddressLine1 = mAddressLine1
        End Get
        Set(ByVal value As String)
            mAddressLine1 = value
        End Set
    End Property
    Public Property AddressLine2() As String
        Get
            AddressLine2 = mAddressLine2
        End Get
        Set(ByVal value As String)
            mAddressLine2 = value
        End Set
    End Property
    Public Property City() As String
        Get
            City = mCity
        End Get
        Set(ByVal value As String)
            mCity = value
        End Set
    End Property
    Public Property State() As String
        Get
            State = mState
        End Get
        Set(ByVal value As String)
            mState = value
        End Set
    End Property
    Public Property ZipCode() As String
        Get
            ZipCode = mZipCode
        End Get
        Set(ByVal value As String)
            mZipCode = value
        End Set
    End Property
    Public Property FaxNumber() As String
        Get
            FaxNumber = mFaxNumber
        End Get
        Set(ByVal value As String)
            mFaxNumber = value
        End Set
    End Property
    Public Property PhoneNumber() As String
        Get
            PhoneNumber = mPhoneNumber
        End Get
        Set(ByVal value As String)
            mPhoneNumber = value
        End Set
    End Property
    Public Property MobileNumber() As String
        Get
            MobileNumber = mMobileNumber
        End Get
        Set(ByVal value As String)
            mMobileNumber = value
        End Set
    End Property
    Public Property EmergencyPhoneNumber() As String
        Get
            EmergencyPhoneNumber = mEmergencyPhoneNumber
        End Get
        Set(ByVal value As String)
            mEmergencyPhoneNumber = value
        End Set
    End Property
    Public Property EmergencyContactName() As String
        Get
            EmergencyContactName = mEmergencyContactName
        End Get
        Set(ByVal value As String)
            mEmergencyContactName = value
        End Set
    End Property
    ''' <summary>
    ''' The Integer value passes through the String field mEmergencyContactTypeID. For example,
    ''' setting 3 stores "3", and reading converts "3" back to 3.
    ''' </summary>
    Public Property EmergencyContactTypeID() As Integer
        Get
            EmergencyContactTypeID = mEmergencyContactTypeID
        End Get
        Set(ByVal value As Integer)
            mEmergencyContactTypeID = value
        End Set
    End Property
    Public Property Email() As String
        Get
            Email = mEmail
        End Get
        Set(ByVal value As String)
            mEmail = value
        End Set
    End Property
    Public Property NAS() As String
        Get
            NAS = mNAS
        End Get
        Set(ByVal value As String)
            mNAS = value
        End Set
    End Property
    Public Property DOB() As Date
        Get
            DOB = mDateOfBirth
        End Get
        Set(ByVal value As Date)
            mDateOfBirth = value
        End Set
    End Property
    Public Property DateHired() As Date
        Get
            DateHired = mDateHired
        End Get
        Set(ByVal value As Date)
            mDateHired = value
        End Set
    End Property
    Public Property DateFired() As Date
        Get
            DateFired = mDateFired
        End Get
        Set(ByVal value As Date)
            mDateFired = value
        End Set
    End Property
    Public Property ScheduleRulesID() As Integer
        Get
            ScheduleRulesID = mScheduleRulesID
        End Get
        Set(ByVal value As Integer)
            mScheduleRulesID = value
        End Set
    End Property
    Public Property Rate() As Double
        Get
            Rate = mRate
        End Get
        Set(ByVal value As Double)
            mRate = value
        End Set
    End Property
    ''' <summary>
    ''' Backs mFunction, and the column is named Fonction. GetBadgeImageT draws this text under the
    ''' photo.
    ''' </summary>
    Public Property Fonction() As String
        Get
            Fonction = mFunction
        End Get
        Set(ByVal value As String)
            mFunction = value
        End Set
    End Property
    Public Property Country() As String
        Get
            Country = mCountry
        End Get
        Set(ByVal value As String)
            mCountry = value
        End Set
    End Property
    Public Property Active() As Boolean
        Get
            Active = mActive
        End Get
        Set(ByVal value As Boolean)
            mActive = value
        End Set
    End Property
    Public Property Female() As Boolean
        Get
            Female = mFemale
        End Get
        Set(ByVal value As Boolean)
            mFemale = value
        End Set
    End Property
    ''' <summary>
    ''' The setter never keeps a reference to the caller's image. Nothing clears the photo, and any
    ''' other image is copied into a new Bitmap of the same width and height.
    ''' </summary>
    Public Property Photo() As Image
        Get
            Photo = mPhoto
        End Get
        Set(ByVal value As Image)
            If value Is Nothing Then
                mPhoto = Nothing
            Else
                ' The new Bitmap is independent of value, so the caller may dispose its own image
                ' afterwards without affecting mPhoto.
                mPhoto = New Bitmap(value, value.Width, value.Height)
            End If
        End Set
    End Property
    Public Property BankOff() As Boolean
        Get
            BankOff = mBankOff
        End Get
        Set(ByVal value As Boolean)
            mBankOff = value
        End Set
    End Property
    Public Property BankSysDefault() As Boolean
        Get
            BankSysDefault = mBankSysDefault
        End Get
        Set(ByVal value As Boolean)
            mBankSysDefault = value
        End Set
    End Property
    Public Property BankDayMax() As Integer
        Get
            BankDayMax = mBankDayMax
        End Get
        Set(ByVal value As Integer)
            mBankDayMax = value
        End Set
    End Property
    Public Property BankWeekMax() As Integer
        Get
            BankWeekMax = mBankWeekMax
        End Get
        Set(ByVal value As Integer)
            mBankWeekMax = value
        End Set
    End Property
    Public Property BankAsSchedule() As Boolean
        Get
            BankAsSchedule = mBankAsSchedule
        End Get
        Set(ByVal value As Boolean)
            mBankAsSchedule = value
        End Set
    End Property
    Public Property BankDayYN() As Boolean
        Get
            BankDayYN = mBankDayYN
        End Get
        Set(ByVal value As Boolean)
            mBankDayYN = value
        End Set
    End Property
    Public Property BankWeekYN() As Boolean
        Get
            BankWeekYN = mBankWeekYN
        End Get
        Set(ByVal value As Boolean)
            mBankWeekYN = value
        End Set
    End Property
    Public Property Password() As String
        Get
            Password = mPassword
        End Get
        Set(ByVal value As String)
            mPassword = value
        End Set
    End Property


    Public Property RFID() As String
        Get
            RFID = mRFID
        End Get
        Set(ByVal value As String)
            mRFID = value
        End Set
    End Property
    Public Property HolidayYN() As Boolean
        Get
            HolidayYN = mHolidayYN
        End Get
        Set(ByVal value As Boolean)
            mHolidayYN = value
        End Set
    End Property
    Public Property HolidayHours() As Integer
        Get
            HolidayHours = mHolidayHours
        End Get
        Set(ByVal value As Integer)
            mHolidayHours = value
        End Set
    End Property
    Public Property HolidayWkBnk() As Boolean
        Get
            HolidayWkBnk = mHolidayWkBnk
        End Get
        Set(ByVal value As Boolean)
            mHolidayWkBnk = value
        End Set
    End Property
    Public Property HolidayPdBnk() As Boolean
        Get
            HolidayPdBnk = mHolidayPdBnk
        End Get
        Set(ByVal value As Boolean)
            mHolidayPdBnk = value
        End Set
    End Property
    Public Property SISO() As Boolean
        Get
            SISO = mSISO
        End Get
        Set(ByVal value As Boolean)
            mSISO = value
        End Set
    End Property
    Public Property SAE() As Boolean
        Get
            SAE = mSAE
        End Get
        Set(ByVal value As Boolean)
            mSAE = value
        End Set
    End Property
    Public Property IIS() As Boolean
        Get
            IIS = mIIS
        End Get
        Set(ByVal value As Boolean)
            mIIS = value
        End Set
    End Property
    Public Property AutoOFF() As Boolean
        Get
            AutoOFF = mAutoOff
        End Get
        Set(ByVal value As Boolean)
            mAutoOff = value
        End Set
    End Property
    Public Property AutoSysDefault() As Boolean
        Get
            AutoSysDefault = mAutoSysDefault
        End Get
        Set(ByVal value As Boolean)
            mAutoSysDefault = value
        End Set
    End Property
    Public Property INfromSch() As Boolean
        Get
            INfromSch = mINfromSch
        End Get
        Set(ByVal value As Boolean)
            mINfromSch = value
        End Set
    End Property
    Public Property OUTfromSch() As Boolean
        Get
            OUTfromSch = mOUTfromSch
        End Get
        Set(ByVal value As Boolean)
            mOUTfromSch = value
        End Set
    End Property
    Public Property OverflowAutoOut() As Boolean
        Get
            OverflowAutoOut = mOverflowAutoOut
        End Get
        Set(ByVal value As Boolean)
            mOverflowAutoOut = value
        End Set
    End Property
    Public Property RemLate() As Integer
        Get
            RemLate = mRemLate
        End Get
        Set(ByVal value As Integer)
            mRemLate = value
        End Set
    End Property
    Public Property BreakMinutes() As Integer
        Get
            BreakMinutes = mBreakMinutes
        End Get
        Set(ByVal value As Integer)
            mBreakMinutes = value
        End Set
    End Property
    Public Property ShowMenuOut() As Boolean
        Get
            ShowMenuOut = mShowMenuOut
        End Get
        Set(ByVal value As Boolean)
            mShowMenuOut = value
        End Set
    End Property

#End Region
#Region "Public"
    ''' <summary>
    ''' Forces the record key before saving this instance. For example, SaveEmployee(-1) makes Save
    ''' insert a new row, and SaveEmployee(12) updates row 12.
    ''' </summary>
    Public Sub SaveEmployee(ByVal ID As Integer)
        Me.ID = ID
        Save(Me)
    End Sub
    ''' <summary>
    ''' Writes an employee to the cEmployee table as a list of field/value pairs taken from its
    ''' public properties. Before any write it runs the certificate check. A non-empty refusal
    ''' message is thrown as an Exception, so nothing is written in that case.
    ''' </summary>
    Public Sub Save(ByVal Employee As cEmployee)
        Dim List As New List(Of FieldValue)
        Dim Info As FieldValue
        Dim TypeOf_ As FieldValue.FieldTYPEOF
        Dim CertificateMsg As String

        ' GetProperties returns the public properties of cEmployee, including public ones
        ' inherited from hTime. Each name is used as a column name.
        Dim mObjects() As Reflection.PropertyInfo = GetType(cEmployee).GetProperties
        Dim mTools As New cTools
        Dim Value As Object

        Dim Where As FieldValue

        'First Check if we are allowed to save or to Add a employee
        'And inform the user


        ConnectSql()
        ' Each property becomes a FieldValue with the type tag reported by cTools. The value comes
        ' from the passed Employee, not from Me.
        For Each SubObjects As Reflection.PropertyInfo In mObjects
            TypeOf_ = mTools.GetValueTypeOf(SubObjects)
            Value = mTools.GetValueOfProperty(Employee, SubObjects.Name)
            ' Properties whose value comes back as Nothing are left out of the list entirely. For
            ' example, a FirstName never assigned gives no FirstName field in the insert or
            ' update.
            If Value Is Nothing Then Continue For

            Info = New FieldValue(SubObjects.Name, TypeOf_, Value)
            List.Add(Info)
        Next

        ' The update condition matches the row whose ID equals the employee's ID.
        Where = New FieldValue
        Where.Field = "ID"
        Where.Value = Employee.ID


        ' Checked after the field list is built but before any write. An empty string means the
        ' save may proceed.
        CertificateMsg = Me.CertificateAllowed(Employee)



        If CertificateMsg <> "" Then
            Throw New Exception(CertificateMsg)
        End If
        ' Key -1 always inserts. Key 0 inserts when the table has no rows yet and otherwise
        ' updates the row with ID 0. Any other key, for example 57, updates row 57.
        If Employee.ID = -1 Then
            mSQL.Insert("cEmployee", List)
        ElseIf Employee.ID = 0 Then

            If mSQL.IsTableEmpty("cEmployee") Then
                mSQL.Insert("cEmployee", List)
            Else
                mSQL.Update("cEmployee", List, Where)
            End If
        Else
            mSQL.Update("cEmployee", List, Where)
        End If

        Where = Nothing
    End Sub

    ''' <summary>
    ''' Proposes the next badge number as one more than the highest numeric badge on file, with a
    ''' floor of 1000. For example, badges "1005" and "1200" give 1201, and no badges at all give
    ''' 999 + 1 = 1000. A badge that is not a whole number makes Integer.Parse throw.
    ''' </summary>
    Public Function GetNextBadge() As Integer
        Dim sql As New cSQL
        Dim Matricule As Integer = 999
        Dim Fields As New List(Of String)
        Dim GetData As New cDataGrid

        Fields.Add("Badge")
        sql.AutoConnect()
        GetData = sql.SelectData("cEmployee", Fields)

        For Each row As cDataRow In GetData.GridOfData
            ' Rows whose Badge value is Nothing are skipped rather than parsed.
            If row.GetData("Badge").Value IsNot Nothing Then
                If Integer.Parse(CStr(row.GetData("Badge").Value)) > Matricule Then Matricule = Integer.Parse(CStr(row.GetData("Badge").Value))
            End If
        Next

        ' 1.ToString gives "1", which CDbl turns into 1.0. The Double sum, for example 1200 + 1.0
        ' = 1201.0, is narrowed back to Integer on return.
        Return Matricule + CDbl(1.ToString)
    End Function

    ''' <summary>
    ''' Returns an empty string when the save is allowed, and otherwise a French message for the
    ''' user. New employees (ID -1) are limited by the certificate's MaxEmployees. Existing
    ''' employees are reloaded from the database, and the save is refused if the first or last name
    ''' changed.
    ''' </summary>
    Private Function CertificateAllowed(ByVal Employee As cEmployee) As String
        Dim oCertificate As New cCertificateObj
        Dim mRegistration As New cRegistration
        Dim mEmployee As cEmployee

        oCertificate = mRegistration.GetCertificate()

        '// If New Add 
        mEmployee = New cEmployee
        ' GetCount counts active and inactive employees alike. With MaxEmployees 10, a count of 10
        ' still passes because 10 > 10 is false, while a count of 11 is refused.
        If Employee.ID = -1 Then
            If GetCount() > oCertificate.MaxEmployees Then
                Return "Vous ne pouvez pas ajouter d'employé car votre certificat ne vous le permet pas. " & vbNewLine & _
                "Le nombre maximum autorisé est de '" & oCertificate.MaxEmployees.ToString & "' Employés. " & vbNewLine & vbNewLine & _
                "Veuillez communiquer avec Elrovo afin de mettre à niveau votre certificat au: (555) 555-0100"
            Else
                Return ""
            End If
        Else
            mEmployee.ID = Employee.ID
            ' Loads the stored copy with the system settings applied. If LoadEmployee throws
            ' because the row is missing, that exception propagates out of Save.
            mEmployee.LoadEmployee(Employee.ID, True)
            ' Or evaluates both comparisons. Changing either name, for example only LastName,
            ' produces the substitution message.
            If mEmployee.FirstName <> Employee.FirstName Or mEmployee.LastName <> Employee.LastName Then
                Return "Le système a détecté que vous tentez de substituer ou de recycler un employé, ce qui rendrait le système et les audits inopérables. Vous devez plutôt ajouter un nouvel employé."
            End If

            Return ""
        End If

    End Function

    ''' <summary>
    ''' Gives mSQL a fresh auto-connected instance. It must run before mSQL is used, which Save and
    ''' LoadEmployees do at their start.
    ''' </summary>
    Private Sub ConnectSql()
        Dim sec As New cSecurity

        mSQL = New cSQL
        mSQL.AutoConnect()
    End Sub
    ''' <summary>
    ''' Same query as the six-argument overload, with no department filter.
    ''' </summary>
    Public Function LoadEmployees(ByVal ShowActiveAndInactive As Boolean, _
                                  ByVal ShowActive As Boolean, _
                                  ByVal ShowInactive As Boolean, _
                                  ByVal WhereSyntax As String, _
                                  ByVal SortBy As String) As List(Of cEmployee)

        Return LoadEmployees(ShowActiveAndInactive, ShowActive, ShowInactive, WhereSyntax, SortBy, Nothing)
    End Function
    ''' <summary>
    ''' Loads every employee, active and inactive, just to count them. No return type is declared,
    ''' so the result comes back as Object.
    ''' </summary>
    Public Function GetCount()
        Dim AllE As New List(Of cEmployee)
        AllE = LoadEmployees(True)
        Return AllE.Count
    End Function
    ''' <summary>
    ''' ShowActive and ShowInactive are both passed as False, so sActive stays empty whichever
    ''' ShowAll is given. Both values of ShowAll therefore return every row, unsorted by the
    ''' database.
    ''' </summary>
    Public Function LoadEmployees(ByVal ShowAll As Boolean) As List(Of cEmployee)
        Return LoadEmployees(ShowAll, False, False, "", "")
    End Function
    ''' <summary>
    ''' Builds one SQL clause from the caller's WhereSyntax, the Active filter and the department
    ''' list, then runs a single select on cEmployee. Only ID, FirstName, LastName, Badge, RFID,
    ''' Female, Active and DeptID are copied into each returned object. Callers needing the other
    ''' fields must call LoadEmployee.
    ''' </summary>
    Public Function LoadEmployees(ByVal ShowActiveAndInactive As Boolean, _
                                  ByVal ShowActive As Boolean, _
                                  ByVal ShowInactive As Boolean, _
                                  ByVal WhereSyntax As String, _
                                  ByVal SortBy As String, _
                                  ByVal ListDept As List(Of cDept)) As List(Of cEmployee)

        Dim TMP As cEmployee
        Dim Value As FieldValue
        Dim ReturnList As New List(Of cEmployee)
        Dim Grid As New cDataGrid
        Dim SortBy_ As String = ""
        Dim sActive As String = ""
        Dim WhereSort As String = ""

        ConnectSql()

        '// department first to reduce load
        If ListDept IsNot Nothing Then
            ' Joins the department IDs with commas. For example, departments 3 and 7 give " DeptID
            ' IN(3,7)". An empty list adds no department condition.
            If ListDept.Count > 0 Then
                For Each Dept As cDept In ListDept
                    WhereSort &= Dept.ID.ToString
                    ' IndexOf finds the current department's position, so the comma is left off
                    ' after the last element.
                    If ListDept.IndexOf(Dept) <> ListDept.Count - 1 Then WhereSort &= ","
                Next

                If WhereSort <> "" Then WhereSort = " DeptID IN(" & WhereSort & ")"
            End If
        End If


        ' ShowActive takes precedence over ShowInactive. ShowActiveAndInactive then clears either
        ' choice, so it wins over both.
        If ShowActive Then
            sActive = " Active=1"
        ElseIf ShowInactive Then
            sActive = " Active=0"
        End If

        If ShowActiveAndInactive Then
            sActive = ""
        End If


        ' Every fragment built here starts with a space, because "WHERE" is prepended with none. A
        ' caller's WhereSyntax needs a leading space too. For example, " LastName='X'" with
        ' ShowActive and department 3 becomes "WHERE LastName='X' AND Active=1 AND DeptID IN(3)".
        If WhereSyntax = "" Then
            WhereSyntax = sActive
        ElseIf sActive <> "" Then
            WhereSyntax = WhereSyntax & " AND" & sActive
        End If

        If WhereSort <> "" Then
            If WhereSyntax = "" Then
                WhereSyntax = WhereSort
            Else
                WhereSyntax = WhereSyntax & " AND" & WhereSort
            End If
        End If

        If WhereSyntax <> "" Then
            WhereSyntax = "WHERE" & WhereSyntax
        End If

        ' SortBy is inserted as raw SQL after ORDER BY, and the same string is checked again below
        ' for in-memory sorting.
        If SortBy <> "" Then
            SortBy_ = "ORDER BY " & SortBy
        End If
        Try


            ' Passing Nothing as the field list selects the full rows. The WHERE and ORDER BY text
            ' go in as one combined string.
            Grid = mSQL.SelectData("cEmployee", Nothing, WhereSyntax & SortBy_)

        Catch ex As Exception
            Throw ex
        End Try


        ' Builds one lightweight cEmployee per returned row, in the order the rows come back.
        For Each Row As cDataRow In Grid.GridOfData
            TMP = New cEmployee
            Value = New FieldValue
            Value = Row.GetData("ID")
            TMP.ID = Value.Value
            Value = New FieldValue
            Value = Row.GetData("FirstName")
            TMP.FirstName = Value.Value
            Value = New FieldValue
            Value = Row.GetData("LastName")
            TMP.LastName = Value.Value
            Value = New FieldValue
            Value = Row.GetData("Badge")
            TMP.Badge = Value.Value
            Value = New FieldValue
            Value = Row.GetData("RFID")
            TMP.RFID = Value.Value
            Value = New FieldValue
            Value = Row.GetData("Female")
            TMP.Female = Value.Value
            Value = New FieldValue
            Value = Row.GetData("Active")
            TMP.Active = Value.Value
            Value = New FieldValue
            Value = Row.GetData("DeptID")
            TMP.DeptID = Value.Value

            ReturnList.Add(TMP)
        Next

        ' These three sort keys are re-sorted in memory with the comparers below. Any other SortBy
        ' keeps the order returned by the query.
        If SortBy = "FirstName" Then
            ReturnList.Sort(AddressOf Me.CompareByFirstName)
        ElseIf SortBy = "Badge" Then
            ReturnList.Sort(AddressOf Me.CompareByBadge)
        ElseIf SortBy = "RFID" Then
            ReturnList.Sort(AddressOf Me.CompareByRFID)
        End If

        Return ReturnList

    End Function

    ''' <summary>
    ''' Fills this same instance with every stored column of the row whose ID matches. It throws
    ''' "Employee doesn't exist" when no row is returned. With RetrieveDataFromSystem, an employee
    ''' flagged BankSysDefault gets BankWeekMax replaced by the system overtime-week value from
    ''' cSettings.
    ''' </summary>
    Public Sub LoadEmployee(ByVal ID As Integer, Optional ByVal RetrieveDataFromSystem As Boolean = False)
        Dim sec As New cSecurity
        Dim sql As New cSQL
        Dim Data As New cDataGrid
        Dim Row As New cDataRow
        Dim Value As FieldValue
        Dim Settings As cSettings
        Dim Value2 As Object

        sql.AutoConnect()
        Try
            Data = sql.SelectData("cEmployee", Nothing, "WHERE ID=" & ID.ToString)
        Catch ex As Exception
            Throw ex
        End Try

        ' Only the first returned row is used, since ID identifies a single employee.
        Row = Data.GetRow(0)

        If Row Is Nothing Then Throw New Exception("Employee doesn't exist")


        Value = Row.GetData("ID")
        Me.ID = Value.Value

        Value = Row.GetData("FirstName")
        FirstName = Value.Value

        Value = Row.GetData("LastName")
        LastName = Value.Value

        Value = Row.GetData("AddressLine1")
        AddressLine1 = Value.Value

        Value = Row.GetData("AddressLine2")
        AddressLine2 = Value.Value

        Value = Row.GetData("City")
        City = Value.Value

        Value = Row.GetData("State")
        State = Value.Value

        Value = Row.GetData("ZipCode")
        ZipCode = Value.Value

        Value = Row.GetData("Country")
        Country = Value.Value

        Value = Row.GetData("PhoneNumber")
        PhoneNumber = Value.Value

        Value = Row.GetData("MobileNumber")
        MobileNumber = Value.Value

        Value = Row.GetData("Fonction")
        Fonction = Value.Value

        Value = Row.GetData("Active")
        Active = Value.Value

        Value = Row.GetData("DateHired")
        DateHired = Value.Value

        Value = Row.GetData("DateFired")
        DateFired = Value.Value

        Value = Row.GetData("DOB")
        DOB = Value.Value

        Value = Row.GetData("NAS")
        NAS = Value.Value

        Value = Row.GetData("Rate")
        Rate = Value.Value

        Value = Row.GetData("Badge")
        Badge = Value.Value

        Value = Row.GetData("RFID")
        RFID = Value.Value

        Value = Row.GetData("Female")
        Female = Value.Value

        ' The raw column value goes through the Photo setter. That setter either clears the photo
        ' or copies the value into a new Bitmap.
        Value2 = Row.GetData("Photo").Value
        Photo = Value2

        Value = Row.GetData("BankOff")
        BankOff = Value.Value

        Value = Row.GetData("BankSysDefault")
        BankSysDefault = Value.Value

        Value = Row.GetData("BankDayMax")
        BankDayMax = Value.Value

        Value = Row.GetData("BankWeekMax")
        BankWeekMax = Value.Value

        Value = Row.GetData("BankAsSchedule")
        BankAsSchedule = Value.Value

        Value = Row.GetData("BankDayYN")
        BankDayYN = Value.Value

        Value = Row.GetData("BankWeekYN")
        BankWeekYN = Value.Value

        Value = Row.GetData("DeptID")
        DeptID = Value.Value

        Value = Row.GetData("Password")
        Password = Value.Value

        Value = Row.GetData("HolidayYN")
        HolidayYN = Value.Value

        Value = Row.GetData("HolidayHours")
        HolidayHours = Value.Value

        Value = Row.GetData("HolidayWkBnk")
        HolidayWkBnk = Value.Value

        Value = Row.GetData("HolidayPdBnk")
        HolidayPdBnk = Value.Value

        Value = Row.GetData("SISO")
        SISO = Value.Value

        Value = Row.GetData("SAE")
        SAE = Value.Value

        Value = Row.GetData("IIS")
        IIS = Value.Value

        Value = Row.GetData("AutoOFF")
        AutoOFF = Value.Value

        Value = Row.GetData("AutoSysDefault")
        AutoSysDefault = Value.Value

        Value = Row.GetData("INfromSch")
        INfromSch = Value.Value

        Value = Row.GetData("OUTfromSch")
        OUTfromSch = Value.Value

        Value = Row.GetData("RemLate")
        RemLate = Value.Value

        Value = Row.GetData("OverflowAutoOut")
        OverflowAutoOut = Value.Value

        Value = Row.GetData("BreakMinutes")
        BreakMinutes = Value.Value

        Value = Row.GetData("ShowMenuOut")
        ShowMenuOut = Value.Value

        Value = Row.GetData("Email")
        Email = Value.Value

        Value = Row.GetData("FaxNumber")
        FaxNumber = Value.Value

        Value = Row.GetData("EmergencyContactName")
        EmergencyContactName = Value.Value

        Value = Row.GetData("EmergencyPhoneNumber")
        EmergencyPhoneNumber = Value.Value

        Value = Row.GetData("EmergencyContactTypeID")
        EmergencyContactTypeID = Value.Value

        Value = Row.GetData("ScheduleRulesID")
        ScheduleRulesID = Value.Value

        ' Only the stored BankWeekMax is overridden. BankDayMax and the other bank settings keep
        ' their stored values even when BankSysDefault is set.
        If RetrieveDataFromSystem Then
            If BankSysDefault Then
                Settings = New cSettings

                Settings.LoadSettings()
                BankWeekMax = Settings.OvertimeWeekHour
            End If

        End If


    End Sub
    ''' <summary>
    ''' Comparer for List.Sort. In Visual Basic, a Nothing string and "" compare equal, so missing
    ''' or empty first names sort before all others and tie with each other. Other names use
    ''' String.CompareTo, which is culture-sensitive.
    ''' </summary>
    Public Function CompareByFirstName(ByVal x As cEmployee, ByVal y As cEmployee) As Integer
        If x.FirstName = Nothing Then
            If y.FirstName = Nothing Then
                Return 0
            Else
                Return -1
            End If
        Else
            If y.FirstName = Nothing Then
                Return 1
            Else
                Dim retval As Integer = x.FirstName.CompareTo(y.FirstName)
                If retval <> 0 Then Return retval
                Return x.FirstName.CompareTo(y.FirstName)
            End If
        End If
    End Function

    ''' <summary>
    ''' Badges are compared as text, not as numbers. For example, "1000" sorts before "999" because
    ''' '1' comes before '9'.
    ''' </summary>
    Public Function CompareByBadge(ByVal x As cEmployee, ByVal y As cEmployee) As Integer
        If x.Badge = Nothing Then
            If y.Badge = Nothing Then
                Return 0
            Else
                Return -1
            End If
        Else
            If y.Badge = Nothing Then
                Return 1
            Else
                Dim retval As Integer = x.Badge.CompareTo(y.Badge)
                If retval <> 0 Then Return retval
                Return x.Badge.CompareTo(y.Badge)
            End If
        End If
    End Function

    ''' <summary>
    ''' Same ordering rules as the badge comparer: empty or Nothing RFID values first, then a
    ''' culture-sensitive text comparison.
    ''' </summary>
    Public Function CompareByRFID(ByVal x As cEmployee, ByVal y As cEmployee) As Integer
        If x.RFID = Nothing Then
            If y.RFID = Nothing Then
                Return 0
            Else
                Return -1
            End If
        Else
            If y.RFID = Nothing Then
                Return 1
            Else
                Dim retval As Integer = x.RFID.CompareTo(y.RFID)
                If retval <> 0 Then Return retval
                Return x.RFID.CompareTo(y.RFID)
            End If
        End If
    End Function
#Region "Print"
    ''' <summary>
    ''' Cascade prints each badge as its own print run. Mosaic packs up to nine badges onto each
    ''' page in a 3x3 grid.
    ''' </summary>
    Public Enum PrintBadgeLayout
        Cascade
        Mosaic
    End Enum

    ''' <summary>
    ''' Prints one badge on the given template after the user confirms the printer dialog.
    ''' Cancelling returns before any state changes. The template picture is stored in
    ''' mBadgePicture, where PrintBadgeBatch will reuse it later.
    ''' </summary>
    Public Sub PrintBadge(ByVal EmployeeID As Integer, ByRef UsingPicture As Bitmap)
        Dim PrintD As New PrintDialog


        If PrintD.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        mBatchOf9Badges.Clear()
        mBatchOf9Badges.Add(EmployeeID)
        mBadgePrinter.PrinterSettings = PrintD.PrinterSettings
        mBadgePicture = UsingPicture
        mBadgePrinter.Print()
    End Sub
    ''' <summary>
    ''' Prints many badges with the printer chosen in the dialog. This method does not set
    ''' mBadgePicture, so a template must already be stored through PrintBadge or SetBadgePicture.
    ''' </summary>
    Public Sub PrintBadgeBatch(ByVal BatchID As List(Of Integer), ByVal Layout As PrintBadgeLayout)
        Dim PrintD As New PrintDialog


        Dim i As Integer

        If PrintD.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        mBadgePrinter.PrinterSettings = PrintD.PrinterSettings

        If Layout = PrintBadgeLayout.Cascade Then
            ' Each Print call starts a separate document containing only one employee's badge.
            For Each iEmployee As Integer In BatchID
                mBatchOf9Badges.Clear()
                mBatchOf9Badges.Add(iEmployee)
                mBadgePrinter.Print()
            Next
        Else

            i = 0
            Do While BatchID.Count <> i
                ' Sends a page each time nine IDs have been collected. For example, 20 IDs print
                ' at i = 9 (IDs 0 to 8) and at i = 18 (IDs 9 to 17), and the remaining two print
                ' after the loop.
                If i > 0 And i Mod 9 = 0 Then
                    mBadgePrinter.Print()
                    mBatchOf9Badges.Clear()
                End If
                mBatchOf9Badges.Add(BatchID(i))
                i += 1
            Loop

            ' Prints the final partial page, if any, and empties the batch.
            If mBatchOf9Badges.Count > 0 Then
                mBadgePrinter.Print()
                mBatchOf9Badges.Clear()
            End If
        End If


    End Sub
    ''' <summary>
    ''' The handler below never sets HasMorePages, so each Print call produces exactly one page.
    ''' </summary>
    Private WithEvents mBadgePrinter As New System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Draws the page from the current contents of mBatchOf9Badges.
    ''' </summary>
    Private Sub PrinterPrintBadge(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles mBadgePrinter.PrintPage
        GetBadgeImage(e)
    End Sub

    ''' <summary>
    ''' Screen-drawing variant. It replaces the batch with this instance's own ID, so one badge is
    ''' drawn at the top-left corner.
    ''' </summary>
    Public Sub GetBadgeImage(ByRef e As System.Windows.Forms.PaintEventArgs)
        mBatchOf9Badges.Clear()
        mBatchOf9Badges.Add(mID)

        GetBadgeImageT(e, mBadgePicture)
    End Sub
    ''' <summary>
    ''' Print variant. It draws whatever the print methods put in the batch.
    ''' </summary>
    Public Sub GetBadgeImage(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        GetBadgeImageT(e, mBadgePicture)
    End Sub

    ''' <summary>
    ''' e is typed Object so that both paint and print event arguments can be passed, and e.Graphics
    ''' is resolved late-bound. For each batch ID it reloads this instance, then draws from top to
    ''' bottom: template, title, name band, photo, function, logo, barcode and badge number. Badges
    ''' go into a grid three wide.
    ''' </summary>
    Public Sub GetBadgeImageT(ByRef e As Object, ByRef UsingPicture As Bitmap)
        Dim X, Y As Integer
        Dim fontprofil As Font
        Dim pLocation As Point
        Dim BadgeEmp As cSettings
        Dim BrushTopBottom As Brush
        Dim BrushFirstName As Brush
        Dim BrushFunction As Brush
        Dim Tools As cTools

        X = 0
        Y = 0

        Dim FirstName As String
        Dim SizeF As SizeF
        Dim FontSize As Single
        Dim g As Graphics
        Dim PictureRes As Bitmap


        ' Color.Name of an unnamed pixel is its ARGB value in hex, so "ffffffff" matches opaque
        ' white. A white corner gives white names on a royal-blue band with dark-gray function
        ' text. Any other colour gives black names on a white band with white function text.
        Dim C As Color = UsingPicture.GetPixel(3, 3)

        If C.Name = "ffffffff" Then
            BrushFirstName = Brushes.White
            BrushTopBottom = Brushes.RoyalBlue
            BrushFunction = Brushes.DarkGray
        Else
            BrushFirstName = Brushes.Black
            BrushTopBottom = Brushes.White
            BrushFunction = Brushes.White
        End If

        For Each IDP As Integer In mBatchOf9Badges
            ' Overwrites this object's own fields, including mPhoto, mFunction and mMatricule,
            ' which the drawing below reads. After a batch the instance holds the last employee
            ' drawn.
            LoadEmployee(IDP)

            FirstName = mFirstName & " " & mLastName

            pLocation = New Point(X + 0, Y + 0)
            e.Graphics.DrawImage(UsingPicture, pLocation)
            ' Paints a small white strip 45 wide and 6 tall, centred near the top of the template,
            ' at the same position on every badge.
            e.Graphics.FillRectangle(Brushes.White, New RectangleF(X + (UsingPicture.Width / 2) - 20, Y + 6, 45, 6))
            '//MATRICULE
            fontprofil = New Font("Arial", 22, FontStyle.Bold)
            ' Graphics on the template is used only to measure text and is disposed at the end of
            ' the iteration. All drawing goes to e.Graphics.
            g = Graphics.FromImage(UsingPicture)

            SizeF = g.MeasureString("MATRICULE", fontprofil)


            e.Graphics.DrawString("MATRICULE", fontprofil, BrushTopBottom, _
          X + ((UsingPicture.Width / 2) - (SizeF.Width / 2)), Y + 15)

            '//Photo
            If Not mPhoto Is Nothing Then

                ' The copy only supplies the width used to centre the photo. The original mPhoto
                ' is drawn at its own size starting 78 pixels down.
                PictureRes = New Bitmap(mPhoto, mPhoto.Width, mPhoto.Height)

                pLocation = New Point(X + ((UsingPicture.Width / 2) - (PictureRes.Width / 2)), Y + 78)
                e.Graphics.DrawImage(mPhoto, pLocation)
                PictureRes.Dispose()
            End If


            '//BLUE ZONE / PRENOMS
            e.Graphics.FillRectangle(BrushTopBottom, New RectangleF(X, Y + 50, UsingPicture.Width + 5, 26))

            ' Size is decremented before measuring, so the first size tried is 17. The loop stops
            ' at the first size whose text is narrower than the template. If no size fits, the
            ' size reaches 0 and the Font constructor throws.
            FontSize = 18
            '//Changes the size of the font, so that it contains into the blue zone.
            Do
                FontSize -= 1
                fontprofil = New Font("Arial", FontSize, FontStyle.Regular)
                SizeF = g.MeasureString(FirstName, fontprofil)
            Loop While Not (UsingPicture.Width > SizeF.Width)
            e.Graphics.DrawString(FirstName, fontprofil, BrushFirstName, _
                  X + ((UsingPicture.Width / 2) - (SizeF.Width / 2)), Y + 50)

            '//BAR CODE ZONE
            Dim mBarCode As New Elrovo.DLL.cBarcode93(1)
            ' The barcode is generated from the badge text by the imported barcode class. It is
            ' centred using the class's reported Width after generation.
            Dim Picture As New Bitmap(mBarCode.GenerateBarcode(mMatricule, 400, 50))
            pLocation = New Point(X + ((UsingPicture.Width / 2) - (mBarCode.Width / 2)), Y + 248)
            ' White backing behind the barcode, starting 6 pixels left of it, 18 pixels wider than
            ' the barcode and 70 pixels tall.
            e.Graphics.FillRectangle(Brushes.White, New RectangleF(pLocation.X - 6, pLocation.Y, mBarCode.Width + 18, 70))
            e.Graphics.DrawImage(Picture, pLocation)
            Picture.Dispose()

            ' Starts at 13, so the first size tried is 12. It shrinks until the function text is
            ' narrower than the template.
            FontSize = 13
            '//Changes the size of the Function
            Do
                FontSize -= 1
                fontprofil = New Font("Arial", FontSize, FontStyle.Regular)
                SizeF = g.MeasureString(mFunction, fontprofil)
            Loop While Not (UsingPicture.Width > SizeF.Width)

            '//FUNCTIONS

            fontprofil = New Font("Arial", FontSize, FontStyle.Bold)
            SizeF = g.MeasureString(mFunction, fontprofil)
            e.Graphics.DrawString(mFunction, fontprofil, BrushFunction, _
                  X + ((UsingPicture.Width / 2) - (SizeF.Width / 2)), Y + 192)


            '//BOTTOM MATRICULE NUMBER
            fontprofil = New Font("System", 10, FontStyle.Bold)
            SizeF = g.MeasureString(mMatricule, fontprofil)

            ' White box behind the number, 2 pixels larger on each side horizontally and extending
            ' below the text by the extra height.
            e.Graphics.FillRectangle(Brushes.White, _
                New Rectangle(CInt(X + (UsingPicture.Width / 2) - (SizeF.Width / 2) - 2), _
                Y + 285 - 2, CInt(SizeF.Width + 4), _
                CInt(SizeF.Height + 8)))

            e.Graphics.DrawString(mMatricule, fontprofil, Brushes.Black, _
                  X + ((UsingPicture.Width / 2) - (SizeF.Width / 2)), Y + 285)


            '//LOGO
            BadgeEmp = New cSettings
            Tools = New cTools

            Dim CoLogo As New Bitmap(BadgeEmp.GetLogo)

            ' Caps the logo height at 35 pixels first, then its width at the template width, so a
            ' wide logo may end up shorter than 35.
            If CoLogo.Height > 35 Then
                CoLogo = Tools.ResizeImage(CoLogo, 0, 35)
            End If
            If CoLogo.Width > UsingPicture.Width Then
                CoLogo = Tools.ResizeImage(CoLogo, UsingPicture.Width, 0)
            End If

            e.Graphics.DrawImage(CoLogo, New Point(CInt(X + (UsingPicture.Width / 2) - (CoLogo.Width / 2)), Y + 210))
            g.Dispose()

            ' Badges sit 220 pixels apart. After the third badge of a row, X reaches 660 and
            ' resets, and Y moves down 340. For example, the fourth badge is drawn at (0, 340).
            X = X + 220

            If X = 660 Then
                X = 0
                Y = Y + 340
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Looks up the ID of the employee holding this badge text. By default only active employees
    ''' are searched, and ShowActiveInactive removes that filter. The value returned by cSQL is
    ''' converted with CInt.
    ''' </summary>
    Public Function GetIDofBadge(ByVal Badge As String, Optional ByVal ShowActiveInactive As Boolean = False) As Integer
        Dim sector As New cSecurity
        Dim sql As New cSQL
        Dim additionnal As String

        sql.AutoConnect()

        If ShowActiveInactive Then
            additionnal = ""
        Else
            additionnal = "Where Active=1"
        End If
        Return CInt(sql.GetFieldValueByTarget("cEmployee", "ID", "Badge", Badge, additionnal))
    End Function
    ''' <summary>
    ''' Same lookup as GetIDofBadge, matched on the RFID column instead of Badge.
    ''' </summary>
    Public Function GetIDofRFID(ByVal RFID As String, Optional ByVal ShowActiveInactive As Boolean = False) As Integer
        Dim sector As New cSecurity
        Dim sql As New cSQL
        Dim additionnal As String

        sql.AutoConnect()

        If ShowActiveInactive Then
            additionnal = ""
        Else
            additionnal = "Where Active=1"
        End If
        Return CInt(sql.GetFieldValueByTarget("cEmployee", "ID", "RFID", RFID, additionnal))
    End Function


    ''' <summary>
    ''' Collects the employee IDs of punches with no TimeOUT. One entry is added per open punch row,
    ''' so an employee with two open punches appears twice.
    ''' </summary>
    Public Function GetEmployeesPunchedIN() As List(Of Integer)
        Dim nSql As New cSQL
        Dim Data As New cDataGrid
        Dim Fields As New List(Of String)
        Dim EmployeeIN As New List(Of Integer)

        Fields.Add("EmployeeID")
        nSql.AutoConnect()
        Data = nSql.SelectData("cPunch", Fields, "where TimeOUT is NULL")

        Dim ID As Integer
        For Each row As cDataRow In Data.GridOfData
            ID = CInt(row.GetData("EmployeeID").Value)
            EmployeeIN.Add(ID)
        Next

        Return EmployeeIN
    End Function
    ''' <summary>
    ''' Looks for another employee already holding this RFID. Pass the edited employee's own ID as
    ''' ExcludeID so that its current RFID is not counted. The matching employee's ID comes back
    ''' through CInt.
    ''' </summary>
    Public Function RFIDattributed(ByVal RFID As String, ByVal ExcludeID As Integer) As Integer
        Dim sector As New cSecurity
        Dim sql As cSQL
        Dim additionnal As String = "WHERE not ID = " & ExcludeID.ToString


        sql = New cSQL
        sql.AutoConnect()

        Return CInt(sql.GetFieldValueByTarget("cEmployee", "ID", "RFID", RFID, additionnal))
    End Function
    ''' <summary>
    ''' Same check as RFIDattributed, made on the Badge column.
    ''' </summary>
    Public Function BadgeAttributed(ByVal Badge As String, ByVal ExcludeID As Integer) As Integer
        Dim sector As New cSecurity
        Dim sql As cSQL
        Dim additionnal As String = "WHERE Not ID = " & ExcludeID.ToString


        sql = New cSQL
        sql.AutoConnect()
        Return CInt(sql.GetFieldValueByTarget("cEmployee", "ID", "Badge", Badge, additionnal))
    End Function

    ''' <summary>
    ''' Stores the caller's bitmap reference itself, not a copy. It must stay undisposed until
    ''' badges drawn with it have been printed or painted.
    ''' </summary>
    Public Sub SetBadgePicture(ByRef BadgePicture As Bitmap)
        mBadgePicture = BadgePicture
    End Sub

#End Region
End Class
