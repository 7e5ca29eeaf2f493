''' <summary>
''' Text helpers used by the program's printing and set-up code.
''' </summary>
Public Class Common

    ''' <summary>
    ''' The Index-th (0-based) section of Text cut at Separator: ("Tempus.cDept", "."c, 1) gives
    ''' "cDept". "" when there is no such section.
    ''' </summary>
    Public Function GetSectionString(ByVal Text As String, ByVal Separator As Char, ByVal Index As Integer) As String
        Dim mSections() As String = Text.Split(Separator)
        If Index < 0 Or Index >= mSections.Length Then Return ""
        Return mSections(Index)
    End Function

    ''' <summary>
    ''' Width of Text in Font, in hundredths of an inch (the unit of a printed cPage), measured on
    ''' MeasureImage.
    ''' </summary>
    Public Function GetTextWidth(ByVal MeasureImage As Image, ByVal Text As String, ByVal Font As Font) As Integer
        Using mBitmap As New Bitmap(MeasureImage), g As Graphics = Graphics.FromImage(mBitmap)
            Return CInt(Math.Ceiling(g.MeasureString(Text, Font).Width * 100 / g.DpiX))
        End Using
    End Function

    ''' <summary>
    ''' Cuts Text into lines no wider than MaxWidth (same unit as GetTextWidth), at spaces and at
    ''' the text's own line breaks. An empty text gives no line.
    ''' </summary>
    Public Function StringWrap(ByVal MeasureImage As Image, ByVal Text As String, ByVal Font As Font, ByVal MaxWidth As Integer) As List(Of String)
        Dim mLines As New List(Of String)
        If String.IsNullOrEmpty(Text) Then Return mLines
        For Each mParagraph As String In Text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
            Dim mLine As String = ""
            For Each mWord As String In mParagraph.Split(" "c)
                If mLine <> "" AndAlso GetTextWidth(MeasureImage, mLine & " " & mWord, Font) > MaxWidth Then
                    mLines.Add(mLine)
                    mLine = mWord
                ElseIf mLine = "" Then
                    mLine = mWord
                Else
                    mLine &= " " & mWord
                End If
            Next
            mLines.Add(mLine)
        Next
        Return mLines
    End Function

End Class
