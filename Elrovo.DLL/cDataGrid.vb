''' <summary>
''' The rows a query returned.
''' </summary>
Public Class cDataGrid

    Private mGridOfData As New List(Of cDataRow)

    Public Property GridOfData() As List(Of cDataRow)
        Get
            Return mGridOfData
        End Get
        Set(ByVal value As List(Of cDataRow))
            mGridOfData = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing when the row does not exist.
    ''' </summary>
    Public Function GetRow(ByVal Index As Integer) As cDataRow
        If Index < 0 Or Index >= mGridOfData.Count Then Return Nothing
        Return mGridOfData(Index)
    End Function

End Class
