Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

''' <summary>
''' A document of cPage pages printed through System.Drawing.Printing.
''' </summary>
Public Class cDocumentToPrint

    Public Property Landscape As Boolean

    Public Sub New(ByVal Settings As PrinterSettings)
    End Sub

    Public Sub AddPage(ByVal Page As cPage)
        Throw New NotImplementedException
    End Sub

    Public Sub Print()
        Throw New NotImplementedException
    End Sub

End Class

''' <summary>
''' One printed page: strings, rectangles, lines and images at their coordinates.
''' </summary>
Public Class cPage

    Public Class PageInfo
        Public Shared ReadOnly Property PageNumber() As String
            Get
                Throw New NotImplementedException
            End Get
        End Property
        Public Shared ReadOnly Property PageNBR() As String
            Get
                Throw New NotImplementedException
            End Get
        End Property
    End Class

    Public Sub AddElementString(ByVal Text As String, ByVal X As Integer, ByVal Y As Integer, ByVal Font As Font, ByVal Brush As Brush)
        Throw New NotImplementedException
    End Sub

    Public Sub AddElementStringCenter(ByVal Text As String, ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal Font As Font, ByVal Brush As Brush)
        Throw New NotImplementedException
    End Sub

    Public Sub AddElementStringRight(ByVal Text As String, ByVal X As Integer, ByVal Y As Integer, ByVal Font As Font, ByVal Brush As Brush)
        Throw New NotImplementedException
    End Sub

    Public Sub AddElementRectangle(ByVal BorderWidth As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, Optional ByVal Filled As Boolean = False, Optional ByVal BorderColor As Color = Nothing, Optional ByVal FillBrush As Brush = Nothing)
        Throw New NotImplementedException
    End Sub

    Public Sub AddElementLine(ByVal LineColor As Color, ByVal LineWidth As Integer, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, Optional ByVal DashStyle As DashStyle = DashStyle.Solid)
        Throw New NotImplementedException
    End Sub

    Public Sub AddElementImage(ByVal Picture As Image, ByVal X As Integer, ByVal Y As Integer)
        Throw New NotImplementedException
    End Sub

End Class
