''' <summary>
''' Listens on a TCP port and answers each XML message through HandleXMLobject.
''' </summary>
Public Class cRPCserver

    Public mPort As Integer
    Protected rAnswer As String

    Public Sub StartServer(ByVal Port As Integer)
        Throw New NotImplementedException
    End Sub

    Protected Overridable Sub HandleXMLobject(ByVal XMLstr As String, ByVal Client As String)
    End Sub

End Class

''' <summary>
''' Sends an XML message to a cRPCserver and returns its answer.
''' </summary>
Public Class cRpcClient

    Public Sub Init(ByVal Host As String, ByVal Port As Integer)
        Throw New NotImplementedException
    End Sub

    Public Function SendMessage(ByVal Message As String, ByVal WaitForAnswer As Boolean) As String
        Throw New NotImplementedException
    End Function

End Class
