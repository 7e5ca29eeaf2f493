''' <summary>
''' Holds a customer shipping contact as plain fields: name, street address, town, state, zip,
''' contact person, phone with extension, fax, email and a date. Every property simply stores and
''' returns its backing field with no checks or formatting, so strings may be Nothing or empty and
''' the date may stay at its default. cShipLocation inherits this class unchanged, so any property
''' added here also appears there.
''' </summary>
Public Class hCustomerShipping

    Private mID As Integer
    Private mName As String
    Private mAddress As String
    Private mTown As String
    Private mState As String
    Private mZip As String
    Private mContact As String
    Private mPhone As String
    ''' <summary>
    ''' The extension is stored separately from Phone as free text; nothing here combines the two.
    ''' </summary>
    Private mExt As String
    Private mFax As String
    Private mEmail As String
    ''' <summary>
    ''' Backs the DateTo property; the field name and the property name differ, so search for both
    ''' when tracing where this value is set.
    ''' </summary>
    Private mDate As Date

    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal Value As Integer)
            mID = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            mName = Value
        End Set
    End Property

    Public Property Address() As String
        Get
            Return mAddress
        End Get
        Set(ByVal Value As String)
            mAddress = Value
        End Set
    End Property


    Public Property Town() As String
        Get
            Return mTown
        End Get
        Set(ByVal Value As String)
            mTown = Value
        End Set
    End Property


    Public Property State() As String
        Get
            Return mState
        End Get
        Set(ByVal Value As String)
            mState = Value
        End Set
    End Property

    Public Property Zip() As String
        Get
            Return mZip
        End Get
        Set(ByVal Value As String)
            mZip = Value
        End Set
    End Property


    Public Property Contact() As String
        Get
            Return mContact
        End Get
        Set(ByVal Value As String)
            mContact = Value
        End Set
    End Property


    Public Property Phone() As String
        Get
            Return mPhone
        End Get
        Set(ByVal Value As String)
            mPhone = Value
        End Set
    End Property

    Public Property Ext() As String
        Get
            Return mExt
        End Get
        Set(ByVal Value As String)
            mExt = Value
        End Set
    End Property

    Public Property Fax() As String
        Get
            Return mFax
        End Get
        Set(ByVal Value As String)
            mFax = Value
        End Set
    End Property

    Public Property Email() As String
        Get
            Return mEmail
        End Get
        Set(ByVal Value As String)
            mEmail = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns Date's default value when never assigned, since mDate is a value type and cannot be
    ''' Nothing.
    ''' </summary>
    Public Property DateTo() As Date
        Get
            Return mDate
        End Get
        Set(ByVal Value As Date)
            mDate = Value
        End Set
    End Property

End Class
