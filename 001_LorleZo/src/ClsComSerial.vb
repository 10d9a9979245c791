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
''' </summary>
Public Class ClsComSerial
    Implements iCommunication

    Private myPortName As String
    Private myPort As SerialPort = Nothing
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
            If Not myPort.IsOpen Then myPort.Open()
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
        Catch ex As Exception
            GlobalCatch(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sends at once and answers the client from a worker thread.
    ''' </summary>
    Public Function TX(ByVal client As iCallbackCommunication, ByVal daten() As Byte) As e_ErrorType Implements iCommunication.TX
        If IsNothing(client) OrElse IsNothing(daten) OrElse daten.Length = 0 Then Return e_ErrorType.InvalidParameter
        If IsNothing(myPort) OrElse Not myPort.IsOpen Then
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
            myPort.DiscardInBuffer()
            myPort.Write(daten, 0, daten.Length)
            Dim first As Integer = myPort.ReadByte()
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
            rx.Add(CByte(myPort.ReadByte()))
        Next
    End Sub
End Class
