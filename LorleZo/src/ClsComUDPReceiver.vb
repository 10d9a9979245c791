Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' The one UDP socket that every clsComEthernet shares: each device link registers its device's
''' end point (AddClient gives the handle), sends through Send, and reads the datagrams that came
''' from its end point with Count and Receive. A background thread sorts incoming datagrams by
''' sender; datagrams from an unknown sender are dropped.
''' </summary>
Public Class ClsComUDPReceiver

    Private mySocket As UdpClient = Nothing
    Private myClients As New Dictionary(Of String, Queue(Of Byte()))
    Private myThread As Thread = Nothing
    Private bRun As Boolean = False

    Public Function AddClient(ByVal EndPoint As IPEndPoint) As String
        Dim handle As String = EndPoint.ToString
        SyncLock myClients
            If Not myClients.ContainsKey(handle) Then myClients.Add(handle, New Queue(Of Byte()))
        End SyncLock
        Return handle
    End Function

    Public Sub RemoveClient(ByVal handle As String)
        If IsNothing(handle) Then Exit Sub
        SyncLock myClients
            myClients.Remove(handle)
        End SyncLock
    End Sub

    Public Function Count(ByVal handle As String) As Integer
        SyncLock myClients
            If IsNothing(handle) OrElse Not myClients.ContainsKey(handle) Then Return 0
            Return myClients(handle).Count
        End SyncLock
    End Function

    Public Function Receive(ByVal handle As String) As Byte()
        SyncLock myClients
            If IsNothing(handle) OrElse Not myClients.ContainsKey(handle) Then Return Nothing
            If myClients(handle).Count = 0 Then Return Nothing
            Return myClients(handle).Dequeue()
        End SyncLock
    End Function

    Public Function Send(ByVal Data() As Byte, ByVal Length As Integer, ByVal EndPoint As IPEndPoint) As Integer
        If IsNothing(mySocket) Then Return 0
        Try
            Return mySocket.Send(Data, Length, EndPoint)
        Catch ex As Exception
            GlobalCatch(ex)
            Return 0
        End Try
    End Function

    Public Sub StartReceiver()
        If bRun Then Exit Sub
        mySocket = New UdpClient(0)
        bRun = True
        myThread = New Thread(AddressOf ThreadProc)
        myThread.IsBackground = True
        myThread.Start()
    End Sub

    Public Sub StopReceiver()
        bRun = False
        If Not IsNothing(mySocket) Then mySocket.Close()
        mySocket = Nothing
        SyncLock myClients
            myClients.Clear()
        End SyncLock
    End Sub

    Private Sub ThreadProc()
        Dim sock As UdpClient = mySocket
        While bRun
            Try
                Dim ep As New IPEndPoint(IPAddress.Any, 0)
                Dim b() As Byte = sock.Receive(ep)
                SyncLock myClients
                    If myClients.ContainsKey(ep.ToString) Then myClients(ep.ToString).Enqueue(b)
                End SyncLock
            Catch ex As Exception
                ' Closing the socket in StopReceiver ends the blocking Receive.
                If bRun Then GlobalCatch(ex)
                If IsNothing(mySocket) Then Exit While
            End Try
        End While
    End Sub
End Class
