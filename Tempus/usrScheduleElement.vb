Imports System.Windows.Forms

''' <summary>
''' Calendar cell for either a concrete date or a default weekday template. It shows a day label,
''' one label per matching schedule item, a total-hours label and an optional holiday note. A click
''' on the cell or on any of those labels raises ClickToChange.
''' </summary>
Public Class usrScheduleElement
    Public Event ClickToChange(ByVal Sender As Object)

    Private mSequenceList As New List(Of cScheduleItem)
    ''' <summary>
    ''' Typed as Object but stored into a List(Of cScheduleItem), so a value of another type fails
    ''' at run time; the setter reruns the holiday lookup for the current date and rebuilds every
    ''' label, so set DateSch first.
    ''' </summary>
    Public Property SequenceList() As Object
        Get
            SequenceList = mSequenceList
        End Get
        Set(ByVal Value As Object)
            mSequenceList = Value
            FetchHoliday()
            ShowSequenceList()
        End Set
    End Property

    Private mDateDay As Date
    Public Property DateSch() As Date
        Get
            DateSch = mDateDay
        End Get
        Set(ByVal Value As Date)
            ' Only relabels the day label; the holiday lookup and the item labels are not
            ' refreshed until SequenceList is set or RefreshHoliday runs.
            mDateDay = Value
            ShowDateDay()
        End Set
    End Property

    Private mSelected As Boolean
    Public Property Selected() As Boolean
        Get
            Selected = mSelected
        End Get
        Set(ByVal Value As Boolean)
            ' Deselecting restores ElementBackColor, so that property must be set for the cell to
            ' return to its normal colour.
            mSelected = Value
            ToggleSelected()
        End Set
    End Property

    Private mIsDefault As Boolean
    Public Property IsDefault() As Boolean
        Get
            IsDefault = mIsDefault
        End Get
        Set(ByVal value As Boolean)
            mIsDefault = value
        End Set
    End Property


    Private mWeekDay As Integer
    ''' <summary>
    ''' One-based weekday, Sunday = 1 (as used with WeekdayName in ShowDateDay); item WeekDay values
    ''' are compared against this minus one, so WeekDayInt 2 (Monday) matches items whose WeekDay is
    ''' 1.
    ''' </summary>
    Public Property WeekDayInt() As Integer
        Get
            WeekDayInt = mWeekDay
        End Get
        Set(ByVal value As Integer)
            mWeekDay = value
        End Set
    End Property

    Private mIsHoliday As Boolean
    Public Property IsHoliday() As Boolean
        Get
            IsHoliday = mIsHoliday
        End Get
        Set(ByVal Value As Boolean)
            mIsHoliday = Value
        End Set
    End Property


    Private mHoliday As cHoliday
    Public Property Holiday() As cHoliday
        Get
            Return mHoliday
        End Get
        Set(ByVal value As cHoliday)
            ' RefreshHoliday calls FetchHoliday, which replaces mHoliday with the lookup result
            ' for the current date, so the object assigned here is not what remains stored.
            mHoliday = value
            RefreshHoliday()
        End Set
    End Property

    Private mHolidays As List(Of cHoliday)
    Public Property Holidays() As List(Of cHoliday)
        Get
            Return mHolidays
        End Get
        Set(ByVal value As List(Of cHoliday))
            ' Storing the list does not redraw anything; the next FetchHoliday uses it instead of
            ' calling GetHoliday.
            mHolidays = value
        End Set
    End Property
    Private mBackcolor As Color
    Public Property ElementBackColor() As Color
        Get
            Return mBackcolor
        End Get
        Set(ByVal value As Color)
            mBackcolor = value
        End Set
    End Property
    Private mRegBackcolor As Color
    Private mElementFonts As New List(Of System.Drawing.Font)

    Public Sub New(ByVal uDateSch As Date, ByVal uSequenceList As List(Of cScheduleItem), Optional ByRef uHolidays As List(Of cHoliday) = Nothing)

        ' mHoliday is created before any lookup, so ShowSequenceList can read Details even when no
        ' holiday is found.
        mHoliday = New cHoliday
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mDateDay = uDateSch
        If uHolidays IsNot Nothing Then
            mHolidays = uHolidays
        End If
        ' The lookup must precede ShowSequenceList because mIsHoliday decides where the total
        ' label goes and whether the holiday note is added.
        FetchHoliday()
        ' With no list, no labels are built and ShowDateDay is not called, so the day label keeps
        ' its designer state.
        If uSequenceList IsNot Nothing Then
            mSequenceList = uSequenceList
            ShowSequenceList()
        End If

    End Sub

    ''' <summary>
    ''' Template constructor: no holiday lookup runs, so mIsHoliday stays False and mDateDay keeps
    ''' the default Date; items therefore match through their WeekDay.
    ''' </summary>
    Public Sub New(ByVal uWeekDayInt As Integer, ByVal uIsDefault As Boolean, ByVal uSequenceList As List(Of cScheduleItem))
        mHoliday = New cHoliday
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mWeekDay = uWeekDayInt
        mIsDefault = uIsDefault
        If uSequenceList IsNot Nothing Then
            mSequenceList = uSequenceList
            ShowSequenceList()
        End If
    End Sub

    Private Sub usrScheduleElement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Me.Click, lblDate.MouseDown, lblDate.Click
        RaiseEvent ClickToChange(Me)
    End Sub
    Private Sub ToggleSelected()
        If mSelected Then
            Me.BackColor = Color.SkyBlue
        Else
            Me.BackColor = mBackcolor
        End If

    End Sub
    Private Sub ShowSequenceList()
        Application.DoEvents()
        Dim LB As New Label
        Dim TopPos As Integer
        Dim TotalTime As TimeSpan = New TimeSpan
        LB = Me.lblDate
        ' Walks backwards because disposing a child removes it from Controls; iterating forwards
        ' would skip the control that slides into the freed index.
        For I As Integer = Me.Controls.Count - 1 To 0 Step -1
            If Me.Controls(I) IsNot LB Then Me.Controls(I).Dispose()
        Next I
        ' Fonts made for the total and holiday labels belong to this control and are released on
        ' every rebuild.
        For Each F As System.Drawing.Font In mElementFonts
            F.Dispose()
        Next F
        mElementFonts.Clear()
        Me.Controls.Clear()
        Application.DoEvents()
        lblDate = New Label
        lblDate = LB
        Debug.Print(Me.Controls.Count)
        ' The day label is re-added and repainted because the holiday state may have changed its
        ' colour.
        Me.Controls.Add(lblDate)
        ShowDateDay()

        TopPos = lblDate.Top + lblDate.Height + 2

        If mSequenceList IsNot Nothing Then
            For Each A As cScheduleItem In mSequenceList
                ' An item shows if its weekday matches the template or its date equals this cell's
                ' date.
                If A.WeekDay = WeekDayInt - 1 Or A.DateSch = DateSch Then
                    Dim LB2 As New Label
                    LB2.Width = lblDate.Width
                    LB2.Height = lblDate.Height - 2
                    LB2.Top = TopPos
                    LB2.Left = 1
                    LB2.Tag = A.ID
                    ' Zero-padded times, e.g. 8:05 to 16:30 gives "08:05 - 16:30".
                    LB2.Text = A.TimeIN.Hour.ToString.PadLeft(2, "0"c) & ":" & _
                        A.TimeIN.Minute.ToString.PadLeft(2, "0"c) & " - " & _
                        A.TimeOut.Hour.ToString.PadLeft(2, "0"c) & ":" & _
                        A.TimeOut.Minute.ToString.PadLeft(2, "0"c)
                    LB2.ForeColor = Color.Black
                    LB2.Visible = True
                    AddHandler LB2.Click, AddressOf HandleClick
                    AddHandler LB2.MouseDown, AddressOf HandleClick
                    Me.Controls.Add(LB2)
                    TopPos += LB2.Height
                    ' Adds TimeOut minus TimeIN for each shown item; 08:00–12:00 plus 13:00–17:00
                    ' gives 8 hours, displayed as "Total=8h00".
                    TotalTime = TotalTime.Add(New TimeSpan(A.TimeOut.Ticks - A.TimeIN.Ticks))
                End If
            Next A
        End If
        ' The total is shown only when positive; on holidays it moves up to 70 so it stays clear
        ' of the holiday note at 84.
        If TotalTime.Ticks > 0 Then
            Dim LBT As New Label
            LBT.Width = lblDate.Width
            LBT.Height = lblDate.Height
            If mIsHoliday Then
                LBT.Top = 70
            Else
                LBT.Top = 84
            End If

            LBT.Left = 1
            LBT.ForeColor = Color.Gray
            LBT.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Bold, GraphicsUnit.Point)
            mElementFonts.Add(LBT.Font)
            LBT.Text = "Total=" & TotalTime.Hours.ToString & "h" & TotalTime.Minutes.ToString.PadLeft(2, "0"c)
            AddHandler LBT.MouseDown, AddressOf HandleClick
            Me.Controls.Add(LBT)
        End If

        If mIsHoliday Then

            Dim LBHoliday As New Label
            LBHoliday.Left = 0
            LBHoliday.Height = 12
            LBHoliday.Top = 84
            LBHoliday.Width = Me.Width - 3
            LBHoliday.TextAlign = ContentAlignment.BottomRight
            LBHoliday.Visible = True
            LBHoliday.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Italic, GraphicsUnit.Point)
            mElementFonts.Add(LBHoliday.Font)
            LBHoliday.Text = "*" & mHoliday.Details
            AddHandler LBHoliday.MouseDown, AddressOf HandleClick
            Me.Controls.Add(LBHoliday)
            ' Brought to front so the full-width note is drawn over any item label that reaches
            ' the bottom of the cell.
            LBHoliday.BringToFront()

        End If


    End Sub

    Private Sub ShowDateDay()
        ' Template cells show the upper-case weekday name and grey only Sunday (1) and Saturday
        ' (7); date cells show the day number and are grey for weekends or holidays, otherwise
        ' royal blue.
        If mIsDefault Then
            lblDate.Text = WeekdayName(WeekDayInt, False, FirstDayOfWeek.Sunday).ToUpper
            If mWeekDay = 1 Or mWeekDay = 7 Then
                lblDate.BackColor = Color.Gray
            End If

        Else
            lblDate.Text = mDateDay.Day.ToString
            If Weekday(mDateDay) = 1 Or Weekday(mDateDay) = 7 Or mIsHoliday Then
                lblDate.BackColor = Color.Gray
            Else
                lblDate.BackColor = Color.RoyalBlue

            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no parameters; relaxed delegate conversion lets it be attached to both the Click and
    ''' MouseDown events of the generated labels.
    ''' </summary>
    Private Sub HandleClick()
        RaiseEvent ClickToChange(Me)
    End Sub
    ''' <summary>
    ''' Without a supplied list, asks cHoliday.GetHoliday for the date; otherwise takes the first
    ''' list entry with the same day, month and year. The match is copied into a new mHoliday, so
    ''' later changes to list entries do not affect this cell, and mHoliday is never left as
    ''' Nothing.
    ''' </summary>
    Private Sub FetchHoliday()

        Dim TheHoliday As New cHoliday
        Dim AHoliday As cHoliday = Nothing

        If mHolidays Is Nothing Then
            AHoliday = TheHoliday.GetHoliday(mDateDay.Year, mDateDay.Month, mDateDay.Day)
        Else
            For Each B As cHoliday In mHolidays
                If B.Day = mDateDay.Day And B.Month = mDateDay.Month And B.Year = mDateDay.Year Then
                    AHoliday = New cHoliday
                    AHoliday.ID = B.ID
                    AHoliday.Day = B.Day
                    AHoliday.Month = B.Month
                    AHoliday.Year = B.Year
                    AHoliday.Details = B.Details
                    Exit For
                End If
            Next B
        End If


        If AHoliday IsNot Nothing Then
            mIsHoliday = True
            mHoliday = New cHoliday
            mHoliday.ID = AHoliday.ID
            mHoliday.Year = AHoliday.Year
            mHoliday.Month = AHoliday.Month
            mHoliday.Day = AHoliday.Day
            mHoliday.Details = AHoliday.Details
        Else
            mIsHoliday = False
            mHoliday = New cHoliday
        End If
    End Sub

    ''' <summary>
    ''' Optionally swaps in a new holiday list, then reruns the lookup and rebuilds the whole cell,
    ''' so it is the way to redraw after holidays change.
    ''' </summary>
    Public Sub RefreshHoliday(Optional ByVal uHolidays As List(Of cHoliday) = Nothing)
        If uHolidays IsNot Nothing Then
            mHolidays = uHolidays
        End If
        If mHoliday Is Nothing Then
            mIsHoliday = False
        Else
            If mHoliday.Day = 0 Then
                mIsHoliday = False
            Else
                mIsHoliday = True
            End If

        End If
        FetchHoliday()
        ShowSequenceList()

    End Sub

    Private Sub usrScheduleElement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Here sender is the control itself, so handlers receive the same object as from the other
    ''' click paths.
    ''' </summary>
    Private Sub usrScheduleElement_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        RaiseEvent ClickToChange(sender)
    End Sub
End Class
