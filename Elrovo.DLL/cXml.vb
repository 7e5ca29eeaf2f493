''' <summary>
''' XML serialization of the program's objects.
''' </summary>
Public Class cXml

    Public Function Serialize(ByVal Obj As Object) As String
        Using oWriter As New IO.StringWriter
            Dim oSerializer As New Xml.Serialization.XmlSerializer(Obj.GetType)
            oSerializer.Serialize(oWriter, Obj)
            Return oWriter.ToString
        End Using
    End Function

    ''' <summary>
    ''' Obj is replaced by the object the text describes, of the same type as Obj.
    ''' </summary>
    Public Sub Deserialize(ByVal XmlText As String, ByRef Obj As Object)
        Using oReader As New IO.StringReader(XmlText)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(Obj.GetType)
            Obj = oSerializer.Deserialize(oReader)
        End Using
    End Sub

End Class
