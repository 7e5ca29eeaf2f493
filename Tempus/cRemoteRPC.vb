''' <summary>
''' Turns each XML request from the base server into a cRPCcommand and raises ExecCmd with a fresh
''' reply object that handlers fill by reference. It then serializes that reply into rAnswer.
''' </summary>
Public Class cRemoteRPC
    Inherits Elrovo.DLL.cRPCserver


    Public Event ExecCmd(ByVal RpcCommand As cRPCcommand, ByRef RetRpcCommand As cRPCcommand)
    Private mXml As Elrovo.DLL.cXml
    Public Sub New()
        MyBase.New()
        mXml = New Elrovo.DLL.cXml
    End Sub

    Private mRpcCommand As cRPCcommand
    Private mRetRpcCommand As cRPCcommand

    Protected Overrides Sub HandleXMLobject(ByVal XMLstr As String, ByVal Client As String)

        mRpcCommand = New cRPCcommand
        mRetRpcCommand = New cRPCcommand
        mXml.Deserialize(XMLstr, mRpcCommand)
        RaiseEvent ExecCmd(mRpcCommand, mRetRpcCommand)

        Me.rAnswer = mXml.Serialize(mRetRpcCommand)
        Debug.Print(mRetRpcCommand.Value)

        Windows.Forms.Application.DoEvents()

    End Sub

End Class
