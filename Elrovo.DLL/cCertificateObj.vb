''' <summary>
''' The licence certificate's data; the program stores it as XML.
''' </summary>
Public Class cCertificateObj

    ''' <summary>
    ''' Protected, so derived classes can reach these directly without passing through the
    ''' properties. Until set, they hold 0, Nothing, False or Date.MinValue.
    ''' </summary>
    Protected mMaxEmployees As Integer
    Protected mCodeCheck As String
    Protected mCodeClient As String
    Protected mBank As Boolean
    Protected mClientName As String
    Protected mProject As Boolean
    ''' <summary>
    ''' Exposed as CertDate, not as Date.
    ''' </summary>
    Protected mDate As Date
    Protected mPlanning As Boolean
    Protected mFlux As Boolean
    Protected mRevocated As Boolean
    Protected mMessage As String
    Protected mAudit As Boolean
    ' Public for cCertificate's copy from another instance; XML carries it as ClientNameTitle only.
    <Xml.Serialization.XmlIgnore()> Public mClientNameTitle As String
    Protected mDateDownloaded As Date

    ''' <summary>
    ''' XmlSerializer writes and reads public properties that have both Get and Set, each under the
    ''' property's own name. Every property here has both, so renaming one changes its element name,
    ''' and stored XML under the old name would no longer fill it.
    ''' </summary>
    Public Property MaxEmployees() As Integer
        Get
            Return mMaxEmployees
        End Get
        Set(ByVal value As Integer)
            mMaxEmployees = value
        End Set
    End Property

    Public Property CodeCheck() As String
        Get
            Return mCodeCheck
        End Get
        Set(ByVal value As String)
            mCodeCheck = value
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

    Public Property Bank() As Boolean
        Get
            Return mBank
        End Get
        Set(ByVal value As Boolean)
            mBank = value
        End Set
    End Property

    Public Property ClientName() As String
        Get
            Return mClientName
        End Get
        Set(ByVal value As String)
            mClientName = value
        End Set
    End Property

    Public Property Project() As Boolean
        Get
            Return mProject
        End Get
        Set(ByVal value As Boolean)
            mProject = value
        End Set
    End Property

    ''' <summary>
    ''' The XML element is CertDate, after the property, not after the field.
    ''' </summary>
    Public Property CertDate() As Date
        Get
            Return mDate
        End Get
        Set(ByVal value As Date)
            mDate = value
        End Set
    End Property

    Public Property Planning() As Boolean
        Get
            Return mPlanning
        End Get
        Set(ByVal value As Boolean)
            mPlanning = value
        End Set
    End Property

    Public Property Flux() As Boolean
        Get
            Return mFlux
        End Get
        Set(ByVal value As Boolean)
            mFlux = value
        End Set
    End Property

    ''' <summary>
    ''' The element name follows this spelling as it stands.
    ''' </summary>
    Public Property Revocated() As Boolean
        Get
            Return mRevocated
        End Get
        Set(ByVal value As Boolean)
            mRevocated = value
        End Set
    End Property

    Public Property Message() As String
        Get
            Return mMessage
        End Get
        Set(ByVal value As String)
            mMessage = value
        End Set
    End Property

    Public Property Audit() As Boolean
        Get
            Return mAudit
        End Get
        Set(ByVal value As Boolean)
            mAudit = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the same public field that cCertificate copies directly, so both ways of
    ''' setting it give the same value.
    ''' </summary>
    Public Property ClientNameTitle() As String
        Get
            Return mClientNameTitle
        End Get
        Set(ByVal value As String)
            mClientNameTitle = value
        End Set
    End Property

    ''' <summary>
    ''' When the XML has no DateDownloaded element, deserialization leaves this at Date.MinValue.
    ''' </summary>
    Public Property DateDownloaded() As Date
        Get
            Return mDateDownloaded
        End Get
        Set(ByVal value As Date)
            mDateDownloaded = value
        End Set
    End Property

End Class
