''' <summary>
''' Holds one time-bank ledger entry as cTimeBank reads and writes it in the cTransaction table. An
''' ID of -1 marks an entry not yet stored, which makes AddTransaction insert it; any other ID
''' updates that row. AddTime sets only TimeAdd and SubTime only TimeWithDrawn, while TimeBalance
''' holds the running balance after the change. The time values travel to and from the table as
''' TimeSpan text.
''' </summary>
Public Class cTransaction
    Private mID As Integer
    Private mEmployeeID As Integer
    Private mDateWritten As Date
    Private mDetails As String
    Private mTimeAdd As Timespan
    Private mTimeWithdrawn As Timespan
    Private mTimeBalance As Timespan

    Property ID As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property

    Property EmployeeID As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
        End Set
    End Property

    Property DateWritten As Date
        Get
            Return mDateWritten
        End Get
        Set(ByVal value As Date)
            mDateWritten = value
        End Set
    End Property

    Property Details As String
        Get
            Return mDetails
        End Get
        Set(ByVal value As String)
            mDetails = value
        End Set
    End Property

    Property TimeAdd As Timespan
        Get
            Return mTimeAdd
        End Get
        Set(ByVal value As Timespan)
            mTimeAdd = value
        End Set
    End Property

    Property TimeWithDrawn As Timespan
        Get
            Return mTimeWithdrawn
        End Get
        Set(ByVal value As Timespan)
            mTimeWithdrawn = value
        End Set
    End Property

    Property TimeBalance As Timespan
        Get
            Return mTimeBalance
        End Get
        Set(ByVal value As Timespan)
            mTimeBalance = value
        End Set
    End Property
End Class
