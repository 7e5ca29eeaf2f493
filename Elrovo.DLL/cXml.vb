''' <summary>
''' XML serialization of the program's objects.
''' </summary>
Public Class cXml

    Public Function Serialize(ByVal Obj As Object) As String
        Throw New NotImplementedException
    End Function

    Public Sub Deserialize(ByVal XmlText As String, ByRef Obj As Object)
        Throw New NotImplementedException
    End Sub

    Public Sub SerializeToFile(ByVal Obj As Object, ByVal FileName As String, ByVal ThrowOnError As Boolean)
        Throw New NotImplementedException
    End Sub

End Class
