' Stand-in for a device (BCU560, FCU500, IC40 or UVC), not a model of one. No device can be had
' here, so this console program answers the program's link as one device would: its values are
' plain defaults and whatever the program writes. It binds loopback addresses only (127.0.0.0/8)
' and sends only to the loopback sender of what it received.
'
' Start: mono bin/DeviceStandIn.exe TYPE [127.0.0.x] [--serial /dev/pts/N] [--station N]
'        [--scanport N] [--delay ms]
'
' Ethernet, as ClsMonitorEthernet / clsComEthernet speak it:
' - Scan port (default 1998, because the program itself holds UDP 1999 on this machine): bound on
'   the own address and, shared with other stand-ins, on the loopback broadcast address
'   127.255.255.255. "EKBCSOFT",1 is answered with the frame ClsScanDeviceIdent parses:
'   "EKBCSOFT", command (4, or 132 while blinking), MAC(6), IP(4), mask(4), gateway(4),
'   station(2, high byte first), com type(1), device name + 0, network name + 0.
'   "EKBCSOFT",3,on,byIP,IP(4)|MAC(6) switches blinking. "EKBCSOFT",5,MAC(6),IP,mask,gateway,
'   station(2),set flag,name sets the network (loopback addresses only) and is answered with
'   "EKBCSOFT",5,MAC(6),result (1 = done, 8 = refused).
' - Service channel, UDP port 2000 on the own address: {1,stHi,stLo} CONNECT -> {2,stHi,stLo};
'   {5,stHi,stLo} IDLE -> {5,flags (bit 7 = blinking),stHi,stLo}; {3,stHi,stLo,telegram}
'   SERVICEREQ -> {4,0,stHi,stLo,reply}; {7,stHi,stLo} ABORT. Other stations are not answered.
'
' Serial end (--serial): the plainest framing the telegrams allow. The program sends a telegram
' as clsDataInterfaceChipCom builds it: [L, L bytes], L = the count of bytes after the length
' byte (code, data, CRC8). The reply comes back the same way, [L, L bytes], except the one-byte
' answers 0x81 (ACK) and 0x82 (error), whose first byte is 128 or more. No echo, no other bytes.
'
' Telegrams: [length, code, data..., clc_crc], codes 0x10 programming mode, 0x11 GetMode/idle,
' 0x12 RequestMode, 0x13 ConfirmMode, 0x20+n/0x30+n direct read/write, 0x40+c data exchange (K1),
' 0x50+n/0x60+n read/write info numbers (K5/K6), 0x80+t K8 services, 0x90/0x91 K9 streams,
' 0xA0/0xA1 K10 streams.
Imports System.Collections
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program

    Const SIGNATURE As String = "EKBCSOFT"
    Const SERVICEPORT As Integer = 2000

    Private DeviceType As String
    Private MyIP() As Byte = Nothing
    Private MyMask() As Byte = {255, 0, 0, 0}
    Private MyGateway() As Byte = {127, 0, 0, 1}
    Private MyMac(5) As Byte
    Private Station As UInt16 = 1
    Private ScanPort As Integer = 1998
    Private ReplyDelay As Integer = 0

    Private Blink As Boolean = False
    Private ProgMode As Boolean = False
    Private AccessLevel As Byte = 0
    Private TestMode As Byte = 0
    Private Pin As UInt16 = 1234

    Private Info As New Dictionary(Of Integer, UInt16)
    Private Streams As New Dictionary(Of Integer, Byte())
    Private Memory(65535) As Byte
    Private StateLock As New Object

    Private ScanSock As UdpClient = Nothing
    Private BroadcastSock As UdpClient = Nothing
    Private ServiceSock As UdpClient = Nothing

    Function Main(ByVal args() As String) As Integer
        Dim serialPath As String = Nothing
        Dim address As String = Nothing
        Dim i As Integer = 0
        While i < args.Length
            Select Case args(i)
                Case "--serial"
                    i += 1 : serialPath = args(i)
                Case "--station"
                    i += 1 : Station = CUShort(args(i))
                Case "--scanport"
                    i += 1 : ScanPort = CInt(args(i))
                Case "--delay"
                    i += 1 : ReplyDelay = CInt(args(i))
                Case Else
                    If IsNothing(DeviceType) Then
                        DeviceType = args(i).ToUpper()
                    Else
                        address = args(i)
                    End If
            End Select
            i += 1
        End While

        If Array.IndexOf({"BCU560", "FCU500", "IC40", "UVC"}, DeviceType) < 0 Or (IsNothing(address) And IsNothing(serialPath)) Then
            Console.Error.WriteLine("usage: DeviceStandIn BCU560|FCU500|IC40|UVC [127.0.0.x] [--serial /dev/pts/N] [--station N] [--scanport N] [--delay ms]")
            Return 2
        End If
        If Not IsNothing(address) Then
            MyIP = ParseLoopback(address)
            If IsNothing(MyIP) Then
                Console.Error.WriteLine("refused: " & address & " is not a loopback address 127.0.0.1 - 127.255.255.254")
                Return 2
            End If
        Else
            MyIP = {127, 0, 0, 1}
        End If
        ' A locally administered MAC made from the start address; it stays when the address changes.
        MyMac = {&H2, &H4C, MyIP(1), MyIP(2), MyIP(3), CByte(Array.IndexOf({"BCU560", "FCU500", "IC40", "UVC"}, DeviceType))}
        InitTable()

        If Not IsNothing(serialPath) Then
            Dim t As New Thread(Sub() SerialLoop(serialPath))
            t.IsBackground = IsNothing(address) = False
            t.Start()
        End If
        If Not IsNothing(address) Then
            ScanSock = Bind(MyIP, ScanPort, False)
            ServiceSock = Bind(MyIP, SERVICEPORT, False)
            Try
                BroadcastSock = Bind({127, 255, 255, 255}, ScanPort, True)
            Catch ex As Exception
                Log("no loopback broadcast listener: " & ex.Message)
            End Try
            Log(DeviceType & " stand-in on " & IpText(MyIP) & " (scan port " & ScanPort & ", service port " & SERVICEPORT & "), MAC " & MacText(MyMac) & ", station " & Station)
            NetworkLoop()
        Else
            Log(DeviceType & " stand-in on serial " & serialPath)
        End If
        Return 0
    End Function

#Region "Identity and the info number table"
    ''' <summary>
    ''' The identity info numbers clsDataInterfaceChipCom.GetIdentData reads, chosen so that the
    ''' device type's plug-in (GetNewDeviceByIdent) recognises them: firmware string 537-541 (two
    ''' characters a word), HW variant = character of 540's high byte + 3167 (last two digits), IdentNr
    ''' 4005/4006, Baustand 4014, year/week 4009, serial number 4010/4011 (low/high word), name 3886-3895,
    ''' customer variant 3166, device type 4218 (1: a device with a bus module, so the topology offers
    ''' its network settings), FSoE 4217, station 3958, PIN 3154, IP/mask/gateway 4206-4211, MAC
    ''' 5110-5115; K9 stream 1 holds the network name.
    ''' </summary>
    Private Sub InitTable()
        Dim fw As String = "", hw As Integer = 0, identNr As Integer = 0
        Select Case DeviceType
            Case "BCU560" : fw = "KS01AA560A" : hw = 560 : identNr = 84560001
            Case "FCU500" : fw = "KS03AA500A" : hw = 500 : identNr = 84500001
            Case "IC40" : fw = "KS11AA040D" : hw = 40 : identNr = 84040001 : Pin = 4660 ' ucTopology renames a "040D" device with PIN 4660
            Case "UVC" : fw = "KS01AA071A" : hw = 71 : identNr = 84071001
        End Select
        For i As Integer = 0 To 4
            Info(537 + i) = CUShort(Asc(fw(2 * i)) * 256 + Asc(fw(2 * i + 1)))
        Next
        Info(3167) = CUShort(hw)
        Info(4005) = CUShort(identNr And &HFFFF)
        Info(4006) = CUShort(identNr >> 16)
        Info(4014) = Asc("A"c)
        Info(4009) = CUShort(24 * 256 + 10)
        Info(4010) = CUShort(1000 + MyIP(3))
        Info(4011) = 0
        Info(3166) = 0
        Info(4218) = 1
        Info(4217) = 0
        Info(3154) = Pin
        If DeviceType = "IC40" Then InitIC40()
        If DeviceType = "UVC" Then InitUVC()
        ' FCU500: the thermocouple limits K, N, S (0.1 K) that its window takes as P24/P25 maxima.
        If DeviceType = "FCU500" Then Info(3875) = 12730 : Info(3876) = 12730 : Info(3877) = 18730
        ' FCU500 statistics: streams 12 (total) and 13 (user) list the counters as info numbers,
        ' low byte first (hours at mains, low and high word, 3458/3459 and 3758/3759), stream 3
        ' one error bit (3501 user, 3201 total: code 1); with a value each.
        If DeviceType = "FCU500" Then
            Streams(12) = {&H82, &HD, &H83, &HD} : ReDim Preserve Streams(12)(99)
            Streams(13) = {&HAE, &HE, &HAF, &HE} : ReDim Preserve Streams(13)(99)
            Streams(3) = New Byte(31) {} : Streams(3)(0) = 1
            Info(3458) = 120 : Info(3758) = 50 : Info(3501) = 2 : Info(3201) = 3
        End If
        SetName(DeviceType & " stand-in")
        SetNetworkName(DeviceType.ToLower() & "-" & MyIP(3))
        UpdateNetworkInfo()
        If DeviceType = "BCU560" Then StreamsBCU560()
    End Sub

    Private Sub UpdateNetworkInfo()
        Info(3958) = Station
        Info(4206) = CUShort(MyIP(0) + 256 * MyIP(1)) : Info(4207) = CUShort(MyIP(2) + 256 * MyIP(3))
        Info(4208) = CUShort(MyMask(0) + 256 * MyMask(1)) : Info(4209) = CUShort(MyMask(2) + 256 * MyMask(3))
        Info(4210) = CUShort(MyGateway(0) + 256 * MyGateway(1)) : Info(4211) = CUShort(MyGateway(2) + 256 * MyGateway(3))
        For i As Integer = 0 To 5
            Info(5110 + i) = MyMac(i)
        Next
    End Sub

    ''' <summary>Device name: 3886-3895, two characters a word, high byte first, 0-padded.</summary>
    Private Sub SetName(ByVal name As String)
        name = Left(name, 20).PadRight(20, Chr(0))
        For i As Integer = 0 To 9
            Info(3886 + i) = CUShort((AscW(name(2 * i)) And &HFF) * 256 + (AscW(name(2 * i + 1)) And &HFF))
        Next
    End Sub

    Private Function GetName() As String
        Dim s As String = ""
        For i As Integer = 0 To 9
            Dim v As UInt16 = GetInfo(3886 + i)
            If (v >> 8) = 0 Then Exit For
            s &= Chr(v >> 8)
            If (v And &HFF) = 0 Then Exit For
            s &= Chr(v And &HFF)
        Next
        Return s
    End Function

    Private Sub SetNetworkName(ByVal name As String)
        Dim b(31) As Byte
        For i As Integer = 0 To Math.Min(name.Length, 31) - 1
            b(i) = CByte(AscW(name(i)) And &HFF)
        Next
        Streams(1) = b
    End Sub

    Private Function GetNetworkName() As String
        Dim s As String = ""
        For Each c As Byte In GetStream(1)
            If c = 0 Then Exit For
            s &= Chr(c)
        Next
        Return s
    End Function

    Private Function GetInfo(ByVal nr As Integer) As UInt16
        If Info.ContainsKey(nr) Then Return Info(nr)
        Return 0
    End Function

    Private Function GetStream(ByVal id As Integer) As Byte()
        If Not Streams.ContainsKey(id) Then
            Dim b(255) As Byte
            Streams(id) = b
        End If
        Return Streams(id)
    End Function
#End Region

#Region "K1 data exchange replies: one function per device type, plain defaults (adjust here)"
    ''' <summary>
    ''' The bytes after the length byte and before the CRC. BCU560: Data(1)..Data(33) as
    ''' clsDeviceBCU560.DataExchangeResult decodes them, 0 but for ModusHB, the device status
    ''' (6 programming mode, 2 manual mode, else 1), as fault code (FCode Data(12), Data(13)) the
    ''' code of the history's first entry (until the history is reset) with the fault bit
    ''' (Data(1) bit 7) while it is set, and the display: two digits of the fault code while the
    ''' fault bit is set, else of the device status (StatusCom Data(24) = 0 lets writes through).
    ''' </summary>
    Private Function K1ReplyBCU560(ByVal cmd As Byte, ByVal d0 As Byte, ByVal d1 As Byte) As Byte()
        Dim data(32) As Byte
        data(12) = GetStream(4)(18)
        If data(12) <> 0 Then data(0) = &H80
        data(16) = HBModeBCU560 ' ModusHB (Data(17))
        data(22) = If(ProgMode, 6, If(HBModeBCU560 <> 0, 2, 1)) ' StatusGeraet (Data(23))
        Dim shown As String = (If((data(0) And &H80) <> 0, data(11) * 256 + data(12), data(22)) Mod 100).ToString("00")
        data(17) = AscW(shown(0)) ' Anzeige (Data(18), Data(19))
        data(18) = AscW(shown(1))
        Return data
    End Function

    ' Manual mode (heartbeat) as the BCU560 window drives it: K8 enhanced service 10, command
    ' &H8002, Para3 = 3 (serial) or 4 (LAN), Para5 = 2 start / 3 stop. While it runs, K1 reports
    ' ModusHB = Para3 ("Fernsteuerung via Opto" / "via LAN").
    Private HBModeBCU560 As Byte = 0

    ''' <summary>
    ''' BCU560 statistics as clsDeviceBCU560.ReadK9_1_ResponseResult reads them: streams 12 (total)
    ''' and 13 (user) list counter info numbers, low word then high word, two little-endian words
    ''' a 4-byte packet; stream 3 is the bitmap of statistic info numbers (bit n of byte 0 = base
    ''' 3200/3500 + n + 1). A few entries, the values stay 0. Stream 4 the fault history.
    ''' </summary>
    Private Sub StreamsBCU560()
        SetHistory(8, 2)
        Dim lists As New Dictionary(Of Integer, Integer()) From {
            {12, {3458, 3459, 3462, 3463, 3456, 3457, 3460, 3461}},
            {13, {3758, 3759, 3762, 3763, 3756, 3757, 3760, 3761}}}
        For Each id As Integer In lists.Keys
            Dim b(255) As Byte
            For i As Integer = 0 To lists(id).Length - 1
                b(2 * i) = CByte(lists(id)(i) And &HFF)
                b(2 * i + 1) = CByte(lists(id)(i) >> 8)
            Next
            Streams(id) = b
        Next
        Dim bitmap(255) As Byte
        bitmap(0) = &H7
        Streams(3) = bitmap
    End Sub

    ' FCU500 manual mode, as for the BCU560: ModusHB = Para3 while the heartbeat runs.
    Private HBModeFCU500 As Byte = 0

    ''' <summary>
    ''' FCU500: 21 bytes as clsDeviceFCU500.DataExchangeResult decodes them (its bytes 1..21): no
    ''' outputs, inputs or codes, display "00", device status 1, furnace 298.2 K (25 °C),
    ''' StatusCom 0; ModusHB while manual mode runs.
    ''' </summary>
    Private Function K1ReplyFCU500(ByVal cmd As Byte, ByVal d0 As Byte, ByVal d1 As Byte) As Byte()
        Dim data(20) As Byte
        data(10) = HBModeFCU500 ' ModusHB (Data(11))
        data(11) = AscW("0"c)
        data(12) = AscW("0"c)
        data(15) = 1
        data(17) = 2982 \ 256
        data(18) = 2982 Mod 256
        Return data
    End Function

    ''' <summary>
    ''' IC40: 17 bytes as clsDeviceIC40.DataExchangeResult decodes them (its bytes 1..17): device
    ''' status 1 (2 in manual mode), manual step, the maintenance warning, no fault, inputs as
    ''' simulated (else none), no outputs, analog input 4.0 mA (or as simulated), actual = set
    ''' position as sent, 25 °C, StatusCom 0.
    ''' </summary>
    Private Function K1ReplyIC40(ByVal cmd As Byte, ByVal d0 As Byte, ByVal d1 As Byte) As Byte()
        Dim data(16) As Byte
        data(0) = If(IC40Step <> 0, CByte(2), CByte(1))
        data(1) = If(IC40Calibrating, CByte(&H50), CByte(0))
        data(3) = IC40Step
        data(4) = IC40Warning
        data(6) = If(IC40Step = 3, IC40SimInputs, CByte(0))
        Dim ai As UInt16 = If(IC40Step = 3, IC40SimAnalog, CUShort(40))
        data(8) = CByte(ai >> 8) : data(9) = CByte(ai And &HFF)
        data(10) = CByte(IC40Pos >> 8) : data(11) = CByte(IC40Pos And &HFF)
        data(12) = data(10) : data(13) = data(11)
        data(15) = 25
        Return data
    End Function

    ' IC40 state kept for the K1 answer: the manual mode the window switches with the K8 enhanced
    ' request (type 10, command &H8002, code in byte 9, two data bytes after it; codes 13-18 of
    ' frmDeviceIC40.Handlers.vb ManCmd): step 2 manual positioning, step 3 input simulation (device
    ' status 2 while either is on), the position the program sends (actual = set), the simulated
    ' inputs, the zero-point calibration (codes 2/3 start it, 1 stops it: operating status &H50
    ' while it runs), and a maintenance warning (&HED) that stands until the warn-reset dates (stream 35)
    ' are written.
    Private IC40Step As Byte = 0
    Private IC40Pos As UInt16 = 0
    Private IC40SimAnalog As UInt16 = 40
    Private IC40SimInputs As Byte = 0
    Private IC40Warning As Byte = &HED
    Private IC40Calibrating As Boolean = False

    ''' <summary>
    ''' IC40 tables: HW parameter I/O type analog input (4449 = 3: the window shows its analog
    ''' controls), and the device counter list (stream 12: info numbers, two a 4-byte packet, low
    ''' byte first, the rest filled with the last one) holding the counters the window shows
    ''' (low/high word pairs 3456/3457 and 4523-4530, named in its CbBxCounterTexts) and the
    ''' maintenance counters 4420-4427 (frmDeviceIC40 K5Stat, read by its maintenance reset), low
    ''' words 100, 200, ..., high words 0.
    ''' </summary>
    Private Sub InitIC40()
        Info(4449) = 3
        Dim nrs As New List(Of Integer) From {3456, 3457, 4523, 4524, 4525, 4526, 4527, 4528, 4529, 4530}
        For i As Integer = 4420 To 4427
            nrs.Add(i)
        Next
        Dim s(99) As Byte
        For i As Integer = 0 To 49
            Dim nr As Integer = nrs(Math.Min(i, nrs.Count - 1))
            s(2 * i) = CByte(nr And &HFF)
            s(2 * i + 1) = CByte(nr >> 8)
            If i < nrs.Count Then Info(nr) = CUShort(If(i Mod 2 = 0, 50 * (i + 2), 0))
        Next
        Streams(12) = s
    End Sub

    Private Sub K8IC40(ByVal t() As Byte)
        If t.Length < 13 OrElse t(1) <> &H8A OrElse t(2) * 256 + t(3) <> &H8002 Then Return
        Dim w As UInt16 = CUShort(t(10) * 256 + t(11))
        Select Case t(9)
            Case 13 : IC40Step = 2
            Case 14 : IC40Step = 0
            Case 15 : IC40Pos = w
            Case 16 : IC40Step = 3 : If w <> 0 Then IC40SimAnalog = w
            Case 17 : IC40SimInputs = CByte(t(10) And 3)
            Case 2, 3 : IC40Calibrating = True
            Case 1 : IC40Calibrating = False
        End Select
        Log("IC40 manual code " & t(9) & " (" & t(10) & ", " & t(11) & "): step " & IC40Step & ", position " & IC40Pos & ", analog " & IC40SimAnalog & ", inputs " & IC40SimInputs)
    End Sub

    ''' <summary>
    ''' UVC: 15 bytes as clsDeviceUVC.DataExchangeResult decodes them (its bytes 1..15): mains
    ''' voltage 230 V, device status 1, operating status 0, 25 °C, no inputs, a moving UV signal,
    ''' no current, as fault code the code of the history's first entry (until the history is
    ''' reset), StatusCom 0; the outputs from that state: flame while the UV signal is above the
    ''' switch-off threshold 4366 (0.01 %), operation while it runs (not in programming mode),
    ''' fault while a fault code is set.
    ''' </summary>
    Private Function K1ReplyUVC(ByVal cmd As Byte, ByVal d0 As Byte, ByVal d1 As Byte) As Byte()
        Dim data(14) As Byte
        data(1) = 230
        data(2) = 1
        data(5) = 25
        ' UV signal (0.1 %): a slow ramp 0..99.9 % so the live values and the logger move
        Dim uv As Integer = (Environment.TickCount \ 100) Mod 1000
        data(8) = CByte(uv >> 8) : data(9) = CByte(uv And &HFF)
        data(13) = GetStream(4)(18)
        data(7) = CByte(If(uv * 10 > GetInfo(4366), 1, 0) Or If(ProgMode, 0, 2) Or If(data(13) <> 0, 4, 0))
        Return data
    End Function

    ''' <summary>
    ''' UVC: the values and streams its window reads. Threshold parameter 4366, counters as the
    ''' window's text list names them (low word n, high word n + 1): overall 3456, 4374, 4378,
    ''' 4382 (stream 17), user 3756, 4376, 4380, 4384 (stream 18), 100 bytes each, two
    ''' little-endian numbers a 4-byte packet, 0 = no counter; max values 4390-4395, time counters
    ''' 4370-4373, 4386-4389; stream 3 the fault bitmap (bit k of byte b = fault 8b + k + 1, 32
    ''' bytes) with faults 2 and 8, their counts at 3200+n and 3500+n; stream 4 ten 20-byte history
    ''' entries; stream 23 fifty 8-byte events (type, code, 2 reserve, second LE32); stream 24
    ''' eighty histogram bins (LE32, up to 250: the window's chart shows 0-260).
    ''' </summary>
    Private Sub InitUVC()
        Info(4366) = 5000
        Dim counters() As Integer = {3456, 4374, 4378, 4382, 3756, 4376, 4380, 4384}
        For i As Integer = 0 To counters.Length - 1
            Info(counters(i)) = CUShort(100 + 11 * i)
            Info(counters(i) + 1) = CUShort(If(i Mod 4 = 0, 1, 0))
        Next
        Dim s17(99) As Byte, s18(99) As Byte
        For i As Integer = 0 To 3
            For h As Integer = 0 To 1
                s17(4 * i + 2 * h) = CByte((counters(i) + h) And &HFF) : s17(4 * i + 2 * h + 1) = CByte((counters(i) + h) >> 8)
                s18(4 * i + 2 * h) = CByte((counters(4 + i) + h) And &HFF) : s18(4 * i + 2 * h + 1) = CByte((counters(4 + i) + h) >> 8)
            Next
        Next
        Streams(17) = s17 : Streams(18) = s18
        For i As Integer = 0 To 5
            Info(4390 + i) = CUShort(300 + 10 * i)
        Next
        For Each n As Integer In {4370, 4372, 4386, 4388}
            Info(n) = 7200 : Info(n + 1) = 1
        Next
        Dim bitmap(31) As Byte
        bitmap(0) = &H82
        Streams(3) = bitmap
        Info(3202) = 4 : Info(3208) = 1 : Info(3502) = 2 : Info(3508) = 1
        SetHistory(2, 8, 2)
        Dim events(399) As Byte
        For i As Integer = 0 To 11
            events(8 * i) = CByte(1 + i Mod 7)
            events(8 * i + 1) = CByte(If(i Mod 7 < 4, 2, 0))
            Dim sec As Integer = 3600 * (i + 1)
            events(8 * i + 4) = CByte(sec And &HFF) : events(8 * i + 5) = CByte((sec >> 8) And &HFF) : events(8 * i + 6) = CByte(sec >> 16)
        Next
        Streams(23) = events
        Dim bins(319) As Byte
        For i As Integer = 0 To 79
            Dim v As Integer = CInt(250 * Math.Exp(-((i - 45) ^ 2) / 60.0))
            bins(4 * i) = CByte(v And &HFF) : bins(4 * i + 1) = CByte(v >> 8)
        Next
        Streams(24) = bins
    End Sub

    ''' <summary>
    ''' Fault history (stream 4) as the BCU560 and UVC windows read it: ten 20-byte entries, hours
    ''' (seconds, little-endian, bytes 12-14) and fault code (byte 18), the codes given first.
    ''' None given: the history after its reset (K8 2925).
    ''' </summary>
    Private Sub SetHistory(ByVal ParamArray codes() As Byte)
        Dim hist(199) As Byte
        For i As Integer = 0 To codes.Length - 1
            Dim std As Integer = 3600 * (10 + 5 * i)
            hist(20 * i + 12) = CByte(std And &HFF) : hist(20 * i + 13) = CByte((std >> 8) And &HFF) : hist(20 * i + 14) = CByte(std >> 16)
            hist(20 * i + 18) = codes(i)
        Next
        Streams(4) = hist
    End Sub

    ''' <summary>UVC reset (K8) 2898: the user statistics.</summary>
    Private Sub ResetUVC(ByVal cmd As Integer)
        If cmd = 2898 Then
            For Each n As Integer In {3756, 4376, 4380, 4384, 4372, 4388}
                Info(n) = 0 : Info(n + 1) = 0
            Next
            For Each n As Integer In {4393, 4394, 4395, 3502, 3508}
                Info(n) = 0
            Next
        End If
    End Sub
#End Region

#Region "Telegrams"
    ' Copied from clsDataInterfaceChipCom.clc_crc (polynomial 0x19B), byte for byte.
    Private Function clc_crc(ByVal Data() As Byte) As Byte
        Dim crc As Integer
        Dim help As Integer
        Dim i As Integer

        crc = 0
        For i = 0 To Data.Length - 1
            help = Data(i)
            For n = 1 To 8
                crc = crc << 1
                help = help << 1
                If help >= 256 Then
                    crc = crc Xor 1
                End If
                If crc >= 256 Then
                    crc = crc Xor &H9B
                End If
                crc = crc And &HFF
                help = help And &HFF
            Next
        Next
        Return CByte(crc)
    End Function

    ' Copied from clsDataInterfaceChipCom.clc_RandomPW: the password for access levels 20/40/100/255.
    Private Function clc_RandomPW(ByVal iPW As UInt16, ByVal iLevel As Byte) As UInt16
        Dim x As Integer
        Dim Key As Integer
        Dim Seed As Integer
        Select Case iLevel
            Case 20
                Seed = &H0 : Key = &HCF13
            Case 40
                Seed = &H0 : Key = &H8BD4
            Case 100
                Seed = &H0 : Key = &HA726
            Case 255
                Seed = &H710F : Key = &HD9AC
            Case Else
                Return 0
        End Select
        x = (iPW Xor Seed)
        For i As Integer = 0 To 7
            If (x And 1) = 1 Then
                x = (x >> 1) Xor Key
            Else
                x = x >> 1
            End If
        Next
        Return CUShort(x And &HFFFF)
    End Function

    ''' <summary>[data.Length + 1, data..., crc]</summary>
    Private Function Frame(ByVal data() As Byte) As Byte()
        Dim r(data.Length + 1) As Byte
        r(0) = CByte(data.Length + 1)
        Array.Copy(data, 0, r, 1, data.Length)
        Dim head(data.Length) As Byte
        Array.Copy(r, head, data.Length + 1)
        r(data.Length + 1) = clc_crc(head)
        Return r
    End Function

    ''' <summary>
    ''' Answers one telegram [length, code, data..., crc]. A wrong length or CRC, or an unknown
    ''' code, gets 0x82.
    ''' </summary>
    Function HandleTelegram(ByVal t() As Byte) As Byte()
        Dim ACK() As Byte = {&H81}
        Dim NAK() As Byte = {&H82}
        If t.Length < 3 OrElse t(0) <> t.Length - 1 Then Return NAK
        Dim head(t.Length - 2) As Byte
        Array.Copy(t, head, t.Length - 1)
        If clc_crc(head) <> t(t.Length - 1) Then Return NAK
        Dim code As Byte = t(1)
        SyncLock StateLock
            Select Case code
                Case &H10 ' programming mode on (0xFF) needs an access level from a PIN
                    If t(2) = 0 Then
                        ' leaving it restarts the device: the level granted for the PIN goes too
                        ProgMode = False
                        AccessLevel = 0
                        TestMode = 0
                    ElseIf AccessLevel > 0 Then
                        ProgMode = True
                    Else
                        Return NAK
                    End If
                    Return ACK
                Case &H11 ' GetMode / idle: prog, level, test, timeout
                    Return Frame({If(ProgMode, CByte(&HFF), CByte(0)), AccessLevel, TestMode, 0})
                Case &H12 ' RequestMode: level, test, password
                    If t.Length < 7 Then Return NAK
                    Dim level As Byte = t(2)
                    Dim pw As UInt16 = CUShort(t(4) * 256 + t(5))
                    ' Level 0 is always granted; 0xAA55 is the fixed code the windows send for level 5.
                    If level = 0 Or pw = GetInfo(3154) Or (level <= 5 And pw = &HAA55) Or
                       (clc_RandomPW(GetInfo(3154), level) <> 0 And pw = clc_RandomPW(GetInfo(3154), level)) Then
                        AccessLevel = level
                        TestMode = t(3)
                        If level = 0 Then ProgMode = False
                        Return ACK
                    End If
                    Log("RequestMode level " & level & ": wrong PIN " & pw)
                    Return NAK
                Case &H13 ' ConfirmMode
                    Return ACK
                Case &H20 To &H2F ' direct read n bytes at address
                    Dim adr As Integer = t(2) * 256 + t(3)
                    Dim data(code - &H20 - 1) As Byte
                    For i As Integer = 0 To data.Length - 1
                        data(i) = Memory((adr + i) And &HFFFF)
                    Next
                    Return Frame(data)
                Case &H30 To &H3F ' direct write n bytes at address
                    Dim adr As Integer = t(2) * 256 + t(3)
                    For i As Integer = 0 To code - &H30 - 1
                        Memory((adr + i) And &HFFFF) = t(4 + i)
                    Next
                    Return ACK
                Case &H40 To &H4F ' data exchange (K1)
                    Dim cmd As Byte = code - &H40
                    Select Case DeviceType
                        Case "BCU560" : Return Frame(K1ReplyBCU560(cmd, t(2), t(3)))
                        Case "FCU500" : Return Frame(K1ReplyFCU500(cmd, t(2), t(3)))
                        Case "IC40" : Return Frame(K1ReplyIC40(cmd, t(2), t(3)))
                        Case Else : Return Frame(K1ReplyUVC(cmd, t(2), t(3)))
                    End Select
                Case &H51 To &H5F ' read n info numbers -> n words, high byte first
                    Dim n As Integer = code - &H50
                    If t.Length < 2 * n + 3 Then Return NAK
                    Dim data(2 * n - 1) As Byte
                    For i As Integer = 0 To n - 1
                        Dim v As UInt16 = GetInfo(t(2 + 2 * i) * 256 + t(3 + 2 * i))
                        data(2 * i) = CByte(v >> 8)
                        data(2 * i + 1) = CByte(v And &HFF)
                    Next
                    Return Frame(data)
                Case &H61 To &H6F ' write n info numbers (number, value)
                    Dim n As Integer = code - &H60
                    If t.Length < 4 * n + 3 Then Return NAK
                    For i As Integer = 0 To n - 1
                        Info(t(2 + 4 * i) * 256 + t(3 + 4 * i)) = CUShort(t(4 + 4 * i) * 256 + t(5 + 4 * i))
                    Next
                    Return ACK
                Case &H80 To &H8F ' K8 services: done (Data1 = 0), result word 0
                    If DeviceType = "IC40" Then K8IC40(t)
                    If DeviceType = "BCU560" AndAlso code = &H8A AndAlso t.Length >= 11 AndAlso t(2) = &H80 AndAlso t(3) = 2 Then
                        If t(8) = 2 Then HBModeBCU560 = t(6)
                        If t(8) = 3 Then HBModeBCU560 = 0
                    End If
                    If DeviceType = "UVC" And t.Length > 4 Then ResetUVC(t(2) * 256 + t(3))
                    If (DeviceType = "UVC" Or DeviceType = "BCU560") AndAlso t.Length > 4 AndAlso t(2) * 256 + t(3) = 2925 Then SetHistory()
                    If DeviceType = "FCU500" AndAlso code = &H8A AndAlso t.Length >= 11 AndAlso t(2) = &H80 AndAlso t(3) = 2 Then
                        If t(8) = 2 Then HBModeFCU500 = t(6)
                        If t(8) = 3 Then HBModeFCU500 = 0
                    End If
                    Return Frame({0, 0, 0})
                Case &H90 ' K9_0: size, chunk size, access
                    Dim s() As Byte = GetStream(t(2) * 256 + t(3))
                    Return Frame({CByte(s.Length >> 8), CByte(s.Length And &HFF), 16, 0})
                Case &H91 ' K9_1: id, offset, count -> count bytes
                    If t.Length < 8 Then Return NAK
                    Dim s() As Byte = GetStream(t(2) * 256 + t(3))
                    Dim offset As Integer = t(4) * 256 + t(5)
                    Dim data(t(6) - 1) As Byte
                    For i As Integer = 0 To data.Length - 1
                        If offset + i < s.Length Then data(i) = s(offset + i)
                    Next
                    Return Frame(data)
                Case &HA0 ' K10_0: size, chunk size, access
                    Dim s() As Byte = GetStream(t(2) * 256 + t(3))
                    Return Frame({CByte(s.Length >> 8), CByte(s.Length And &HFF), 16, 0, 0})
                Case &HA1 ' K10_1: id, offset, count, bytes -> count accepted
                    If t.Length < 8 OrElse t.Length < 8 + t(6) Then Return NAK
                    Dim id As Integer = t(2) * 256 + t(3)
                    Dim s() As Byte = GetStream(id)
                    Dim offset As Integer = t(4) * 256 + t(5)
                    If offset + t(6) > s.Length Then ReDim Preserve s(offset + t(6) - 1)
                    Array.Copy(t, 7, s, offset, t(6))
                    Streams(id) = s
                    If DeviceType = "IC40" And id = 35 Then IC40Warning = 0
                    Return Frame({0, t(6)})
            End Select
        End SyncLock
        Return NAK
    End Function
#End Region

#Region "Ethernet"
    Private Function ParseLoopback(ByVal text As String) As Byte()
        Dim ip As IPAddress = Nothing
        If Not IPAddress.TryParse(text, ip) Then Return Nothing
        If ip.AddressFamily <> AddressFamily.InterNetwork Then Return Nothing
        Dim b() As Byte = ip.GetAddressBytes()
        If b(0) <> 127 Then Return Nothing
        If (b(1) = 255 And b(2) = 255 And b(3) = 255) Or (b(1) = 0 And b(2) = 0 And b(3) = 0) Then Return Nothing
        Return b
    End Function

    Private Function Bind(ByVal ip() As Byte, ByVal port As Integer, ByVal reuse As Boolean) As UdpClient
        Dim u As New UdpClient(AddressFamily.InterNetwork)
        If reuse Then u.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        u.Client.Bind(New IPEndPoint(New IPAddress(ip), port))
        Return u
    End Function

    Private Sub NetworkLoop()
        While True
            Try
                For Each u As UdpClient In {ScanSock, BroadcastSock}
                    While Not IsNothing(u) AndAlso u.Available > 0
                        Dim from As New IPEndPoint(IPAddress.Any, 0)
                        Dim d() As Byte = u.Receive(from)
                        If IPAddress.IsLoopback(from.Address) Then HandleScanFrame(d, from)
                        ' a network change closes the socket this loop reads
                        If Not (u Is ScanSock Or u Is BroadcastSock) Then Exit While
                    End While
                Next
                While ServiceSock.Available > 0
                    Dim from As New IPEndPoint(IPAddress.Any, 0)
                    Dim d() As Byte = ServiceSock.Receive(from)
                    If IPAddress.IsLoopback(from.Address) Then HandleService(d, from)
                End While
            Catch ex As Exception
                Log("network: " & ex.Message)
            End Try
            Thread.Sleep(2)
        End While
    End Sub

    Private Function HasSignature(ByVal d() As Byte) As Boolean
        If d.Length < 9 Then Return False
        For i As Integer = 0 To SIGNATURE.Length - 1
            If d(i) <> Asc(SIGNATURE(i)) Then Return False
        Next
        Return True
    End Function

    Private Sub HandleScanFrame(ByVal d() As Byte, ByVal from As IPEndPoint)
        If Not HasSignature(d) Then Return
        Select Case d(8)
            Case 1 ' scan
                ScanSock.Send(ScanAnswer(), ScanAnswer().Length, from)
            Case 3 ' blink: on, by IP, IP(4) or MAC(6)
                If d.Length < 15 Then Return
                Dim match As Boolean = True
                Dim ref() As Byte = If(d(10) = &HFF, MyIP, MyMac)
                If d.Length < 11 + ref.Length Then Return
                For i As Integer = 0 To ref.Length - 1
                    match = match And d(11 + i) = ref(i)
                Next
                If match Then
                    Blink = d(9) = &HFF
                    Log("blink " & If(Blink, "on", "off"))
                End If
            Case 5 ' network configuration for our MAC
                If d.Length < 30 Then Return
                For i As Integer = 0 To 5
                    If d(9 + i) <> MyMac(i) Then Return
                Next
                ChangeNetwork(d, from)
        End Select
    End Sub

    Private Function ScanAnswer() As Byte()
        Dim f As New List(Of Byte)
        For Each c As Char In SIGNATURE
            f.Add(CByte(Asc(c)))
        Next
        SyncLock StateLock
            f.Add(If(Blink, CByte(132), CByte(4)))
            f.AddRange(MyMac)
            f.AddRange(MyIP)
            f.AddRange(MyMask)
            f.AddRange(MyGateway)
            f.Add(CByte(Station >> 8))
            f.Add(CByte(Station And &HFF))
            f.Add(0) ' com type RS-232
            For Each c As Char In GetName()
                f.Add(CByte(AscW(c) And &HFF))
            Next
            f.Add(0)
            For Each c As Char In GetNetworkName()
                f.Add(CByte(Asc(c)))
            Next
            f.Add(0)
        End SyncLock
        Return f.ToArray()
    End Function

    ''' <summary>
    ''' Takes the new address (loopback only), mask, gateway, station and network name, moves its
    ''' sockets there and answers "EKBCSOFT",5,MAC,result from the old address.
    ''' </summary>
    Private Sub ChangeNetwork(ByVal d() As Byte, ByVal from As IPEndPoint)
        Dim newIP() As Byte = {d(15), d(16), d(17), d(18)}
        Dim result As Byte = 8
        Dim newScan As UdpClient = Nothing, newService As UdpClient = Nothing
        If d(29) = 1 AndAlso Not IsNothing(ParseLoopback(IpText(newIP))) Then
            Try
                If IpText(newIP) <> IpText(MyIP) Then
                    newScan = Bind(newIP, ScanPort, False)
                    newService = Bind(newIP, SERVICEPORT, False)
                End If
                result = 1
            Catch ex As Exception
                Log("network change refused: " & ex.Message)
                If Not IsNothing(newScan) Then newScan.Close()
            End Try
        End If
        Dim answer As New List(Of Byte)
        For Each c As Char In SIGNATURE
            answer.Add(CByte(Asc(c)))
        Next
        answer.Add(5)
        answer.AddRange(MyMac)
        answer.Add(result)
        ScanSock.Send(answer.ToArray(), answer.Count, from)
        If result <> 1 Then
            Log("network change to " & IpText(newIP) & " refused")
            Return
        End If
        SyncLock StateLock
            If Not IsNothing(newScan) Then
                ScanSock.Close() : ServiceSock.Close()
                ScanSock = newScan : ServiceSock = newService
            End If
            MyIP = newIP
            MyMask = {d(19), d(20), d(21), d(22)}
            MyGateway = {d(23), d(24), d(25), d(26)}
            Station = CUShort(d(27) * 256 + d(28))
            Dim name As String = ""
            For i As Integer = 30 To d.Length - 1
                If d(i) = 0 Then Exit For
                name &= Chr(d(i))
            Next
            If name <> "" Then SetNetworkName(name)
            UpdateNetworkInfo()
        End SyncLock
        Log("network changed: " & IpText(MyIP) & " mask " & IpText(MyMask) & " gateway " & IpText(MyGateway) & " station " & Station & " name " & GetNetworkName())
    End Sub

    Private Sub HandleService(ByVal d() As Byte, ByVal from As IPEndPoint)
        If d.Length < 3 Then Return
        If d(1) * 256 + d(2) <> Station Then
            Log("service frame for station " & (d(1) * 256 + d(2)) & " ignored")
            Return
        End If
        Dim reply() As Byte = Nothing
        Select Case d(0)
            Case 1 ' CONNECT
                reply = {2, d(1), d(2)}
                Log("connect from " & from.ToString())
            Case 5 ' IDLE
                reply = {5, If(Blink, CByte(&H80), CByte(0)), d(1), d(2)}
            Case 3 ' SERVICEREQ
                Dim t(d.Length - 4) As Byte
                Array.Copy(d, 3, t, 0, t.Length)
                Dim r() As Byte = HandleTelegram(t)
                Log("rx " & BitConverter.ToString(t) & "  tx " & BitConverter.ToString(r))
                ReDim reply(r.Length + 3)
                reply(0) = 4 : reply(1) = 0 : reply(2) = d(1) : reply(3) = d(2)
                Array.Copy(r, 0, reply, 4, r.Length)
            Case 7 ' ABORT
                Log("abort from " & from.ToString())
        End Select
        If Not IsNothing(reply) Then
            If ReplyDelay > 0 Then Thread.Sleep(ReplyDelay)
            ServiceSock.Send(reply, reply.Length, from)
        End If
    End Sub
#End Region

#Region "Serial end"
    ''' <summary>
    ''' Reads [L, L bytes] telegrams from the line and writes the reply; bytes that do not start a
    ''' telegram (0 or 128 and more) and telegrams cut short by 200 ms of silence are dropped. The
    ''' line is opened as a plain file (Mono's SerialPort refuses a pseudo-terminal); a reader
    ''' thread feeds the bytes in so that the silence can be timed. Replies go out through a second
    ''' stream on the handle (one FileStream's buffer would send read bytes back out).
    ''' </summary>
    Private Sub SerialLoop(ByVal path As String)
        While True
            Try
                Using port As New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 1)
                    Dim tx As New IO.FileStream(port.SafeFileHandle, IO.FileAccess.Write, 1)
                    Dim bytes As New Concurrent.BlockingCollection(Of Integer)
                    Dim reader As New Thread(Sub()
                                                 Try
                                                     Dim b As Integer = port.ReadByte()
                                                     While b >= 0
                                                         bytes.Add(b)
                                                         b = port.ReadByte()
                                                     End While
                                                 Catch ex As Exception
                                                 End Try
                                                 bytes.Add(-1)
                                             End Sub)
                    reader.IsBackground = True
                    reader.Start()
                    Log("serial " & path & " open")
                    While True
                        Dim first As Integer = bytes.Take()
                        If first < 0 Then Exit While
                        If first = 0 Or first >= 128 Then Continue While
                        Dim t(first) As Byte
                        t(0) = CByte(first)
                        Dim got As Integer = 0, b As Integer = 0
                        While got < first AndAlso bytes.TryTake(b, 200) AndAlso b >= 0
                            got += 1
                            t(got) = CByte(b)
                        End While
                        If got < first Then
                            Log("serial telegram cut short, dropped")
                            If b < 0 Then Exit While
                            Continue While
                        End If
                        Dim r() As Byte = HandleTelegram(t)
                        Log("serial rx " & BitConverter.ToString(t) & "  tx " & BitConverter.ToString(r))
                        If ReplyDelay > 0 Then Thread.Sleep(ReplyDelay)
                        tx.Write(r, 0, r.Length)
                        tx.Flush()
                    End While
                End Using
                Log("serial " & path & " closed (retry in 1 s)")
            Catch ex As Exception
                Log("serial " & path & ": " & ex.Message & " (retry in 1 s)")
            End Try
            Thread.Sleep(1000)
        End While
    End Sub
#End Region

    Private Function IpText(ByVal b() As Byte) As String
        Return b(0) & "." & b(1) & "." & b(2) & "." & b(3)
    End Function

    Private Function MacText(ByVal b() As Byte) As String
        Return BitConverter.ToString(b).Replace("-", ":")
    End Function

    Private Sub Log(ByVal s As String)
        Console.WriteLine(Now.ToString("HH:mm:ss.fff") & " " & s)
    End Sub

End Module
