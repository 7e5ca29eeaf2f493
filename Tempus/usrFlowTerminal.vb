' Shows one terminal's name and turns clicks and double-clicks on itself, its picture and its
' label into two events, Clicked and ShowProperties. Setting Terminal updates the label. Reading
' it with none set creates a terminal with ID 0 and keeps it.
Option Explicit On
Public Class usrFlowTerminal
#Region " Fields "
    Private mTerminal As cTerminal
    ''' <summary>
    ''' Held apart from Terminal.ID; it is only stored and returned here.
    ''' </summary>
    Private mID As Integer
#End Region

#Region " Events "
    Event Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
    Event ShowProperties(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region " Properties "
    Public Property ID() As Integer
        Get
            Return mID
        End Get
        Set(ByVal value As Integer)
            mID = value
        End Set
    End Property

    Public Property Terminal() As cTerminal
        Get
            ' The created default is kept, so repeated reads return the same object.
            If mTerminal Is Nothing Then
                mTerminal = New cTerminal
                mTerminal.ID = 0
            End If
            Return mTerminal
        End Get

        Set(ByVal value As cTerminal)
            mTerminal = value
            Me.SetTerminal()
        End Set
    End Property
#End Region

#Region " Methods "
    Public Sub SetTerminal()
        ' Reads mTerminal directly rather than through Terminal, so it never creates the default
        ' object.
        Me.lblName.Text = mTerminal.Name
    End Sub
#End Region

#Region " Functions "

#End Region

#Region " Events "
    Private Sub usrFlowTerminal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' Passes the original sender. The label and picture handlers pass Me, so listeners get
        ' this control for a click on any part of it.
        RaiseEvent Clicked(sender, e)
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        RaiseEvent Clicked(Me, e)
    End Sub
    Private Sub usrFlowTerminal_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        ' Double-clicks on the control, its label or its picture all report Me as sender.
        RaiseEvent ShowProperties(Me, e)
    End Sub


    Private Sub usrFlowTerminal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub lblName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblName.Click
        RaiseEvent Clicked(Me, e)
    End Sub
    Private Sub lblName_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblName.DoubleClick
        RaiseEvent ShowProperties(Me, e)
    End Sub
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        RaiseEvent ShowProperties(Me, e)
    End Sub
#End Region

#Region " Procedures "

#End Region
End Class
