Imports System.IO.Ports
Imports System.Threading
Imports TalriZo.Types

''' <summary>
''' The serial (optical) link to one device, 9600 baud, 8 data bits, no parity, 1 stop bit.
''' Framing: a telegram goes out exactly as clsDataInterfaceChipCom builds it
''' ([length of what follows, code, data..., CRC8]); the answer is read the same way: its first
''' byte below 128 is the length of the bytes that follow, a first byte of 128 or more (0x81 ACK,
''' 0x82 error) is a one-byte answer. The line carries no echo of the telegram. No complete
''' answer within one second gives Timeout.
''' A pseudo-terminal (e.g. a socat pty link joined to the device stand-in) has no modem lines, so
''' Mono's SerialPort.Open refuses it ("Inappropriate ioctl for device"); such a port is opened as
''' a plain file instead, with a reader thread handing its bytes in so that the answer can be
''' timed, and is opened again with the next telegram once its other end has closed. The reader
''' thread and the writes use two streams on the one handle: a FileStream's one buffer serves
''' reading and writing, so a write beside the blocked reader would send received bytes back out.
''' </summary>
Public Class ClsComSerial
    Implements iCommunication

    Private myPortName As String
    Private myPort As SerialPort = Nothing
    Private myPty As IO.FileStream = Nothing
    Private myPtyRead As IO.FileStream = Nothing
    Private myPtyRx As Concurrent.BlockingCollection(Of Integer) = Nothing
    Private Const c_Timeout As Integer = 1000

    Public Sub New(ByVal PortName As String)
        myPortName = PortName
    End Sub

    Public Function InterfaceType() As iCommunication.e_Connector Implements iCommunication.InterfaceType
        Return iCommunication.e_Connector.SERIAL
    End Function

    Public Function Open() As e_ErrorType Implements iCommunication.Open
        Try
            If IsNothing(myPort) Then myPort = New SerialPort(myPortName, 9600, Parity.None, 8, StopBits.One)
            If Not myPort.IsOpen AndAlso IsNothing(myPty) Then
                Try
                    myPort.Open()
                Catch ex As IO.IOException When Environment.OSVersion.Platform = PlatformID.Unix AndAlso IO.File.Exists(myPortName)
                    OpenPty()
                End Try
            End If
            myPort.ReadTimeout = c_Timeout
            Return e_ErrorType.Ack
        Catch ex As Exception
            GlobalCatch(ex)
            Return e_ErrorType.er_ComPortUnknownDefective
        End Try
    End Function

    Public Sub Close() Implements iCommunication.Close
        Try
            If Not IsNothing(myPort) AndAlso myPort.IsOpen Then myPort.Close()
            If Not IsNothing(myPty) Then myPty.Close() : myPty = Nothing
            If Not IsNothing(myPtyRead) Then myPtyRead.Close() : myPtyRead = Nothing
        Catch ex As Exception
            GlobalCatch(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends at once and answers the client from a worker thread.
    ''' </summary>
    Public Function TX(ByVal client As iCallbackCommunication, ByVal daten() As Byte) As e_ErrorType Implements iCommunication.TX
        If IsNothing(client) OrElse IsNothing(daten) OrElse daten.Length = 0 Then Return e_ErrorType.InvalidParameter
        If IsNothing(myPort) OrElse Not (myPort.IsOpen OrElse Not IsNothing(myPty)) Then
            If Open() <> e_ErrorType.Ack Then Return e_ErrorType.NoDeviceID
        End If
        Dim t As New Thread(Sub() Transfer(client, daten))
        t.IsBackground = True
        t.Start()
        Return e_ErrorType.Ack
    End Function

    Private Sub Transfer(ByVal client As iCallbackCommunication, ByVal daten() As Byte)
        Dim rx As New List(Of Byte)
        Try
            DiscardInBuffer()
            Write(daten)
            Dim first As Integer = ReadByte()
            rx.Add(first)
            If first < 128 Then ReadBytes(rx, first)
        Catch ex As Exception
            client.RX(Nothing, e_ErrorType.Timeout)
            Exit Sub
        End Try
        client.RX(rx.ToArray, e_ErrorType.Ack)
    End Sub

    Private Sub ReadBytes(ByVal rx As List(Of Byte), ByVal n As Integer)
        For i As Integer = 1 To n
            rx.Add(CByte(ReadByte()))
        Next
    End Sub

    Private Sub OpenPty()
        Dim pty As New IO.FileStream(myPortName, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 1)
        Dim tx As New IO.FileStream(pty.SafeFileHandle, IO.FileAccess.Write, 1)
        Dim bytes As New Concurrent.BlockingCollection(Of Integer)
        Dim reader As New Thread(Sub()
                                     Try
                                         Dim b As Integer = pty.ReadByte()
                                         While b >= 0
                                             bytes.Add(b)
                                             b = pty.ReadByte()
                                         End While
                                     Catch ex As Exception
                                     End Try
                                     bytes.Add(-1)
                                     If myPty Is tx Then myPty = Nothing
                                 End Sub)
        reader.IsBackground = True
        myPtyRx = bytes
        myPtyRead = pty
        myPty = tx
        reader.Start()
    End Sub

    Private Sub DiscardInBuffer()
        If IsNothing(myPty) Then myPort.DiscardInBuffer() : Exit Sub
        While myPtyRx.TryTake(Nothing)
        End While
    End Sub

    Private Sub Write(ByVal daten() As Byte)
        If IsNothing(myPty) Then myPort.Write(daten, 0, daten.Length) Else myPty.Write(daten, 0, daten.Length) : myPty.Flush()
    End Sub

    Private Function ReadByte() As Integer
        If IsNothing(myPty) Then Return myPort.ReadByte()
        Dim b As Integer
        If Not myPtyRx.TryTake(b, c_Timeout) OrElse b < 0 Then Throw New TimeoutException()
        Return b
    End Function
End Class
