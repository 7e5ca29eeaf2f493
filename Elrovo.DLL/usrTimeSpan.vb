''' <summary>
''' Shows and edits a duration in hours and minutes.
''' </summary>
Public Class usrTimeSpan
    Inherits UserControl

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

End Class
