''' <summary>
''' Text helpers used by the program's printing and set-up code.
''' </summary>
Public Class Common

    Public Function GetSectionString(ByVal Text As String, ByVal Separator As Char, ByVal Index As Integer) As String
        Throw New NotImplementedException
    End Function

    Public Function GetTextWidth(ByVal MeasureImage As Image, ByVal Text As String, ByVal Font As Font) As Integer
        Throw New NotImplementedException
    End Function

    Public Function StringWrap(ByVal MeasureImage As Image, ByVal Text As String, ByVal Font As Font, ByVal MaxWidth As Integer) As List(Of String)
        Throw New NotImplementedException
    End Function

End Class
