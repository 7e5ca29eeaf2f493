''' <summary>
''' Shows and edits a duration in hours and minutes.
''' </summary>
Public Class usrTimeSpan
    Inherits UserControl
    Implements IMessageFilter

    Private WithEvents numHours As New NumericUpDown
    Private lblSeparator As New Label
    Private WithEvents numMinutes As New NumericUpDown

    Public Sub New()
        numHours.Maximum = 999999
        numMinutes.Maximum = 59
        lblSeparator.Text = "h"
        lblSeparator.AutoSize = True
        Me.Controls.Add(numHours)
        Me.Controls.Add(lblSeparator)
        Me.Controls.Add(numMinutes)
        Me.Size = New Size(157, 28)
    End Sub

    ''' <summary>
    ''' Whole hours (days folded into hours) and minutes; seconds are dropped.
    ''' </summary>
    Public Property Value() As TimeSpan
        Get
            Return New TimeSpan(CInt(numHours.Value), CInt(numMinutes.Value), 0)
        End Get
        Set(ByVal value As TimeSpan)
            numHours.Value = Math.Floor(value.TotalHours)
            numMinutes.Value = value.Minutes
        End Set
    End Property

    ' Hours take what the minutes and the separator leave.
    Private Sub LayoutFields(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize, Me.FontChanged
        Dim mMinutesWidth As Integer = Math.Min(TextRenderer.MeasureText("000", Me.Font).Width + 20, Me.ClientSize.Width \ 2)
        numMinutes.Width = mMinutesWidth
        numMinutes.Left = Me.ClientSize.Width - mMinutesWidth
        lblSeparator.Left = numMinutes.Left - lblSeparator.Width
        lblSeparator.Top = (numMinutes.Height - lblSeparator.Height) \ 2
        numHours.Left = 0
        numHours.Width = Math.Max(0, lblSeparator.Left)
    End Sub

    ' Under Mono a double-click in a field's text box runs the text box's word selection, which can
    ' throw (IndexOutOfRange) and end the program. While the control has a window, a double-click
    ' there selects the field's whole number instead and goes no further.
    Private Sub WatchDoubleClicks(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleCreated
        Application.AddMessageFilter(Me)
    End Sub

    Private Sub StopWatchingDoubleClicks(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleDestroyed
        Application.RemoveMessageFilter(Me)
    End Sub

    Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Const WM_LBUTTONDBLCLK As Integer = &H203
        If m.Msg <> WM_LBUTTONDBLCLK Then Return False
        For Each lField As NumericUpDown In New NumericUpDown() {numHours, numMinutes}
            For Each lBox As Control In lField.Controls
                If TypeOf lBox Is TextBox AndAlso lBox.IsHandleCreated AndAlso lBox.Handle = m.HWnd Then
                    lField.Select(0, lField.Text.Length)
                    Return True
                End If
            Next
        Next
        Return False
    End Function

End Class
