''' <summary>
''' One row of a query: a value per column.
''' </summary>
Public Class cDataRow

    Private mDataRow As New List(Of FieldValue)

    Public Property DataRow() As List(Of FieldValue)
        Get
            Return mDataRow
        End Get
        Set(ByVal value As List(Of FieldValue))
            mDataRow = value
        End Set
    End Property

    ''' <summary>
    ''' The column of that name, whatever its case; Nothing when the row has none.
    ''' </summary>
    Public Function GetData(ByVal FieldName As String) As FieldValue
        Return mDataRow.Find(Function(f) String.Compare(f.Field, FieldName, True) = 0)
    End Function

End Class
