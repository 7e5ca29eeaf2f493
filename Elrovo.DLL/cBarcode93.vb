''' <summary>
''' Draws a Code 93 barcode.
''' </summary>
Public Class cBarcode93

    Private mWidth As Integer
    Private mBarWidth As Integer

    ' Values 0 to 42 are these characters; 43 to 46 are the shifts ($) (%) (/) (+).
    Private Const mCharacters As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-. $/+%"
    Private Shared ReadOnly mPatterns() As String = { _
        "100010100", "101001000", "101000100", "101000010", "100101000", "100100100", "100100010", "101010000", _
        "100010010", "100001010", "110101000", "110100100", "110100010", "110010100", "110010010", "110001010", _
        "101101000", "101100100", "101100010", "100110100", "100011010", "101011000", "101001100", "101000110", _
        "100101100", "100010110", "110110100", "110110010", "110101100", "110100110", "110010110", "110011010", _
        "101101100", "101100110", "100110110", "100111010", "100101110", "111010100", "111010010", "111001010", _
        "101101110", "101110110", "110101110", "100100110", "111011010", "111010110", "100110010"}
    Private Const mStartStop As String = "101011110"

    ''' <summary>
    ''' BarWidth: width in pixels of the narrowest bar.
    ''' </summary>
    Public Sub New(ByVal BarWidth As Integer)
        mBarWidth = BarWidth
    End Sub

    ''' <summary>
    ''' Width in pixels of the last barcode generated (its image is as wide).
    ''' </summary>
    Public ReadOnly Property Width() As Integer
        Get
            Return mWidth
        End Get
    End Property

    ''' <summary>
    ''' The barcode of Code (with its two check characters), Height pixels high and at most Width
    ''' pixels wide, black on white, without quiet zones. Lower-case letters are sent shifted.
    ''' </summary>
    Public Function GenerateBarcode(ByVal Code As String, ByVal Width As Integer, ByVal Height As Integer) As Image
        Dim mValues As New List(Of Integer)
        For Each c As Char In Code
            If Char.IsLower(c) Then mValues.Add(46)
            mValues.Add(mCharacters.IndexOf(Char.ToUpper(c)))
        Next
        mValues.Add(CheckValue(mValues, 20))
        mValues.Add(CheckValue(mValues, 15))

        Dim mBits As New System.Text.StringBuilder(mStartStop)
        For Each v As Integer In mValues
            mBits.Append(mPatterns(v))
        Next
        mBits.Append(mStartStop & "1")

        Dim mModule As Integer = mBarWidth
        If mBits.Length * mModule > Width Then mModule = Math.Max(1, Width \ mBits.Length)
        mWidth = mBits.Length * mModule

        Dim mImage As New Bitmap(mWidth, Height)
        Using g As Graphics = Graphics.FromImage(mImage)
            g.Clear(Color.White)
            For i As Integer = 0 To mBits.Length - 1
                If mBits(i) = "1"c Then g.FillRectangle(Brushes.Black, i * mModule, 0, mModule, Height)
            Next
        End Using
        Return mImage
    End Function

    ''' <summary>
    ''' Modulo 47 sum of the values weighted 1, 2, 3 ... MaxWeight, 1, 2 ... from the right.
    ''' </summary>
    Private Function CheckValue(ByVal Values As List(Of Integer), ByVal MaxWeight As Integer) As Integer
        Dim mSum As Integer = 0
        For i As Integer = 0 To Values.Count - 1
            mSum += Values(Values.Count - 1 - i) * (i Mod MaxWeight + 1)
        Next
        Return mSum Mod 47
    End Function

End Class
