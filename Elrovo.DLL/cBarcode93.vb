''' <summary>
''' Draws a Code 93 barcode.
''' </summary>
Public Class cBarcode93

    Private mWidth As Integer

    Public Sub New(ByVal BarWidth As Integer)
    End Sub

    Public ReadOnly Property Width() As Integer
        Get
            Return mWidth
        End Get
    End Property

    Public Function GenerateBarcode(ByVal Code As String, ByVal Width As Integer, ByVal Height As Integer) As Image
        Throw New NotImplementedException
    End Function

End Class
