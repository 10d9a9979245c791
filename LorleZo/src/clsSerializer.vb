Imports System.Threading
Imports TalriZo
Imports TalriZo.Types

''' <summary>
''' Queues the service requests of the data interfaces (iCallbackService) that share one
''' iCommunication and sends them one at a time; each answer goes back to the client that asked,
''' through IdleServiceResponse for the idle service (priority 99) and ServiceResponse otherwise,
''' on the thread that created the serializer (the UI thread), because the device classes show
''' message boxes in their callbacks. Lower priority numbers go first. Without a link (Offline)
''' every request is refused at once with NoDeviceID.
''' </summary>
Public Class clsSerializer
    Implements iCallbackCommunication

    Private Const Prio_idle_service = 99

    Private Class clsRequest
        Public Client As iCallbackService
        Public Data() As Byte
        Public Prio As Integer
        Public ID As Integer
    End Class

    Public myTracer As iTrace = Nothing
    Public mySender As String = ""
    Private myComm As iCommunication = Nothing
    Private Clients As New List(Of iCallbackService)
    Private MonitorClient As iCallbackService = Nothing
    Private Queue As New List(Of clsRequest)
    Private Current As clsRequest = Nothing
    Private Lock As New Object
    Private Context As SynchronizationContext = If(SynchronizationContext.Current, UIContext)
    ''' <summary>
    ''' The UI thread's context, for the serializers that a monitor's worker thread creates
    ''' (ClsMonitorEthernet sets it when it starts).
    ''' </summary>
    Public Shared UIContext As SynchronizationContext = Nothing

    Public Property CommInterface() As iCommunication
        Get
            Return myComm
        End Get
        Set(ByVal value As iCommunication)
            SyncLock Lock
                myComm = value
                Current = Nothing
            End SyncLock
        End Set
    End Property

    Public Sub AddClient(ByVal client As iCallbackService)
        SyncLock Lock
            If Not Clients.Contains(client) Then Clients.Add(client)
        End SyncLock
    End Sub

    ''' <summary>
    ''' While a client is set, only that client (the monitor's data interface) may send;
    ''' Nothing lets every client send again.
    ''' </summary>
    Public Sub RestrictCommunicationToMonitor(ByVal client As iCallbackService)
        MonitorClient = client
    End Sub

    Public Function ServiceRequest(ByVal client As iCallbackService, ByVal Data() As Byte, ByVal Prio As Integer, ByVal ID As Integer) As e_ErrorType
        If IsNothing(client) OrElse IsNothing(Data) OrElse Data.Length = 0 Then Return e_ErrorType.InvalidParameter
        If IsNothing(myComm) Then Return e_ErrorType.NoDeviceID
        If Not IsNothing(MonitorClient) AndAlso Not client Is MonitorClient Then Return e_ErrorType.Busy
        ' A copy: the data interfaces build the next telegram in the array they just handed over.
        Dim r As New clsRequest With {.Client = client, .Data = CType(Data.Clone(), Byte()), .Prio = Prio, .ID = ID}
        SyncLock Lock
            ' An idle request already waiting for the same client is not queued twice.
            If Prio = Prio_idle_service AndAlso Queue.Exists(Function(q) q.Prio = Prio AndAlso q.Client Is client) Then Return e_ErrorType.Ack
            ' Telegrams go in the order sent (a list read in several telegrams arrives in list
            ' order, as TransferReady expects), idle requests after them.
            Dim i As Integer = If(Prio = Prio_idle_service, -1, Queue.FindIndex(Function(q) q.Prio = Prio_idle_service))
            If i < 0 Then Queue.Add(r) Else Queue.Insert(i, r)
        End SyncLock
        SendNext()
        Return e_ErrorType.Ack
    End Function

    Public Sub ClearQueue()
        SyncLock Lock
            Queue.Clear()
        End SyncLock
    End Sub

    Private Sub SendNext()
        Dim r As clsRequest
        Dim comm As iCommunication
        SyncLock Lock
            If Not IsNothing(Current) OrElse Queue.Count = 0 OrElse IsNothing(myComm) Then Exit Sub
            r = Queue(0)
            Queue.RemoveAt(0)
            Current = r
            comm = myComm
        End SyncLock
        Trace(False, r.Data)
        Dim res As e_ErrorType = comm.TX(Me, r.Data)
        If res <> e_ErrorType.Ack Then
            SyncLock Lock
                If Current Is r Then Current = Nothing
            End SyncLock
            Answer(r, Nothing, res)
            SendNext()
        End If
    End Sub

    Public Sub RX(ByVal Daten() As Byte, ByVal Result As e_ErrorType) Implements iCallbackCommunication.RX
        Dim r As clsRequest
        SyncLock Lock
            r = Current
            Current = Nothing
        End SyncLock
        If Not IsNothing(Daten) Then Trace(True, Daten)
        If Not IsNothing(r) Then Answer(r, Daten, Result)
        SendNext()
    End Sub

    Private Sub Answer(ByVal r As clsRequest, ByVal Daten() As Byte, ByVal Result As e_ErrorType)
        Dim d As SendOrPostCallback = Sub(o)
                                          Try
                                              If r.Prio = Prio_idle_service Then
                                                  r.Client.IdleServiceResponse(r.ID, r.Data, Daten, Result)
                                              Else
                                                  r.Client.ServiceResponse(r.ID, r.Data, Daten, Result)
                                              End If
                                          Catch ex As Exception
                                              GlobalCatch(ex)
                                          End Try
                                      End Sub
        If IsNothing(Context) Then d(Nothing) Else Context.Post(d, Nothing)
    End Sub

    Private Sub Trace(ByVal bReceive As Boolean, ByVal Daten() As Byte)
        If IsNothing(myTracer) Then Exit Sub
        Try
            myTracer.TraceFrame(mySender, bReceive, Daten)
        Catch ex As Exception
            GlobalCatch(ex)
        End Try
    End Sub
End Class
