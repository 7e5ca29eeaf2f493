''' <summary>
''' An element of an HTML report page.
''' </summary>
Public MustInherit Class cHtmlElement

    ''' <summary>
    ''' Left and alLeft, Center and alCenter, and Right and alRight share numbers, so HtmlAlign and
    ''' the Left/Right comparisons in cHtmlLine treat each pair alike.
    ''' </summary>
    Public Enum ObjAlignement
        Left = 0
        alLeft = 0
        Center = 1
        alCenter = 1
        Right = 2
        alRight = 2
    End Enum

    ''' <summary>
    ''' cHtmlTableCell writes these names lower-cased as the CSS vertical-align value. The default,
    ''' Middle (0), gives "middle". Each value has one name, which keeps ToString predictable; an
    ''' alias could change the CSS written.
    ''' </summary>
    Public Enum ObjVerticalAlignement
        Middle = 0
        Top = 1
        Bottom = 2
    End Enum

    ''' <summary>
    ''' bsPlain and Solid share 0. A cell writes "inset" only for Inset (1) and "solid" for
    ''' everything else.
    ''' </summary>
    Public Enum BorderStyle
        bsPlain = 0
        Solid = 0
        Inset = 1
    End Enum

    ''' <summary>
    ''' Containers call this on their children in the order they were added and concatenate the
    ''' results, so each element must return complete HTML.
    ''' </summary>
    Public MustOverride Function GetHtmlTag() As String

    ''' <summary>
    ''' "#RRGGBB" for a set colour, "" for an unset one (Color.Empty).
    ''' </summary>
    Protected Shared Function HtmlColor(ByVal uColor As Color) As String
        ' IsEmpty is true only for Color.Empty, so Color.Black still gives "#000000". Alpha is
        ' dropped; Color.FromArgb(255, 128, 0) gives "#FF8000".
        If uColor.IsEmpty Then Return ""
        Return "#" & uColor.R.ToString("X2") & uColor.G.ToString("X2") & uColor.B.ToString("X2")
    End Function

    Protected Shared Function HtmlAlign(ByVal Alignement As ObjAlignement) As String
        ' Any value other than Center (1) or Right (2) falls to "left".
        Select Case Alignement
            Case ObjAlignement.Center
                Return "center"
            Case ObjAlignement.Right
                Return "right"
            Case Else
                Return "left"
        End Select
    End Function

End Class

''' <summary>
''' A whole HTML page holding the elements added to it, in order.
''' </summary>
Public Class cHtmlDocument

    Private mTitle As String
    Private mElements As New List(Of cHtmlElement)

    Public Sub New(ByVal Title As String)
        mTitle = Title
    End Sub

    Public Sub AddElement(ByVal Element As cHtmlElement)
        mElements.Add(Element)
    End Sub

    ''' <summary>
    ''' Rebuilt on every read. Only the title is encoded here, because each element encodes its own
    ''' text. The meta tag declares UTF-8, so the string should be written out in that encoding.
    ''' </summary>
    Public ReadOnly Property DocumentText() As String
        Get
            Dim mBody As New System.Text.StringBuilder
            For Each mElement As cHtmlElement In mElements
                mBody.Append(mElement.GetHtmlTag)
            Next
            Return "<!DOCTYPE html>" & vbCrLf & "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>" & _
                   System.Net.WebUtility.HtmlEncode(mTitle) & "</title></head>" & vbCrLf & "<body>" & mBody.ToString & "</body></html>"
        End Get
    End Property

End Class

''' <summary>
''' A table; TableWidth is a percentage of the page (0 = as wide as its content).
''' </summary>
Public Class cHtmlTable
    Inherits cHtmlElement

    Public Property BorderColor As Color
    Public Property BorderWidth As Integer
    Public Property TableWidth As Integer

    Private mRows As New List(Of cHtmlTableRow)

    Public Sub AddRow(ByVal Row As cHtmlTableRow)
        mRows.Add(Row)
    End Sub

    Public Overrides Function GetHtmlTag() As String
        Dim mTag As New System.Text.StringBuilder
        ' Zero cell spacing and collapsed borders make adjacent cell borders merge into one line.
        mTag.Append("<table cellspacing=""0"" cellpadding=""2"" style=""border-collapse:collapse;")
        If TableWidth > 0 Then mTag.Append("width:" & TableWidth & "%;")
        ' A BorderWidth of 0 or less writes no table border, and an unset BorderColor falls back
        ' to black. BorderWidth 1 with Color.Red gives "border:1px solid #FF0000;".
        If BorderWidth > 0 Then mTag.Append("border:" & BorderWidth & "px solid " & If(BorderColor.IsEmpty, "#000000", HtmlColor(BorderColor)) & ";")
        ' Closes the style attribute and the opening tag. The style is never empty, because
        ' border-collapse is always written.
        mTag.Append(""">")
        For Each mRow As cHtmlTableRow In mRows
            mTag.Append(mRow.GetHtmlTag)
        Next
        mTag.Append("</table>" & vbCrLf)
        Return mTag.ToString
    End Function

End Class

''' <summary>
''' A table row; Height in pixels (0 = as high as its content).
''' </summary>
Public Class cHtmlTableRow
    Inherits cHtmlElement

    Public Property Height As Integer

    Private mColumns As New List(Of cHtmlTableCell)

    Public Sub AddColumn(ByVal Cell As cHtmlTableCell)
        mColumns.Add(Cell)
    End Sub

    ''' <summary>
    ''' Adds a default cell, which has BorderSize 0 and so no border. Its text is empty, so it
    ''' renders as "&amp;nbsp;".
    ''' </summary>
    Public Sub AddEmptyColumn()
        mColumns.Add(New cHtmlTableCell)
    End Sub

    ''' <summary>
    ''' Includes cells added by AddEmptyColumn.
    ''' </summary>
    Public ReadOnly Property ColumnsCount() As Integer
        Get
            Return mColumns.Count
        End Get
    End Property

    Public Overrides Function GetHtmlTag() As String
        Dim mTag As New System.Text.StringBuilder
        If Height > 0 Then
            mTag.Append("<tr style=""height:" & Height & "px"">")
        Else
            mTag.Append("<tr>")
        End If
        For Each mCell As cHtmlTableCell In mColumns
            mTag.Append(mCell.GetHtmlTag)
        Next
        mTag.Append("</tr>" & vbCrLf)
        Return mTag.ToString
    End Function

End Class

''' <summary>
''' A table cell holding a text and/or elements; CellWidth is a percentage of the table.
''' </summary>
Public Class cHtmlTableCell
    Inherits cHtmlElement

    Public Property BackGroundColor As Color
    Public Property BorderColor As Color
    Public Property BorderSize As Integer
    Public Property CellWidth As Integer
    Public Property Style As cHtmlElement.BorderStyle
    Public Property vAlign As cHtmlElement.ObjVerticalAlignement

    ''' <summary>
    ''' Starts as "" so that cells made by the constructors without a text still count as empty.
    ''' </summary>
    Private mText As String = ""
    Private mElements As New List(Of cHtmlElement)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Border defaults to 1 px solid here, while the parameterless constructor leaves BorderSize at
    ''' 0.
    ''' </summary>
    Public Sub New(ByVal BorderColor As Color, ByVal BackGroundColor As Color, Optional ByVal BorderSize As Integer = 1, Optional ByVal Style As cHtmlElement.BorderStyle = cHtmlElement.BorderStyle.Solid)
        Me.BorderColor = BorderColor
        Me.BackGroundColor = BackGroundColor
        Me.BorderSize = BorderSize
        Me.Style = Style
    End Sub

    Public Sub New(ByVal Text As String, ByVal BorderColor As Color, ByVal BackGroundColor As Color, ByVal BorderSize As Integer, ByVal Style As cHtmlElement.BorderStyle)
        Me.New(BorderColor, BackGroundColor, BorderSize, Style)
        mText = Text
    End Sub

    Public Sub AddElement(ByVal Element As cHtmlElement)
        mElements.Add(Element)
    End Sub

    Public ReadOnly Property IsEmpty() As Boolean
        Get
            ' True only with no text and no child elements.
            Return mElements.Count = 0 And mText = ""
        End Get
    End Property

    Public Overrides Function GetHtmlTag() As String
        Dim mTag As New System.Text.StringBuilder
        mTag.Append("<td style=""")
        ' The style is built as width, border, background, then vertical-align, which is always
        ' written. CellWidth 50, BorderSize 1, Inset, no BorderColor, White and Top give
        ' "width:50%;border:1px inset #000000;background-color:#FFFFFF;vertical-align:top".
        If CellWidth > 0 Then mTag.Append("width:" & CellWidth & "%;")
        If BorderSize > 0 Then mTag.Append("border:" & BorderSize & "px " & If(Style = cHtmlElement.BorderStyle.Inset, "inset", "solid") & " " & If(BorderColor.IsEmpty, "#000000", HtmlColor(BorderColor)) & ";")
        If Not BackGroundColor.IsEmpty Then mTag.Append("background-color:" & HtmlColor(BackGroundColor) & ";")
        mTag.Append("vertical-align:" & vAlign.ToString.ToLower & """>")
        ' A non-breaking space so an empty cell still gets height and its borders drawn.
        If IsEmpty Then mTag.Append("&nbsp;")
        ' Encoded, so markup in the text shows as literal characters. Line breaks are not turned
        ' into <br> here, unlike in cHtmlText.
        mTag.Append(System.Net.WebUtility.HtmlEncode(mText))
        For Each mElement As cHtmlElement In mElements
            mTag.Append(mElement.GetHtmlTag)
        Next
        mTag.Append("</td>")
        Return mTag.ToString
    End Function

End Class

''' <summary>
''' A paragraph of text in the given font and alignment; an empty text makes a blank line.
''' </summary>
Public Class cHtmlText
    Inherits cHtmlElement

    Private mText As String
    Private mFont As Font
    Private mAlignement As cHtmlElement.ObjAlignement

    Public Sub New(ByVal Text As String)
        mText = Text
    End Sub

    Public Sub New(ByVal Text As String, ByVal Font As Font, ByVal Alignement As cHtmlElement.ObjAlignement)
        mText = Text
        mFont = Font
        mAlignement = Alignement
    End Sub

    Public Overrides Function GetHtmlTag() As String
        ' A zero margin stacks paragraphs without the browser's default spacing.
        Dim mStyle As String = "margin:0;text-align:" & HtmlAlign(mAlignement) & ";"
        If Not mFont Is Nothing Then
            ' The invariant culture keeps the decimal point, for example "8.25pt", where a
            ' comma-decimal culture would write "8,25". Only bold, italic and underline carry over
            ' from the font.
            mStyle &= "font-family:'" & mFont.OriginalFontName & "';font-size:" & mFont.SizeInPoints.ToString(Globalization.CultureInfo.InvariantCulture) & "pt;" & _
                      "font-weight:" & If(mFont.Bold, "bold", "normal") & ";font-style:" & If(mFont.Italic, "italic", "normal") & ";"
            If mFont.Underline Then mStyle &= "text-decoration:underline;"
        End If
        ' A non-breaking space keeps a blank line one line high in the font.
        If String.IsNullOrEmpty(mText) Then Return "<div style=""" & mStyle & """>&nbsp;</div>" & vbCrLf
        ' Encoding comes before the replacements so the inserted <br> tags are not escaped. CrLf
        ' is replaced first so "a" & vbCrLf & "b" gives "a<br>b", with one break, not two.
        Return "<div style=""" & mStyle & """>" & System.Net.WebUtility.HtmlEncode(mText).Replace(vbCrLf, "<br>").Replace(vbLf, "<br>") & "</div>" & vbCrLf
    End Function

End Class

''' <summary>
''' A horizontal rule Width pixels long.
''' </summary>
Public Class cHtmlLine
    Inherits cHtmlElement

    Private mAlignement As cHtmlElement.ObjAlignement
    Private mWidth As Integer

    Public Sub New(ByVal Alignement As cHtmlElement.ObjAlignement, ByVal Width As Integer)
        mAlignement = Alignement
        mWidth = Width
    End Sub

    Public Overrides Function GetHtmlTag() As String
        ' Width goes out both as an attribute and as CSS. Left gives margin-left 0 and
        ' margin-right auto, Right the reverse, and Center auto on both sides. Width 200 with
        ' Center gives width:200px;margin-left:auto;margin-right:auto.
        Return "<hr align=""" & HtmlAlign(mAlignement) & """ width=""" & mWidth & """ style=""width:" & mWidth & "px;margin-left:" & _
               If(mAlignement = cHtmlElement.ObjAlignement.Left, "0", "auto") & ";margin-right:" & If(mAlignement = cHtmlElement.ObjAlignement.Right, "0", "auto") & """>" & vbCrLf
    End Function

End Class
