Imports ElroVo.DLL

''' <summary>
''' Represents one application user with login, name and permission flags, and reads, writes,
''' deletes and authenticates users against the cUser table through cSQL.
''' </summary>
Public Class cUser
    Private mID As Integer
    Private mUserName As String
    Private mPassword As String
    Private mFirstName As String
    Private mLastName As String
    Private mAdmin As Boolean
    Private mAddEmployee As Boolean
    Private mTreatment As Boolean
    Private mAlterYN As Boolean
    Private mSystem As Boolean
    Private mTimeBank As Boolean
    Private mUIListEmployeesYN As Boolean
    Private mUIListProjectsYN As Boolean
    Private mUIShowToolbarYN As Boolean

    '<summary>
    '   Using an enum, defines the various return values types from the TryAuthenticate function
    '  </summary>
    Enum UserAuthenticationScheme
        ''' <summary>
        ''' Returned by TryAuthenticate when a user name matches and the stored password equals the
        ''' given one; by then the caller's user object has been loaded.
        ''' </summary>
        Accepted
        WrongPassword
        WrongUsername
    End Enum

    Public Property ID() As Integer
        Get
            Return mID
        End Get

        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return mUserName
        End Get

        Set(ByVal Value As String)
            ' A Nothing or empty name is replaced by the placeholder [EMPTY], so a set through
            ' this property never leaves the field empty.
            If Value Is Nothing Or Value = String.Empty Then
                mUserName = "[EMPTY]"
            Else
                mUserName = Value
            End If

        End Set
    End Property

    Public Property Password() As String
        Get
            Return mPassword
        End Get

        Set(ByVal Value As String)
            mPassword = Value
        End Set
    End Property

    Public Property FirstName() As String
        Get
            Return mFirstName
        End Get

        Set(ByVal Value As String)
            mFirstName = Value
        End Set
    End Property

    Public Property LastName() As String
        Get
            Return mLastName
        End Get

        Set(ByVal Value As String)
            mLastName = Value
        End Set
    End Property

    Public Property Admin() As Boolean
        Get
            Return mAdmin
        End Get

        Set(ByVal Value As Boolean)
            mAdmin = Value
        End Set
    End Property

    Public Property AddEmployee() As Boolean
        Get
            Return mAddEmployee
        End Get

        Set(ByVal Value As Boolean)
            mAddEmployee = Value
        End Set
    End Property

    Public Property Treatment() As Boolean
        Get
            Return mTreatment
        End Get

        Set(ByVal Value As Boolean)
            mTreatment = Value
        End Set
    End Property

    Public Property AlterYN() As Boolean
        Get
            Return mAlterYN
        End Get

        Set(ByVal Value As Boolean)
            mAlterYN = Value
        End Set
    End Property

    Public Property System() As Boolean
        Get
            Return mSystem
        End Get

        Set(ByVal Value As Boolean)
            mSystem = Value
        End Set
    End Property

    Public Property TimeBank() As Boolean
        Get
            Return mTimeBank
        End Get

        Set(ByVal Value As Boolean)
            mTimeBank = Value
        End Set
    End Property

    Public Property UIListEmployeesYN() As Boolean
        Get
            Return mUIListEmployeesYN
        End Get

        Set(ByVal Value As Boolean)
            mUIListEmployeesYN = Value
        End Set
    End Property

    Public Property UIListProjectsYN() As Boolean
        Get
            Return mUIListProjectsYN
        End Get

        Set(ByVal Value As Boolean)
            mUIListProjectsYN = Value
        End Set
    End Property


    Public Property UIShowToolbarYN() As Boolean
        Get
            Return mUIShowToolbarYN
        End Get

        Set(ByVal Value As Boolean)
            mUIShowToolbarYN = Value
        End Set
    End Property

#Region "Connect to the database"

    ''' <summary>
    ''' Fills every field from the cUser row with the given ID. Any failure, such as no matching
    ''' row, a missing column or a failed connection, is caught and ignored. Fields assigned before
    ''' the failing step keep their new values and the rest keep their old ones, so callers cannot
    ''' tell success from failure.
    ''' </summary>
    Public Sub LoadData(ByVal ID As Integer)
        Dim DTSQL As New cSQL
        Dim UserData As New cDataGrid

        Try
            DTSQL.AutoConnect()

            ' The filter is built from the Integer ID, so an ID of 7 produces the clause WHERE
            ' ID=7.
            UserData = DTSQL.SelectData("cUser", Nothing, "WHERE ID=" & ID.ToString, True)

            Dim DT As New cDataRow
            DT = UserData.GetRow(0)

            mID = DT.GetData("ID").Value
            ' Assigned to the field rather than the property, so a stored empty name is kept as it
            ' is instead of becoming [EMPTY].
            mUserName = DT.GetData("UserName").Value
            mPassword = DT.GetData("Password").Value
            mFirstName = DT.GetData("FirstName").Value
            mLastName = DT.GetData("LastName").Value
            mAdmin = DT.GetData("Admin").Value
            mAddEmployee = DT.GetData("AddEmployee").Value
            mTreatment = DT.GetData("Treatment").Value
            mAlterYN = DT.GetData("AlterYN").Value
            mSystem = DT.GetData("System").Value
            mTimeBank = DT.GetData("TimeBank").Value
            mUIListEmployeesYN = DT.GetData("UIListEmployeesYN").Value
            mUIListProjectsYN = DT.GetData("UIListProjectsYN").Value
            mUIShowToolbarYN = DT.GetData("UIShowToolbarYN").Value


        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Writes all fields and returns the user's ID. A non-positive mID means a new record: it is
    ''' inserted and the ID reported by GetLastID is returned. Otherwise the row with mID is updated
    ''' and mID is returned. mID is not changed after an insert, so the caller must store the
    ''' returned value or a second save inserts again.
    ''' </summary>
    Public Function SaveData() As Integer
        Dim DTSQL As New cSQL
        Dim UserFieldValues As New List(Of FieldValue)

        'Fill up a list with parameters to correspond to the fields of the user.
        UserFieldValues.Add(New FieldValue("ID", FieldValue.FieldTYPEOF.LongInt, mID))
        UserFieldValues.Add(New FieldValue("UserName", FieldValue.FieldTYPEOF.txt, mUserName, 20))
        UserFieldValues.Add(New FieldValue("Password", FieldValue.FieldTYPEOF.txt, mPassword, 20))
        UserFieldValues.Add(New FieldValue("FirstName", FieldValue.FieldTYPEOF.txt, mFirstName, 20))
        UserFieldValues.Add(New FieldValue("LastName", FieldValue.FieldTYPEOF.txt, mLastName, 20))
        UserFieldValues.Add(New FieldValue("Admin", FieldValue.FieldTYPEOF.YesNo, mAdmin))
        UserFieldValues.Add(New FieldValue("AddEmployee", FieldValue.FieldTYPEOF.YesNo, mAddEmployee))
        UserFieldValues.Add(New FieldValue("Treatment", FieldValue.FieldTYPEOF.YesNo, mTreatment))
        UserFieldValues.Add(New FieldValue("AlterYN", FieldValue.FieldTYPEOF.YesNo, mAlterYN))
        UserFieldValues.Add(New FieldValue("System", FieldValue.FieldTYPEOF.YesNo, mSystem))
        UserFieldValues.Add(New FieldValue("TimeBank", FieldValue.FieldTYPEOF.YesNo, mTimeBank))
        UserFieldValues.Add(New FieldValue("UIListEmployeesYN", FieldValue.FieldTYPEOF.YesNo, mUIListEmployeesYN))
        UserFieldValues.Add(New FieldValue("UIListProjectsYN", FieldValue.FieldTYPEOF.YesNo, mUIListProjectsYN))
        UserFieldValues.Add(New FieldValue("UIShowToolbarYN", FieldValue.FieldTYPEOF.YesNo, mUIShowToolbarYN))

        'Connect to the server
        Call DTSQL.AutoConnect()


        ' Update the database if it's an existing entry, otherwise create a new entry in DB.
        If mID <= 0 Then
            'Create a new entry
            DTSQL.Insert("cUser", UserFieldValues)
            ' Retrieve only the ID.
            Return DTSQL.GetLastID("cUser")
        Else
            'It is an existing entry. Let's update it
            DTSQL.Update("cUser", UserFieldValues, New FieldValue("ID", FieldValue.FieldTYPEOF.LongInt, mID))
            Return mID
        End If

    End Function

    ''' <summary>
    ''' Deletes this user's row by mID and returns True; database errors are rethrown, so False is
    ''' never returned. It refuses to remove the last admin while other users remain: with one admin
    ''' and two other users, deleting the admin throws, while deleting either other user goes ahead.
    ''' </summary>
    Public Function Delete() As Boolean
        Dim DTSQL As New cSQL
        Dim CountAdmin As Integer
        Dim CountInvite As Integer

        ' If this guy is the unique Admin, don't let the user delete it until the rest
        ' of the invites won't be deleted
        CountAdmin = AdminCount(CountInvite)
        ' mAdmin comes from this instance, so the guard applies only if the object was loaded or
        ' Admin was set; CountAdmin and CountInvite come from a fresh read of all users.
        If CountAdmin = 1 And mAdmin Then
            If CountInvite > 0 Then
                Throw New Exception("Vous ne pouvez pas supprimer ce compte car il est le seul compte administrateur. Pour le supprimer, supprimez les comptes superviseurs en premier")
            End If
        End If

        ' Otherwise, let's remove it.
        Try
            DTSQL.AutoConnect()
            DTSQL.Delete("cUser", mID)
        Catch ex As Exception
            ' Throw without an argument rethrows the original exception with its stack trace, so
            ' callers see the cSQL error itself.
            Throw
        End Try

        Return (True)
    End Function

#End Region


#Region "Admin/display user logic"

    ''' <summary>
    ''' Will return the Admin count and populate the Inivte count count in the list
    ''' </summary>
    ''' <param name="InviteCount"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function AdminCount(ByRef InviteCount As Integer) As Integer
        Dim l As New List(Of cUser)
        Dim RetValue As Integer = 0
        Dim InvCount As Integer = 0

        l = GetList()

        ' Every user counts either as an admin or as an invite, so the two totals together equal
        ' the number of users GetList returns; for three users with one admin, this returns 1 and
        ' sets InviteCount to 2.
        For Each U In l
            If U.Admin Then
                RetValue += 1
            Else
                InvCount += 1
            End If
        Next

        InviteCount = InvCount
        Return RetValue

    End Function

#End Region


#Region "Display User (these functions are in the business class, but not in the UI)"

    ''' <summary>
    ''' Reads every cUser row but only the ID, UserName, Password and Admin columns, so the names
    ''' and other flags on the returned users stay at their defaults; call LoadData on one of them
    ''' for the full record.
    ''' </summary>
    Public Function GetList() As List(Of cUser)
        Dim DTSQL As New cSQL
        Dim l As New List(Of cUser)
        Dim DTGridUser As New cDataGrid
        Dim DTRow As cDataRow
        Dim U As cUser
        Dim colHeader As New List(Of String)
        Dim TopUser As Integer = 0

        'Constructs the list of columns required to retrieve the data.
        colHeader.Add("ID")
        colHeader.Add("UserName")
        colHeader.Add("Password")
        colHeader.Add("Admin")

        'Connects to the database and select the correct user
        DTSQL.AutoConnect()

        DTGridUser = DTSQL.SelectData("cUser", colHeader, "", False)

        For Each DTRow In DTGridUser.GridOfData
            U = New cUser
            U.ID = DTRow.GetData("ID").Value
            ' Goes through the UserName setter, so an empty stored name appears in the list as
            ' [EMPTY].
            U.UserName = DTRow.GetData("UserName").Value
            U.Password = DTRow.GetData("Password").Value
            U.Admin = DTRow.GetData("Admin").Value
            l.Add(U)
        Next

        Return (l)
    End Function

    ''' <summary>
    ''' Scans users in the order returned and stops at the first whose name equals UserName, so only
    ''' that user's password is checked even if later users share the name. On a match the full
    ''' record is loaded into User, which must already be an instance because LoadData is called on
    ''' it.
    ''' </summary>
    Public Function TryAuthenticate(ByVal UserName As String, ByVal Password As String, ByRef User As cUser) As UserAuthenticationScheme
        Dim l As New List(Of cUser)

        l = GetList()

        For Each U As cUser In l
            If U.UserName = UserName Then
                If U.Password = Password Then
                    'It's the right user and the right password. Let's load the user.
                    User.LoadData(U.ID)
                    Return UserAuthenticationScheme.Accepted
                Else
                    Return UserAuthenticationScheme.WrongPassword
                End If
            End If
        Next

        Return UserAuthenticationScheme.WrongUsername

    End Function

    ''' <summary>
    ''' Counts the admins in a list the caller supplies, without touching the database; with no As
    ''' clause, the count is returned as Object.
    ''' </summary>
    Function CountUserAdmin(ByVal uListUser As List(Of cUser))
        Dim TopUser As Integer = 0
        For Each U As cUser In uListUser
            If U.Admin Then
                TopUser = TopUser + 1
            End If
        Next

        Return TopUser
    End Function

#End Region

End Class
