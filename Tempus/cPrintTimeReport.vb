Imports System.Drawing.Printing

Public Class cPrintTimeReport
    ''' <summary>
    ''' The PrintPage handler below draws nothing and leaves HasMorePages false, so PrintDoc outputs
    ''' one blank page.
    ''' </summary>
    Dim WithEvents mPrint As New PrintDocument
    Dim mDateFrom As DateTime
    Dim mDateTo As DateTime
    Dim mEmployeeID As Integer

    ''' <summary>
    ''' Each property is a plain get/set over its field with no checks, so a value never set stays
    ''' at its default: 0 for the ID and DateTime.MinValue for the dates.
    ''' </summary>
    Public Property EmployeeID() As Integer
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value As Integer)
            mEmployeeID = value
        End Set
    End Property
    Public Property DateFrom() As DateTime
        Get
            Return mDateFrom
        End Get
        Set(ByVal value As DateTime)
            mDateFrom = value
        End Set
    End Property
    Public Property DateTo() As DateTime
        Get
            Return mDateTo
        End Get
        Set(ByVal value As DateTime)
            mDateTo = value
        End Set
    End Property
    ''' <summary>
    ''' mPrint has no printer settings assigned here, so Print uses the default printer and raises
    ''' PrintPage once per page.
    ''' </summary>
    Public Sub PrintDoc()
        mPrint.Print()
    End Sub

    ''' <summary>
    ''' Handles binds this method to mPrint's PrintPage event, so it runs once for each page.
    ''' </summary>
    Public Sub BuildDoc(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles mPrint.PrintPage

    End Sub
End Class
