''' <summary>
''' Shows one employee as a small tile with a badge label, a name label and a man or woman icon, and
''' colours it by whether the employee is on a terminal. Setting FirstName or LastName redraws the
''' name, and setting Badge redraws the badge label. Setting IsFemale calls SetStatus, which shows
''' an inactive look when TerminalID is zero or less and an active look otherwise. On each change
''' from inactive to active, SetStatus starts tmrStart, whose Tick handler blinks the badge label.
''' mOff and mTm are the only state shared between SetStatus and the timer.
''' </summary>
Public Class usrFlowEmployee
    Private mEmployeeID As Integer
    Private mFirstName As String
    Private mLastName As String
    Private mBadge As String
    Private mTerminalID As Integer
    Private mProjectID As Integer
    Private mIsFemale As Boolean
    Private mCustomerID As Integer

    ''' <summary>
    ''' Counts timer ticks during one blink run and is reset to 0 when the run ends.
    ''' </summary>
    Private mTm As Integer = 0
    ''' <summary>
    ''' True while the last status shown was inactive; it starts True so the first active status
    ''' also blinks.
    ''' </summary>
    Private mOff As Boolean = True

    Public Property EmployeeID()
        Get
            Return mEmployeeID
        End Get
        Set(ByVal value)
            mEmployeeID = value
        End Set
    End Property
    Public Property IsFemale() As Boolean
        Get
            Return mIsFemale
        End Get
        Set(ByVal value As Boolean)
            mIsFemale = value
            ' The TerminalID setter does not refresh the status, so set TerminalID before IsFemale
            ' or call SetStatus afterwards.
            SetStatus()
        End Set
    End Property
    Public Property FirstName() As String
        Get
            Return mFirstName
        End Get
        Set(ByVal value As String)
            mFirstName = value
            SetName()
        End Set
    End Property
    Public Property LastName() As String
        Get
            Return mLastName
        End Get
        Set(ByVal value As String)
            mLastName = value
            SetName()
        End Set
    End Property
    Public Property Badge()
        Get
            Return mBadge
        End Get
        Set(ByVal value)
            mBadge = value
            lblBadgeNum.Text = mBadge
        End Set
    End Property
    Public Property TerminalID() As Integer
        Get
            Return mTerminalID
        End Get
        Set(ByVal value As Integer)
            mTerminalID = value
        End Set

    End Property
    Public Property ProjectID() As Integer
        Get
            Return mProjectID
        End Get
        Set(ByVal value As Integer)
            mProjectID = value
        End Set

    End Property
    Public Property CustomerID() As Integer
        Get
            Return mCustomerID
        End Get
        Set(ByVal value As Integer)
            mCustomerID = value
        End Set

    End Property
    Private Sub SetName()
        lblEmployeeName.Text = mFirstName & " " & mLastName
    End Sub
    Private Sub lblBadgeNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBadgeNum.Click

    End Sub

    Private Sub lblBadgeNum_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblBadgeNum.DoubleClick
        ' Shows the hidden IDs on double-click of the badge.
        MsgBox(EmployeeID.ToString & "Term: " & TerminalID.ToString & " Job: " & ProjectID.ToString & " Cust:" & CustomerID.ToString)
    End Sub
    Public Sub SetStatus()
        ' A TerminalID of zero or less counts as inactive; this includes the default 0 when it was
        ' never set.
        If TerminalID <= 0 Then
            lblBadgeNum.BackColor = Color.DarkGray
            If mIsFemale Then
                Me.PictureBox1.Image = My.Resources.ResShared.EmployeeWoman16Inactive
            Else
                Me.PictureBox1.Image = My.Resources.ResShared.EmployeeMan16Inactive
            End If
            Me.BackColor = Color.LightGray
            mOff = True
        Else
            lblBadgeNum.BackColor = Color.MidnightBlue
            If mIsFemale Then
                Me.PictureBox1.Image = My.Resources.ResShared.EmployeeWoman16
            Else
                Me.PictureBox1.Image = My.Resources.ResShared.EmployeeMan16
            End If
            Me.BackColor = Color.SkyBlue
            ' Blinks only on a change from inactive to active; further calls while active leave a
            ' running or finished blink alone.
            If mOff Then
                mOff = False
                tmrStart.Enabled = True

            End If


        End If

    End Sub

    Private Sub usrFlowEmployee_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub tmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStart.Tick
        ' Each tick flips visibility; starting visible, ticks 1 to 6 go hidden, shown, hidden,
        ' shown, hidden, shown, so six ticks give three blinks.
        lblBadgeNum.Visible = Not lblBadgeNum.Visible
        mTm += 1
        If mTm >= 6 Then
            mTm = 0
            ' Forces the label visible so the run always ends with the badge showing, whatever its
            ' state was when the timer started.
            lblBadgeNum.Visible = True
            tmrStart.Enabled = False
        End If
    End Sub

    Private Sub lblEmployeeName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblEmployeeName.Click
        ' Each click on the name moves the tile 10 pixels left within its parent.
        Me.Left -= 10
    End Sub
End Class
