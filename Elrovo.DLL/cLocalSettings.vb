''' <summary>
''' The local connection settings, kept in settings.ini in the program's folder.
''' </summary>
Public Class cLocalSettings

    Public Enum ApplicationType
        Undefined = 0
        Manager = 1
        Terminal = 2
        Client = 3
    End Enum

    Private mDatabaseServerType As cSQL.ServerType
    Private mSQLDatabaseSource As String
    Private mSQLCatalog As String
    Private mSQLUsername As String
    Private mSQLPassword As String
    Private mSQLCEFilename As String
    Private mSQLCEPassword As String
    Private mOLEFilename As String
    Private mOLEUsername As String
    Private mOLEPassword As String
    Private mAppType As ApplicationType
    Private mSettingsFolder As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal SettingsFolder As String)
        mSettingsFolder = SettingsFolder
    End Sub

    Public Sub LoadSettings()
        Throw New NotImplementedException
    End Sub

    Public Sub SaveSettings()
        Throw New NotImplementedException
    End Sub

    Public Property DatabaseServerType() As cSQL.ServerType
        Get
            Return mDatabaseServerType
        End Get
        Set(ByVal value As cSQL.ServerType)
            mDatabaseServerType = value
        End Set
    End Property

    Public Property SQLDatabaseSource() As String
        Get
            Return mSQLDatabaseSource
        End Get
        Set(ByVal value As String)
            mSQLDatabaseSource = value
        End Set
    End Property

    Public Property SQLCatalog() As String
        Get
            Return mSQLCatalog
        End Get
        Set(ByVal value As String)
            mSQLCatalog = value
        End Set
    End Property

    Public Property SQLUsername() As String
        Get
            Return mSQLUsername
        End Get
        Set(ByVal value As String)
            mSQLUsername = value
        End Set
    End Property

    Public Property SQLPassword() As String
        Get
            Return mSQLPassword
        End Get
        Set(ByVal value As String)
            mSQLPassword = value
        End Set
    End Property

    Public Property SQLCEFilename() As String
        Get
            Return mSQLCEFilename
        End Get
        Set(ByVal value As String)
            mSQLCEFilename = value
        End Set
    End Property

    Public Property SQLCEPassword() As String
        Get
            Return mSQLCEPassword
        End Get
        Set(ByVal value As String)
            mSQLCEPassword = value
        End Set
    End Property

    Public Property OLEFilename() As String
        Get
            Return mOLEFilename
        End Get
        Set(ByVal value As String)
            mOLEFilename = value
        End Set
    End Property

    Public Property OLEUsername() As String
        Get
            Return mOLEUsername
        End Get
        Set(ByVal value As String)
            mOLEUsername = value
        End Set
    End Property

    Public Property OLEPassword() As String
        Get
            Return mOLEPassword
        End Get
        Set(ByVal value As String)
            mOLEPassword = value
        End Set
    End Property

    Public Property AppType() As ApplicationType
        Get
            Return mAppType
        End Get
        Set(ByVal value As ApplicationType)
            mAppType = value
        End Set
    End Property

End Class
