''' <summary>
''' One column: its name, kind, value, length and primary-key flag.
''' </summary>
Public Class FieldValue

    ' The numbers matter: the program assigns 0 (integer), 1 (auto-increment key) and 6 (image).
    ' 2 is a string of a given length, 3 a text of any length (what a String property becomes).
    Public Enum FieldTYPEOF
        ''' <summary>
        ''' Each member below shares its number with several aliases, so any alias of a kind
        ''' compares equal to the others, Enum.Parse accepts every alias, and ToString on such a
        ''' value may return any one of the names sharing it.
        ''' </summary>
        [INT] = 0
        INT1 = 0
        INTEGER_TYPE = 0
        FLD_INT = 0
        intg = 0
        [Integer] = 0
        IntegerType = 0
        NumberField = 0
        NumericField = 0
        NumberINT = 0
        Numeric = 0
        LongInt = 0
        BigInt = 0
        Autoincrement = 1
        VARCHAR = 2
        STRING_TYPE = 2
        FLD_TEXT = 2
        strg = 2
        [String] = 2
        StringField = 2
        StringType = 2
        txt = 3
        Text = 3
        ''' <summary>
        ''' Character takes 2, the fixed-length string kind, not 3 like txt and Text around it.
        ''' </summary>
        Character = 2
        ''' <summary>
        ''' Dates are kind 4, booleans kind 5.
        ''' </summary>
        FLD_DATETIME = 4
        dtime = 4
        [Date] = 4
        DateTimeType = 4
        NumberDATETIME = 4
        DateType = 4
        DateDBnull = 4
        FLD_BOOLEAN = 5
        boln = 5
        BOOL = 5
        [Boolean] = 5
        YesNo = 5
        BooleanInt16 = 5
        OleImage = 6
        ImageStream = 6
    End Enum

    ''' <summary>
    ''' Backing fields; the constructors and the properties read and write them directly, with no
    ''' checking.
    ''' </summary>
    Private mField As String
    Private mValueTYPEoF As FieldTYPEOF
    Private mValue As Object
    Private mLength As Integer
    Private mIsPK As Boolean

    ''' <summary>
    ''' Leaves Field as Nothing and the kind at 0, the integer kind, unlike the other constructor,
    ''' which defaults the kind to Text (3).
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' New FieldValue("Name") gives a Text field whose value is Nothing, with Length 0 and no key
    ''' flag.
    ''' </summary>
    Public Sub New(ByVal Field As String, Optional ByVal ValueTYPEoF As FieldTYPEOF = FieldTYPEOF.Text, Optional ByVal Value As Object = Nothing, Optional ByVal Length As Integer = 0, Optional ByVal isPK As Boolean = False)
        mField = Field
        mValueTYPEoF = ValueTYPEoF
        mValue = Value
        mLength = Length
        mIsPK = isPK
    End Sub

    Public Property Field() As String
        Get
            Return mField
        End Get
        Set(ByVal value As String)
            mField = value
        End Set
    End Property

    Public Property ValueTYPEoF() As FieldTYPEOF
        Get
            Return mValueTYPEoF
        End Get
        Set(ByVal value As FieldTYPEOF)
            mValueTYPEoF = value
        End Set
    End Property

    Public Property Value() As Object
        Get
            Return mValue
        End Get
        Set(ByVal value As Object)
            mValue = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; nothing here checks it against the kind or the length of Value.
    ''' </summary>
    Public Property Length() As Integer
        Get
            Return mLength
        End Get
        Set(ByVal value As Integer)
            mLength = value
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from the kind, so a column can be marked as a key without being of kind
    ''' Autoincrement (1).
    ''' </summary>
    Public Property isPK() As Boolean
        Get
            Return mIsPK
        End Get
        Set(ByVal value As Boolean)
            mIsPK = value
        End Set
    End Property

End Class
