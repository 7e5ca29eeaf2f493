''' <summary>
''' Stores the settings of one flow-board section: the kind of content it shows, the titles it
''' accepts, a level and an optional forced terminal. A single click is passed on as Clicked and a
''' double click as ShowProperties. Tile controls read ListTitle and ForceTerminal to decide whether
''' they belong in this section, so ForceTerminal is never returned as Nothing. Level and
''' TypeContent are only stored here; nothing in this class reads them.
''' </summary>
Public Class usrFlowSection

    Public Enum Type_Content
        Jobs
        JobsToDo
        JobsDone
        EmployeesPause
        EmployeesIN
        EmployeesOut

    End Enum
    Private mID As Integer

    Private mTypeContent As Type_Content
    Private mListTitle As List(Of String)
    Private mLevel As Integer
    ''' <summary>
    ''' Stays Nothing until ForceTerminal is read or set. Setting it back to Nothing is allowed, and
    ''' the next read then replaces it with a new terminal whose ID is 0.
    ''' </summary>
    Private mForceTerminal As cTerminal
    Public Event Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ShowProperties(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property
    Public Property TypeContent() As Type_Content
        Get
            Return mTypeContent
        End Get
        Set(ByVal value As Type_Content)

            mTypeContent = value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before tiles are matched, because FitInSection calls Contains on it.
    ''' </summary>
    Public Property ListTitle() As List(Of String)
        Get
            Return mListTitle
        End Get
        Set(ByVal value As List(Of String))
            ' The list is kept by reference, so titles the caller adds to the same list later are
            ' seen when tiles match against this section.
            mListTitle = value
        End Set
    End Property

    Public Property Level() As Integer
        Get
            Return mLevel
        End Get
        Set(ByVal value As Integer)
            mLevel = value
        End Set
    End Property
    Public Property ForceTerminal() As cTerminal
        Get
            ' A terminal with ID 0 is never Nothing and stands for no forced terminal, which tiles
            ' test for.
            If mForceTerminal Is Nothing Then
                mForceTerminal = New cTerminal
                mForceTerminal.ID = 0
            End If
            Return mForceTerminal
        End Get
        Set(ByVal value As cTerminal)
            mForceTerminal = value
        End Set
    End Property


    Private Sub usrFlowSection_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        ' Clicked passes the original sender on, while ShowProperties passes the section itself.
        RaiseEvent Clicked(sender, e)
    End Sub

    Private Sub usrFlowSection_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
        RaiseEvent ShowProperties(Me, e)
    End Sub

    Private Sub usrFlowSection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
