Imports System.Net
Imports System.Net.Sockets
Imports System.IO
Imports System.Threading

''' <summary>
''' Listens on a TCP port and answers each XML message through HandleXMLobject.
''' A message and its answer each travel as one string written by BinaryWriter.Write(String)
''' (length-prefixed UTF-8); cRpcClient speaks the same.
''' </summary>
Public Class cRPCserver

    Public mPort As Integer
    Protected rAnswer As String

    Private mListener As TcpListener
    Private mLock As New Object

    ''' <summary>
    ''' Starts listening on Port (all addresses) and returns; clients are served on background
    ''' threads.
    ''' </summary>
    Public Sub StartServer(ByVal Port As Integer)
        mPort = Port
        mListener = New TcpListener(IPAddress.Any, Port)
        mListener.Start()
        Dim mThread As New Thread(AddressOf AcceptClients)
        mThread.IsBackground = True
        mThread.Start()
    End Sub

    ''' <summary>
    ''' Stops listening and frees the port at once, so that a new instance can listen on it.
    ''' </summary>
    Public Sub StopServer()
        mListener.Stop()
    End Sub

    Private Sub AcceptClients()
        Do
            Dim mClient As TcpClient
            Try
                mClient = mListener.AcceptTcpClient()
            Catch ex As Exception
                Exit Sub ' StopServer closed the listener
            End Try
            Dim mThread As New Thread(AddressOf ServeClient)
            mThread.IsBackground = True
            mThread.Start(mClient)
        Loop
    End Sub

    ' One message per connection: read it, let HandleXMLobject set rAnswer, send rAnswer back.
    Private Sub ServeClient(ByVal State As Object)
        Dim mClient As TcpClient = State
        Try
            Using mStream As NetworkStream = mClient.GetStream()
                Dim mReader As New BinaryReader(mStream, System.Text.Encoding.UTF8)
                Dim mWriter As New BinaryWriter(mStream, System.Text.Encoding.UTF8)
                Dim mMessage As String = mReader.ReadString()
                Dim mAnswer As String
                SyncLock mLock
                    rAnswer = ""
                    HandleXMLobject(mMessage, CType(mClient.Client.RemoteEndPoint, IPEndPoint).Address.ToString)
                    mAnswer = rAnswer & ""
                End SyncLock
                mWriter.Write(mAnswer)
                mWriter.Flush()
            End Using
        Catch ex As Exception
            ' A client that leaves early or sends what HandleXMLobject can't read gets no answer;
            ' the server goes on serving the others.
        Finally
            mClient.Close()
        End Try
    End Sub

    Protected Overridable Sub HandleXMLobject(ByVal XMLstr As String, ByVal Client As String)
    End Sub

End Class

''' <summary>
''' Sends an XML message to a cRPCserver and returns its answer.
''' </summary>
Public Class cRpcClient

    Private mHost As String
    Private mPort As Integer

    Public Sub Init(ByVal Host As String, ByVal Port As Integer)
        mHost = Host
        mPort = Port
    End Sub

    ''' <summary>
    ''' Sends Message on a new connection; returns the server's answer when WaitForAnswer, else "".
    ''' </summary>
    Public Function SendMessage(ByVal Message As String, ByVal WaitForAnswer As Boolean) As String
        Using mClient As New TcpClient(mHost, mPort), mStream As NetworkStream = mClient.GetStream()
            Dim mWriter As New BinaryWriter(mStream, System.Text.Encoding.UTF8)
            mWriter.Write(Message)
            mWriter.Flush()
            If Not WaitForAnswer Then Return ""
            Return New BinaryReader(mStream, System.Text.Encoding.UTF8).ReadString()
        End Using
    End Function

End Class
