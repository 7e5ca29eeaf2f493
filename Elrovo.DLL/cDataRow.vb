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

    Public Function GetData(ByVal FieldName As String) As FieldValue
        Throw New NotImplementedException
    End Function

End Class
