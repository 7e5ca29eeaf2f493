Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

''' <summary>
''' A document of cPage pages printed through System.Drawing.Printing.
''' Page coordinates are in hundredths of an inch, the printer's default unit.
''' </summary>
Public Class cDocumentToPrint

    Public Property Landscape As Boolean

    Private mSettings As PrinterSettings
    Private mPages As New List(Of cPage)
    Private mPageIndex As Integer
    Private WithEvents mPrintDocument As PrintDocument

    Public Sub New(ByVal Settings As PrinterSettings)
        mSettings = Settings
    End Sub

    Public Sub AddPage(ByVal Page As cPage)
        mPages.Add(Page)
    End Sub

    Public Sub Print()
        mPrintDocument = New PrintDocument
        mPrintDocument.PrinterSettings = mSettings
        mPrintDocument.DefaultPageSettings.Landscape = Landscape
        mPageIndex = 0
        mPrintDocument.Print()
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles mPrintDocument.PrintPage
        ' Drawn in points: Mono's printer graphics place text at the wrong scale in the default unit.
        e.Graphics.PageUnit = GraphicsUnit.Point
        mPages(mPageIndex).Draw(e.Graphics, mPageIndex + 1, mPages.Count)
        mPageIndex += 1
        e.HasMorePages = mPageIndex < mPages.Count
    End Sub

End Class

''' <summary>
''' One printed page: strings, rectangles, lines and images at their coordinates.
''' </summary>
Public Class cPage

    ''' <summary>
    ''' Placeholders to put in a page's strings; they print as the page's number and the
    ''' document's page count.
    ''' </summary>
    Public Class PageInfo
        Public Shared ReadOnly Property PageNumber() As String
            Get
                Return "[#PageNumber#]"
            End Get
        End Property
        Public Shared ReadOnly Property PageNBR() As String
            Get
                Return "[#PageNBR#]"
            End Get
        End Property
    End Class

    Private mElements As New List(Of Action(Of Graphics, Integer, Integer))
    ' Points per hundredth of an inch.
    Private Const mScale As Single = 0.72F

    Friend Sub Draw(ByVal g As Graphics, ByVal PageNumber As Integer, ByVal PageCount As Integer)
        For Each mElement As Action(Of Graphics, Integer, Integer) In mElements
            mElement(g, PageNumber, PageCount)
        Next
    End Sub

    Private Shared Function FillPageInfo(ByVal Text As String, ByVal PageNumber As Integer, ByVal PageCount As Integer) As String
        Return Text.Replace(PageInfo.PageNumber, PageNumber.ToString).Replace(PageInfo.PageNBR, PageCount.ToString)
    End Function

    Public Sub AddElementString(ByVal Text As String, ByVal X As Integer, ByVal Y As Integer, ByVal Font As Font, ByVal Brush As Brush)
        mElements.Add(Sub(g, n, c) g.DrawString(FillPageInfo(Text & "", n, c), Font, Brush, X * mScale, Y * mScale))
    End Sub

    Public Sub AddElementStringCenter(ByVal Text As String, ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal Font As Font, ByVal Brush As Brush)
        Dim mFormat As New StringFormat
        mFormat.Alignment = StringAlignment.Center
        mFormat.LineAlignment = StringAlignment.Center
        mElements.Add(Sub(g, n, c) g.DrawString(FillPageInfo(Text & "", n, c), Font, Brush, New RectangleF(X * mScale, Y * mScale, Width * mScale, Height * mScale), mFormat))
    End Sub

    ''' <summary>
    ''' The text ends at X.
    ''' </summary>
    Public Sub AddElementStringRight(ByVal Text As String, ByVal X As Integer, ByVal Y As Integer, ByVal Font As Font, ByVal Brush As Brush)
        Dim mFormat As New StringFormat
        mFormat.Alignment = StringAlignment.Far
        mElements.Add(Sub(g, n, c) g.DrawString(FillPageInfo(Text & "", n, c), Font, Brush, X * mScale, Y * mScale, mFormat))
    End Sub

    ''' <summary>
    ''' Filled with FillBrush when Filled, then framed with BorderColor (black when not given).
    ''' </summary>
    Public Sub AddElementRectangle(ByVal BorderWidth As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, Optional ByVal Filled As Boolean = False, Optional ByVal BorderColor As Color = Nothing, Optional ByVal FillBrush As Brush = Nothing)
        If BorderColor.IsEmpty Then BorderColor = Color.Black
        mElements.Add(Sub(g, n, c)
                          If Filled Then g.FillRectangle(FillBrush, X * mScale, Y * mScale, Width * mScale, Height * mScale)
                          g.DrawRectangle(New Pen(BorderColor, BorderWidth * mScale), X * mScale, Y * mScale, Width * mScale, Height * mScale)
                      End Sub)
    End Sub

    Public Sub AddElementLine(ByVal LineColor As Color, ByVal LineWidth As Integer, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, Optional ByVal DashStyle As DashStyle = DashStyle.Solid)
        Dim mPen As New Pen(LineColor, LineWidth * mScale)
        mPen.DashStyle = DashStyle
        mElements.Add(Sub(g, n, c) g.DrawLine(mPen, X1 * mScale, Y1 * mScale, X2 * mScale, Y2 * mScale))
    End Sub

    ''' <summary>
    ''' One pixel of the picture takes one unit of the page.
    ''' </summary>
    Public Sub AddElementImage(ByVal Picture As Image, ByVal X As Integer, ByVal Y As Integer)
        mElements.Add(Sub(g, n, c) g.DrawImage(Picture, X * mScale, Y * mScale, Picture.Width * mScale, Picture.Height * mScale))
    End Sub

End Class
