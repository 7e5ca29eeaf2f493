''' <summary>
''' Carries one remote command message: the kind of command from the enumeration, a free text value,
''' a success flag and a lock state. cRemoteRPC fills one instance from the incoming XML and
''' serializes a second instance as the reply. Both directions therefore use this one shape, and
''' each field is a public read/write property so the XML helper can get and set it.
''' </summary>
Public Class cRPCcommand
    Public Enum RpcCommand
        None
        ChangeDateTime
        GetDateTime
        Lock
        Unlock
        RestartApplication
        RestartComputer
        SendMessage
        ExecuteFile
        Update
        UpdateFromURL
        GetMacAddress
        GetVersion
        ShutDownSoftware
        GetLockState
    End Enum
    Private mCommand As RpcCommand
    Private mValue As String
    Private mSuccess As Boolean

    Public Property Command() As RpcCommand
        Get
            Command = mCommand
        End Get
        Set(ByVal value As RpcCommand)
            mCommand = value
        End Set
    End Property

    Public Property Value() As String
        Get
            Value = mValue
        End Get
        Set(ByVal value As String)
            mValue = value
        End Set
    End Property

    Public Property Success() As Boolean
        Get
            Success = mSuccess
        End Get
        Set(ByVal value As Boolean)
            mSuccess = value
        End Set
    End Property

    Private mIsLocked As Boolean
    Public Property IsLocked() As Boolean
        Get
            Return mIsLocked
        End Get
        Set(ByVal value As Boolean)
            mIsLocked = value
        End Set
    End Property
End Class
