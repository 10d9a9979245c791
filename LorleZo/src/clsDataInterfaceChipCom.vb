Imports TalriZo
Imports TalriZo.Types
Imports System.Threading

''' <summary>
''' Builds checksummed service telegrams for a device, passes each one to the clsSerializer in
''' myCommInterface with a numeric routing ID, and turns the answers that arrive through
''' ServiceResponse and IdleServiceResponse into typed callbacks on myClient. Every telegram has the
''' same shape. Byte 0 counts the bytes before the checksum, including itself. Byte 1 is the command
''' code, followed by the payload and a final CRC byte from clc_crc over everything before it.
''' Request methods return only the send result; parsed data reaches the client through the
''' callbacks, selected by the routing ID.
''' </summary>
Public Class clsDataInterfaceChipCom
    Implements iDataInterface, iCallbackService

    ''' <summary>
    ''' Serializer that every request goes through. Request methods return NoDeviceID while it is
    ''' Nothing, but GetInterfaceType, ClearQueue and the steps sent from inside the response
    ''' handlers use it directly and need it to be set.
    ''' </summary>
    Private myCommInterface As clsSerializer

    ''' <summary>
    ''' Batch and block limits. The property getters clamp these fields and write the clamped value
    ''' back, so a field can hold an out-of-range value only until its getter is first read.
    ''' </summary>
    Private myMaxReadInfonumbers As Integer
    Private myMaxWriteInfonumbers As Integer
    Private myMaxReadDirectData As Integer
    Private myMaxWriteDirectData As Integer

    ''' <summary>
    ''' Page number subtracted from the high address byte in the XRAM branches of DirectReadRequest
    ''' and DirectWriteRequest. It is set through SetXRAMPageDefault and is zero until then.
    ''' </summary>
    Private myXramPageDefault As UShort
    ''' <summary>
    ''' Base added to EEPROM addresses of 4096 and above, after masking them to 12 bits, by the R
    ''' and W branches. It is also set through SetXRAMPageDefault.
    ''' </summary>
    Private myVI_ADR_EEPROM_LO As UShort

    ''' <summary>
    ''' Progress of one chunked K10_1 write, shared between WriteK10_1/WriteK10_1_bytes and the
    ''' K10_1 answers in ServiceResponse. A single instance means only one such write is tracked at
    ''' a time.
    ''' </summary>
    Private MerkerK10 As New clsMerkerK10

    ''' <summary>
    ''' Single callback target shared by all requests. Every request method overwrites it with its
    ''' own client, and both response handlers report to whatever it holds when an answer is
    ''' handled.
    ''' </summary>
    Private myClient As iCallbackDataInterface

    ''' <summary>
    ''' Identification record filled in step by step as the chained identification answers arrive.
    ''' It is replaced by a fresh record with defaults only when the IdentData1 answer is handled.
    ''' </summary>
    Private Identifikation As clsIdentifikation
    ''' <summary>
    ''' Total string length reported by an internal K9_0 answer (its first data word). The internal
    ''' K9_1 chunk loop compares positions with it to detect the end of the string; zero disables
    ''' that end test.
    ''' </summary>
    Private sizeK9 As UShort
    ''' <summary>
    ''' Absolute offset of the internal K9_1 chunk currently requested. A character index s in the
    ''' answer plus oldCnt gives the position that is compared with sizeK9. It is reset to zero once
    ''' a string is complete.
    ''' </summary>
    Private oldCnt As UShort

    ''' <summary>
    ''' ID is the K10 object number, Text and TextBytes the data being streamed, Offset the count of
    ''' bytes the device has confirmed, iAnz the chunk size, iMax the total length and iState the
    ''' in-progress flag.
    ''' </summary>
    Private Class clsMerkerK10
        Public ID As UInt16
        Public Text As String
        Public TextBytes As Byte()
        Public Offset As UInt16
        Public iAnz As UInt16
        Public iMax As UInt16
        ''' <summary>
        ''' WriteK10_1 refuses with Busy while this is 1. ServiceResponse clears it on error
        ''' verdicts, on answers shorter than three bytes, on a failed follow-up send and after the
        ''' last chunk.
        ''' </summary>
        Public iState As UInt16
    End Class

#Region "Serializer ID-offsets"
    ''' <summary>
    ''' Routing IDs are passed as the last ServiceRequest argument, and ServiceResponse selects its
    ''' handler from them by range. The ranges are disjoint: identification 20000..20999, K10_0_ext
    ''' 30000..39999, K10_1_ext 40000..49999, K9_0_ext 900000..909999 and K9_1_ext 910000..919999.
    ''' </summary>
    Const ID_IdleService = 4
    ''' <summary>
    ''' Every ID from ID_Identifikation to ID_Identifikation + 999 goes to SetIdentificationData.
    ''' The IdentData constants name the individual steps of that chain.
    ''' </summary>
    Const ID_Identifikation = 20000
    Const IdentData1 = 20001
    Const IdentData2 = 20002
    Const IdentData3 = 20003
    Const IdentData4 = 20004
    Const IdentData5 = 20005
    Const IdentData6 = 20006
    Const IdentData7 = 20007
    ''' <summary>
    ''' The handler tests IdentData1..3 and IdentData4..6 as ranges, and IdentKundenVariante and
    ''' IdentData7a as exact values. A new step ID must therefore stay out of 20001..20006.
    ''' </summary>
    Const IdentKundenVariante = 20011
    Const IdentData8 = 20008
    Const IdentData9 = 20009
    Const IdentData7a = 20010

    ''' <summary>
    ''' The device-name steps use IdentGeraeteName_Anf through IdentGeraeteName_End, one ID per
    ''' four-character piece. A piece lands at position (ID - IdentGeraeteName_Anf) * 4 in the name.
    ''' </summary>
    Const IdentGeraeteName_Anf = 20100
    Const IdentGeraeteName_End = 20104
    Const IdentDefaultName_Anf = 20150
    Const IdentDefaultName_End = 20154
    Const IdentInternalName_Anf = 20170
    Const IdentInternalName_End = 20174
    Const IdentNetzwerkName_Anf = 20200
    Const IdentNetzwerkName_End = 20319

    ''' <summary>
    ''' Base IDs per telegram family. ServiceResponse treats base + 1 through base + 999 as
    ''' per-caller variants, which ReadInfoNumbers_ID and WriteInfoNumbers_ID form by adding their
    ''' ID argument.
    ''' </summary>
    Const ID_K1 = 1000
    Const ID_K20 = 2000
    Const ID_K21 = 2001
    Const ID_K22 = 2002
    Const ID_K23 = 2003
    Const ID_K3 = 3000
    Const ID_K4 = 4000
    Const ID_K5 = 5000
    Const ID_K6 = 6000
    Const ID_K8 = 8000
    ''' <summary>
    ''' ID_K9_0 + n and ID_K9_1 + n (n below 100) serve the identification chain's internal reads of
    ''' string n. The _ext values plus a caller's ID serve the public ReadK9_0 and ReadK9_1 and have
    ''' separate handlers.
    ''' </summary>
    Const ID_K9_0 = 9000
    Const ID_K9_0_ext = 900000
    Const ID_K9_1 = 9100
    Const ID_K9_1_ext = 910000
    Const ID_K10_0 = 10000
    Const ID_K10_1 = 11000
    ''' <summary>
    ''' With IDs capped at 9999, 30000 + ID and 40000 + ID never reach each other's base, so K10_0
    ''' and K10_1 answers stay apart.
    ''' </summary>
    Const ID_K10_0_ext = 30000
    Const ID_K10_1_ext = 40000

    ''' <summary>
    ''' StartIdleService passes this as the third ServiceRequest argument, where every other request
    ''' passes 0 or 1.
    ''' </summary>
    Const Prio_idle_service = 99
#End Region

#Region "private properties of a CommInterface"
    ''' <summary>
    ''' The value must be a clsSerializer or Nothing, because the setter stores it into the typed
    ''' field through an implicit conversion that throws InvalidCastException for any other type.
    ''' </summary>
    Public Property CommInterface() As Object Implements iDataInterface.CommInterface
        Get
            Return myCommInterface
        End Get
        Set(ByVal Value As Object)
            myCommInterface = Value
        End Set
    End Property

    ''' <summary>
    ''' Asks the serializer's own CommInterface object for its connector type. There is no Nothing
    ''' check here, so this throws while no serializer is set.
    ''' </summary>
    Public Function GetInterfaceType() As Integer Implements iDataInterface.GetInterfaceType
        Return CInt(myCommInterface.CommInterface.InterfaceType())
    End Function

    Private FWStr As String
#End Region

#Region "Interface connection parameters"
    ''' <summary>
    ''' The getter clamps and stores: an unset or non-positive value becomes 2 and anything above 8
    ''' becomes 8, so a stored 12 reads back as 8 and stays 8. It is the batch size of
    ''' ReadInfoNumbers and ReadInfoNumbers_ID.
    ''' </summary>
    Public Property MaxReadInfonumbers() As Integer Implements iDataInterface.MaxReadInfonumbers
        Get
            If myMaxReadInfonumbers <= 0 Then
                myMaxReadInfonumbers = 2
            End If

            If myMaxReadInfonumbers > 8 Then
                myMaxReadInfonumbers = 8
            End If

            Return myMaxReadInfonumbers
        End Get
        Set(ByVal Value As Integer)
            myMaxReadInfonumbers = Value
        End Set
    End Property
    ''' <summary>
    ''' Same clamp for writes (default 2, at most 8). It sets how many info number/value pairs each
    ''' K6 telegram of WriteInfoNumbers and WriteInfoNumbers_ID carries.
    ''' </summary>
    Public Property MaxWriteInfonumbers() As Integer Implements iDataInterface.MaxWriteInfonumbers
        Get
            If myMaxWriteInfonumbers <= 0 Then
                myMaxWriteInfonumbers = 2
            End If

            If myMaxWriteInfonumbers > 8 Then
                myMaxWriteInfonumbers = 8
            End If

            Return myMaxWriteInfonumbers
        End Get
        Set(ByVal Value As Integer)
            myMaxWriteInfonumbers = Value
        End Set
    End Property

    ''' <summary>
    ''' Clamped to 1..15 on read, with non-positive values becoming 1.
    ''' </summary>
    Public Property MaxReadDirectData() As Integer Implements iDataInterface.MaxReadDirectData
        Get
            If myMaxReadDirectData <= 0 Then
                myMaxReadDirectData = 1
            End If

            If myMaxReadDirectData > 15 Then
                myMaxReadDirectData = 15
            End If

            Return myMaxReadDirectData
        End Get
        Set(ByVal Value As Integer)
            myMaxReadDirectData = Value
        End Set
    End Property
    ''' <summary>
    ''' Clamped to 1..5 on read, with non-positive values becoming 1.
    ''' </summary>
    Public Property MaxWriteDirectData() As Integer Implements iDataInterface.MaxWriteDirectData
        Get
            If myMaxWriteDirectData <= 0 Then
                myMaxWriteDirectData = 1
            End If

            If myMaxWriteDirectData > 5 Then
                myMaxWriteDirectData = 5
            End If

            Return myMaxWriteDirectData
        End Get
        Set(ByVal Value As Integer)
            myMaxWriteDirectData = Value
        End Set
    End Property

    'get direct data read/write command for interface
    Private Function GetCmd(ByVal Adr As UInt16, ByVal bRead As Boolean) As Char
        ' Chooses the letter from the high address byte alone, and bRead picks the read or write
        ' letter. ServiceResponse uses it to restore the command of a sent direct-access telegram.
        ' &H8012 gives "R"/"W" and &HFF34 gives "D"/"S", while &H8112 gives "X"/"Y" because only a
        ' high byte of exactly &H80 selects R/W.
        Select Case CByte(Adr >> 8)
            Case &HFF
                If bRead Then
                    GetCmd = "D"
                Else
                    GetCmd = "S"
                End If
            Case &H80
                If bRead Then
                    GetCmd = "R"
                Else
                    GetCmd = "W"
                End If
            Case &HFE
                If bRead Then
                    GetCmd = "G"
                Else
                    GetCmd = "P"
                End If
            Case Else
                If bRead Then
                    GetCmd = "X"
                Else
                    GetCmd = "Y"
                End If
        End Select
    End Function

    'get chip address where page is regarded for direct read/write data
    Private Function GetRealAdr(ByVal Adr As UInt16) As UInt16
        ' Removes the region base that the direct request methods added. &HFF and &HFE keep only
        ' the low byte; &H80..&H8F subtract &H8000, &H90..&H9F &H9000, &HB0..&HBF &HB000 and
        ' &HA0..&HAF &HA000; anything else passes unchanged. So &H9345 becomes &H0345 and &HFF10
        ' becomes &H0010. The result is relative to its region and does not add myXramPageDefault
        ' back.
        Dim x As Byte
        x = Adr >> 8
        GetRealAdr = Adr
        Select Case x
            Case &HFF
                GetRealAdr = GetRealAdr Mod 256
            Case &HFE
                GetRealAdr = GetRealAdr Mod 256
            Case Else
                If (x >= &H80) And (x <= &H8F) Then
                    'RAM Seite 0
                    GetRealAdr = GetRealAdr - &H8000
                Else
                    If (x >= &H90) And (x <= &H9F) Then
                        'RAM Seite 1 to 3
                        GetRealAdr = GetRealAdr - &H9000
                    Else
                        If (x >= &HB0) And (x <= &HBF) Then
                            'EEPROM Seite 1 to 3
                            GetRealAdr = GetRealAdr - &HB000
                        Else
                            If (x >= &HA0) And (x <= &HAF) Then
                                'offline EEPROM Seite 0
                                GetRealAdr = GetRealAdr - &HA000
                            End If
                        End If
                    End If
                End If
        End Select
    End Function

    ''' <summary>
    ''' Scrambles a 16-bit value. The level selects a seed and a key, and unknown levels return 0.
    ''' The seed is XORed in, then eight rounds each shift right and XOR the key when the bit
    ''' shifted out was 1. Both inputs fit in 16 bits and shifts go right, so the final mask only
    ''' confirms the range. For iPW = 0 at a level whose seed is 0, no bit is ever set and the
    ''' result is 0.
    ''' </summary>
    Private Function clc_RandomPW(ByVal iPW As UInt16, ByVal iLevel As Byte) As UInt16
        Dim x As Integer
        Dim i As Integer
        Dim Key As Integer
        Dim Seed As Integer
        Select Case iLevel
            Case 20
                Seed = &H0
                Key = &HCF13
            Case 40
                Seed = &H0
                Key = &H8BD4
            Case 100
                Seed = &H0
                Key = &HA726
            Case 255
                Seed = &H710F
                Key = &HD9AC
            Case Else
                Return 0
        End Select

        x = (iPW Xor Seed)

        For i = 0 To 7
            If (x And 1) = 1 Then
                x = x >> 1
                x = x Xor Key
            Else
                x = x >> 1
            End If
        Next
        x = x And &HFFFF
        Return CUShort(x)
    End Function

    ''' <summary>
    ''' Public entry to clc_RandomPW. Any iLevel other than 20, 40, 100 or 255 yields 0.
    ''' </summary>
    Public Function GetPWForAccessLevel(ByVal iPW As UInt16, ByVal iLevel As Byte) As UInt16 Implements iDataInterface.GetPWForAccessLevel
        Return clc_RandomPW(iPW, iLevel)
    End Function

    'clc crc
    '=======
    Private Function clc_crc(ByVal Data() As Byte) As Byte
        ' Bitwise CRC-8 over the whole array with &H9B as the feedback byte. Each data bit, most
        ' significant first, is shifted into bit 0 of crc, and a carry out of bit 7 XORs in &H9B.
        ' No zero bits are appended, so a one-byte array returns that byte unchanged ({4} gives
        ' 4), while {2, &H11}, the GetMode telegram, gives &HBC.
        Dim crc As Integer
        Dim help As Integer
        Dim i As Integer

        crc = 0
        For i = 0 To Data.Length - 1
            help = Data(i)
            For n = 1 To 8
                crc = crc << 1
                ' The bit that leaves the top of help is the next data bit; it enters crc at bit 0
                ' only after crc has been shifted.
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
#End Region

#Region "Service telegramm formatting"
    Private Function build_K5_telegramm(ByVal Data() As UInt16, ByRef TxStr() As Byte) As Boolean
        Dim crc As Byte
        Dim lng As UInt16
        Dim pos As UInt16
        ' Layout {2 + 2n, &H50 + n, each info number high byte then low byte, CRC}, where n is the
        ' number of entries. {537, 538} gives {6, &H52, 2, &H19, 2, &H1A, crc}. Whatever size the
        ' caller gave TxStr, it comes back with exactly 2n + 3 bytes.
        lng = CUShort(Data.Length * 2 + 1 + 1)
        ReDim TxStr(lng - 1)
        TxStr.SetValue(CByte(2 + CByte(Data.Length * 2)), 0)
        TxStr.SetValue(CByte(80 + CByte(Data.Length)), 1)
        pos = 1
        For i = 0 To Data.Length - 1
            pos += 1
            TxStr.SetValue(CByte(Data(i) >> 8), pos)
            pos += 1
            TxStr.SetValue(CByte(Data(i) Mod 256), pos)
        Next

        'crc
        crc = clc_crc(TxStr)

        ' The array grows by one slot after the CRC is computed, so the CRC covers every byte
        ' before it but not itself.
        ReDim Preserve TxStr(lng)
        TxStr.SetValue(crc, pos + 1)
        Return True
    End Function

    Private Function build_K6_telegramm(ByVal Data() As UInt16, ByVal Values() As UInt16, ByRef TxStr() As Byte) As Boolean
        Dim crc As Byte
        Dim lng As UInt16
        Dim pos As UInt16
        ' Layout {2 + 4n, &H60 + n, per entry info number high, low, value high, low, CRC}. Values
        ' needs at least as many entries as Data. Info number &H1234 with value 5 gives {6, &H61,
        ' &H12, &H34, 0, 5, crc}. ServiceResponse recovers n as (byte 0 - 2) / 4.
        lng = CUShort(Data.Length * 2 + Values.Length * 2 + 1 + 1)
        ReDim TxStr(lng - 1)
        TxStr.SetValue(CByte(2 + CByte(Data.Length * 4)), 0)
        TxStr.SetValue(CByte(96 + CByte(Data.Length)), 1)
        pos = 1
        For i = 0 To Data.Length - 1
            pos += 1
            TxStr.SetValue(CByte(Data(i) >> 8), pos)
            pos += 1
            TxStr.SetValue(CByte(Data(i) Mod 256), pos)
            pos += 1
            TxStr.SetValue(CByte(Values(i) >> 8), pos)
            pos += 1
            TxStr.SetValue(CByte(Values(i) Mod 256), pos)
        Next

        'crc
        crc = clc_crc(TxStr)

        ReDim Preserve TxStr(lng)
        TxStr.SetValue(crc, pos + 1)
        Return True
    End Function
    ''' <summary>
    ''' Layout {4, &amp;H90, ID high, ID low, CRC}, five bytes in all.
    ''' </summary>
    Private Function build_K9_0_telegramm(ByVal ID As UInt16, ByRef TxStr() As Byte) As Boolean
        Dim crc As Byte
        ReDim TxStr(3)
        TxStr.SetValue(CByte(4), 0)
        TxStr.SetValue(CByte(&H90), 1)
        TxStr.SetValue(CByte(ID >> 8), 2)
        TxStr.SetValue(CByte(ID Mod 256), 3)

        'crc
        crc = clc_crc(TxStr)
        ReDim Preserve TxStr(4)
        TxStr.SetValue(crc, 4)
        Return True
    End Function

    ''' <summary>
    ''' IDs are clamped to 1..9999, so 0 is sent as 1 and 12000 as 9999. The answer is routed with
    ''' ID_K9_0_ext + ID to the K9_0_ext handler of ServiceResponse, not to the identification
    ''' chain's internal K9_0 branch.
    ''' </summary>
    Public Function ReadK9_0(ByVal client As iCallbackDataInterface, ByVal ID As UInt16) As e_ErrorType Implements iDataInterface.ReadK9_0
        Dim TxStr(0) As Byte
        Dim lResult As e_ErrorType
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        If ID < 1 Then ID = 1
        If ID > 9999 Then ID = 9999

        build_K9_0_telegramm(ID, TxStr)

        myClient = client
        ' The routing ID carries the clamped object number. From it the handler recognises objects
        ' 21 and 22 and reports them through ReadK9_0_FSOE_Result instead.
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K9_0_ext + ID)

        ReadK9_0 = lResult
    End Function

    ''' <summary>
    ''' Layout {7, &amp;H91, ID high, ID low, offset high, offset low, count, CRC}. The count is a
    ''' single byte, and build_K9_1_x_telegramm keeps it at 127 or less.
    ''' </summary>
    Private Function build_K9_1_telegramm(ByVal ID As UInt16, ByVal Offset As UInt16, ByVal nn As UInt16, ByRef TxStr() As Byte) As Boolean
        Dim crc As Byte
        ReDim TxStr(6)
        TxStr.SetValue(CByte(7), 0)
        TxStr.SetValue(CByte(&H91), 1)
        TxStr.SetValue(CByte(ID >> 8), 2)
        TxStr.SetValue(CByte(ID Mod 256), 3)
        TxStr.SetValue(CByte(Offset >> 8), 4)
        TxStr.SetValue(CByte(Offset Mod 256), 5)
        TxStr.SetValue(CByte(nn), 6)

        'crc
        crc = clc_crc(TxStr)
        ReDim Preserve TxStr(7)
        TxStr.SetValue(crc, 7)
        Return True
    End Function
    ''' <summary>
    ''' Splits a read of nMax bytes into requests of nn bytes each, all under the same ServiceID. nn
    ''' is capped at 127 and at nMax, and ID is clamped to 1..9999. With nn = 50 and nMax = 120, it
    ''' sends Offset + 0 and Offset + 50 with 50 bytes each, then Offset + 100 with 20. It stops at
    ''' the first failed send and returns that result, otherwise the last send's result.
    ''' </summary>
    Private Function build_K9_1_x_telegramm(ByVal ServiceID As Integer, ByVal ID As UInt16, ByVal Offset As UInt16, ByVal nn As UInt16, ByVal nMax As UInt16) As e_ErrorType
        Dim nTot As UInt16
        Dim TxStr() As Byte
        Dim lResult As e_ErrorType
        If IsNothing(nMax) Then nMax = nn
        If ID < 1 Then ID = 1
        If ID > 9999 Then ID = 9999
        If nn >= 128 Then nn = 127
        If nn > nMax Then nn = nMax
        nTot = nMax
        If nMax > nn Then
            While nTot >= nn
                ReDim TxStr(0)
                build_K9_1_telegramm(ID, Offset, nn, TxStr)

                lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ServiceID)
                Offset += nn
                nTot -= nn
                If lResult <> e_ErrorType.OK Then Return lResult
            End While
            ' Remainder smaller than one chunk. When nMax is an exact multiple of nn nothing is
            ' left and no extra request goes out.
            If nTot > 0 Then
                ReDim TxStr(0)
                build_K9_1_telegramm(ID, Offset, nTot, TxStr)
                lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ServiceID)
            End If
        Else
            ReDim TxStr(0)
            build_K9_1_telegramm(ID, Offset, nn, TxStr)
            lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ServiceID)
        End If
        build_K9_1_x_telegramm = lResult
    End Function

    ''' <summary>
    ''' Answers are routed with ID_K9_1_ext + ID to the K9_1_ext handler. That handler reads the
    ''' object and offset back from the sent telegram and passes the received bytes on.
    ''' </summary>
    Public Function ReadK9_1(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByVal Offset As UInt16, ByVal nn As UInt16, ByVal nMax As UInt16) As e_ErrorType Implements iDataInterface.ReadK9_1
        Dim lResult As e_ErrorType
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID
        If IsNothing(ID) Then Return e_ErrorType.NoDeviceID
        If IsNothing(Offset) Then Return e_ErrorType.NoDeviceID
        If IsNothing(nn) Then Return e_ErrorType.NoDeviceID

        myClient = client
        lResult = build_K9_1_x_telegramm(ID_K9_1_ext + ID, ID, Offset, nn, nMax)

        ReadK9_1 = lResult
    End Function

    ''' <summary>
    ''' Layout {4, &amp;HA0, ID high, ID low, CRC}: the same shape as K9_0 with another command
    ''' code.
    ''' </summary>
    Private Function build_K10_0_telegramm(ByVal ID As UInt16, ByRef TxStr() As Byte) As Boolean
        Dim crc As Byte
        ReDim TxStr(3)
        TxStr.SetValue(CByte(4), 0)
        TxStr.SetValue(CByte(&HA0), 1)
        TxStr.SetValue(CByte(ID >> 8), 2)
        TxStr.SetValue(CByte(ID Mod 256), 3)

        'crc
        crc = clc_crc(TxStr)
        ReDim Preserve TxStr(4)
        TxStr.SetValue(crc, 4)
        Return True
    End Function

    ''' <summary>
    ''' Clamps like ReadK9_0. Answers come back under ID_K10_0_ext + ID, and ServiceResponse decodes
    ''' data only from seven-byte answers.
    ''' </summary>
    Public Function ReadK10_0(ByVal client As iCallbackDataInterface, ByVal ID As UInt16) As e_ErrorType Implements iDataInterface.ReadK10_0
        Dim TxStr(0) As Byte
        Dim lResult As e_ErrorType
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        If ID < 1 Then ID = 1
        If ID > 9999 Then ID = 9999

        build_K10_0_telegramm(ID, TxStr)

        myClient = client
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K10_0_ext + ID)

        ReadK10_0 = lResult
    End Function

    ''' <summary>
    ''' Layout {7 + nn, &amp;HA1, ID high, ID low, offset high, offset low, nn, nn data bytes, CRC}.
    ''' Data bytes are taken from orgText starting at Offset and padded with zeros past its end, so
    ''' nn = 3, Offset = 0 and text "AB" give 'A', 'B', 0.
    ''' </summary>
    Private Function build_K10_1_telegramm(ByVal ID As UInt16, ByVal Offset As UInt16, ByVal nn As UInt16, ByVal orgText() As Byte, ByRef TxStr() As Byte) As Boolean
        Dim crc As Byte
        Dim i As UInt16
        ReDim TxStr(6 + nn)
        TxStr.SetValue(CByte(7 + nn), 0)
        TxStr.SetValue(CByte(&HA1), 1)
        TxStr.SetValue(CByte(ID >> 8), 2)
        TxStr.SetValue(CByte(ID Mod 256), 3)
        TxStr.SetValue(CByte(Offset >> 8), 4)
        TxStr.SetValue(CByte(Offset Mod 256), 5)
        TxStr.SetValue(CByte(nn Mod 256), 6)

        ' orgText holds the whole stream; each telegram carries its part from Offset on.
        For i = 0 To nn - 1
            TxStr(i + 7) = If(Offset + i < orgText.Length, orgText(Offset + i), CByte(0))
        Next i

        'crc
        crc = clc_crc(TxStr)
        ' Adds the CRC slot, giving 8 + nn bytes in all.
        ReDim Preserve TxStr(6 + nn + 1)
        TxStr.SetValue(crc, TxStr.Length - 1)
        Return True
    End Function

    ''' <summary>
    ''' Starts a chunked write of a string. It refuses with Busy while MerkerK10.iState is 1,
    ''' records the job in MerkerK10 and sends the first chunk; ServiceResponse sends the following
    ''' chunks as answers confirm bytes. orgText is ByRef, so the caller's string receives the
    ''' trimmed text.
    ''' </summary>
    Public Function WriteK10_1(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByVal Offset As UInt16, ByVal nn As UInt16, ByRef orgText As String, ByVal nMax As UInt16) As e_ErrorType Implements iDataInterface.WriteK10_1
        Dim TxStr() As Byte
        Dim lResult As e_ErrorType
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID
        If IsNothing(ID) Then Return e_ErrorType.NoDeviceID
        If IsNothing(Offset) Then Return e_ErrorType.NoDeviceID
        If IsNothing(nn) Then Return e_ErrorType.NoDeviceID

        If MerkerK10.iState = 1 Then Return e_ErrorType.Busy

        If IsNothing(nMax) Then nMax = nn
        If ID < 1 Then ID = 1
        If ID > 9999 Then ID = 9999
        If nn >= 128 Then nn = 127
        If nn > nMax Then nn = nMax

        myClient = client
        'trim text
        While orgText.Length > nMax
            orgText = orgText.Remove(nMax - 1, 1)
        End While

        MerkerK10.ID = ID
        MerkerK10.Offset = 0
        MerkerK10.iAnz = nn
        MerkerK10.iMax = nMax
        MerkerK10.Text = orgText
        ' The whole text: the answers send it on from their offset.
        ReDim MerkerK10.TextBytes(orgText.Length - 1)

        ' Each character becomes one byte. CByte throws OverflowException for characters above
        ' U+00FF, so the text must stay within that range.
        For n = 0 To orgText.Length - 1
            MerkerK10.TextBytes(n) = CByte(AscW(orgText(n)))
        Next

        ' Set before sending so that a second WriteK10_1 in the meantime is refused. A failed
        ' first send clears it again at once.
        MerkerK10.iState = 1

        ReDim TxStr(0)
        ' The first chunk uses the caller's Offset, while MerkerK10.Offset starts at 0 and counts
        ' the bytes confirmed for the follow-up chunks.
        build_K10_1_telegramm(ID, Offset, nn, MerkerK10.TextBytes, TxStr)

        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K10_1_ext + ID)
        If lResult <> e_ErrorType.OK Then MerkerK10.iState = 0

        WriteK10_1 = lResult
    End Function

    ''' <summary>
    ''' Byte-array form of WriteK10_1. The caller's array itself is kept in MerkerK10.TextBytes,
    ''' because arrays are references, so changing it before the write finishes changes later
    ''' chunks. No trimming is done, and chunks past the array end are zero-padded by
    ''' build_K10_1_telegramm.
    ''' </summary>
    Public Function WriteK10_1_bytes(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByVal Offset As UInt16, ByVal nn As UInt16, ByVal orgText() As Byte, ByVal nMax As UInt16) As e_ErrorType Implements iDataInterface.WriteK10_1_bytes
        Dim TxStr() As Byte
        Dim lResult As e_ErrorType
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID
        If IsNothing(ID) Then Return e_ErrorType.NoDeviceID
        If IsNothing(Offset) Then Return e_ErrorType.NoDeviceID
        If IsNothing(nn) Then Return e_ErrorType.NoDeviceID

        If IsNothing(nMax) Then nMax = nn
        If ID < 1 Then ID = 1
        If ID > 9999 Then ID = 9999
        If nn >= 128 Then nn = 127
        If nn > nMax Then nn = nMax

        myClient = client
        MerkerK10.ID = ID
        MerkerK10.Offset = 0
        MerkerK10.iAnz = nn
        MerkerK10.iMax = nMax
        MerkerK10.Text = ""
        MerkerK10.TextBytes = orgText
        MerkerK10.iState = 1

        ReDim TxStr(0)
        build_K10_1_telegramm(ID, Offset, nn, orgText, TxStr)

        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K10_1_ext + ID)

        WriteK10_1_bytes = lResult
    End Function
#End Region

#Region "Direct data and info numbers"
    ''' <summary>
    ''' Stores a page or base for later address mapping and sends nothing. XRAM sets
    ''' myXramPageDefault and EEPROM sets myVI_ADR_EEPROM_LO; other types change neither.
    ''' </summary>
    Public Function SetXRAMPageDefault(ByVal client As iCallbackDataInterface, ByVal page As UInt16, ByVal type As e_CComPageType) As e_ErrorType Implements iDataInterface.SetXRAMPageDefault
        Select Case type
            Case e_CComPageType.XRAM
                myXramPageDefault = page
            Case e_CComPageType.EEPROM
                myVI_ADR_EEPROM_LO = page
        End Select
    End Function

    ''' <summary>
    ''' Maps Command and Address to a device address and sends {4, &amp;H20 + Length, address high,
    ''' address low, CRC} under ID_K3. D maps to &amp;HFF00 + low byte and G to &amp;HFE00 + low
    ''' byte. R below 4096 maps to &amp;H8000 + Address and C to &amp;HA000 + Address. Other
    ''' commands use the XRAM windows.
    ''' </summary>
    Public Function DirectReadRequest(ByVal client As iCallbackDataInterface, ByVal Command As Byte, ByVal Address As UInt16, ByVal Length As Byte) As e_ErrorType Implements iDataInterface.DirectReadRequest
        Dim TxStr() As Byte
        Dim hi, lo As Byte
        Dim adr As UInt16
        ' hi and lo are taken from the caller's Address before any branch changes it, and the XRAM
        ' branches rely on those original bytes.
        lo = Address And &HFF
        hi = Address >> 8

        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        Select Case Command
            ' Command is compared with character codes, so callers pass values such as Asc("R"),
            ' which is 82.
            Case Asc("D")
                'RAM
                adr = &HFF00 + (Address Mod 256)
            Case Asc("R")
                'EEPROM
                If Address >= 4096 Then
                    ' From 4096 upward only the low 12 bits are kept and added to
                    ' myVI_ADR_EEPROM_LO, so &H1234 becomes myVI_ADR_EEPROM_LO + &H234.
                    Address = Address And &HFFF
                    adr = myVI_ADR_EEPROM_LO + Address
                Else
                    ' ((Address >> 8) << 8) + (Address Mod 256) rebuilds Address itself, so &H0123
                    ' becomes &H8123.
                    adr = &H8000 + ((Address >> 8) << 8) + (Address Mod 256)
                End If
            Case Asc("G")
                'REGISTER
                adr = &HFE00 + (Address Mod 256)
            Case Asc("C")
                'OEM
                adr = &HA000 + ((Address >> 8) << 8) + (Address Mod 256)
            Case Else
                ' With page p, addresses up to (p << 8) + &HFFF go to the &H9000 window. Higher
                ' ones go to &HB000 after another &H10 is subtracted from the high byte. For p =
                ' &H20, &H2345 becomes &H9345, and &H3345 becomes &HB345 because &H33 - &H10 -
                ' &H20 = 3.
                If Address > (myXramPageDefault << 8) + &HFFF Then
                    Address = hi - &H10 - myXramPageDefault
                    adr = &HB000 + (Address << 8) + lo
                Else
                    Address = hi - myXramPageDefault
                    adr = &H9000 + (Address << 8) + lo
                End If
        End Select
        ' The length travels as &H20 + Length in the command byte, and the per-ID direct-read
        ' handler reads it back as byte 1 minus &H20. Length must therefore keep the sum within
        ' one byte.
        TxStr = {4, CByte(&H20 + Length), CByte(adr >> 8), CByte(adr Mod 256)}
        Dim crc = clc_crc(TxStr)
        ReDim Preserve TxStr(4)
        TxStr.SetValue(crc, 4)

        myClient = client
        Dim lResult As e_ErrorType
        ' Every DirectReadRequest shares ID_K3, so its answer is reported through DirectReadResult
        ' as plain bytes without an address.
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K3)

        DirectReadRequest = lResult
    End Function

    ''' <summary>
    ''' Uses the same address mapping as DirectReadRequest, with S, W and P in place of D, R and G
    ''' and no C branch. It sends {4 + n, &amp;H30 + n, address high, address low, n data bytes,
    ''' CRC} under ID_K4. Two bytes to S address &amp;H10 give {6, &amp;H32, &amp;HFF, &amp;H10, d0,
    ''' d1, crc}.
    ''' </summary>
    Public Function DirectWriteRequest(ByVal client As iCallbackDataInterface, ByVal Command As Byte, ByVal Address As UInt16, ByVal Data() As Byte) As e_ErrorType Implements iDataInterface.DirectWriteRequest
        Dim TxStr() As Byte
        Dim hi, lo As Byte
        Dim adr As UInt16
        Dim k As UInt16
        Dim pos As UInt16
        Dim cs As Byte
        lo = Address And &HFF
        hi = Address >> 8

        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        Select Case Command
            Case Asc("S")
                'RAM
                adr = &HFF00 + (Address Mod 256)
            Case Asc("W")
                'EEPROM
                If Address >= 4096 Then
                    ' As in DirectReadRequest, addresses from 4096 keep their low 12 bits and are
                    ' added to myVI_ADR_EEPROM_LO.
                    Address = Address And &HFFF
                    adr = myVI_ADR_EEPROM_LO + Address
                Else
                    adr = &H8000 + ((Address >> 8) << 8) + (Address Mod 256)
                End If
            Case Asc("P")
                'REGISTER
                adr = &HFE00 + (Address Mod 256)
            Case Else
                If Address > (myXramPageDefault << 8) + &HFFF Then
                    Address = hi - &H10 - myXramPageDefault
                    adr = &HB000 + (Address << 8) + lo
                Else
                    Address = hi - myXramPageDefault
                    adr = &H9000 + (Address << 8) + lo
                End If
        End Select
        ' Sized to n + 4 bytes for header and data. The CRC slot is added after the CRC is
        ' computed, giving n + 5.
        ReDim TxStr(Data.Length + 3)
        TxStr.SetValue(CByte(4 + Data.Length), 0)
        TxStr.SetValue(CByte(&H30 + Data.Length), 1)
        TxStr.SetValue(CByte(adr >> 8), 2)
        TxStr.SetValue(CByte(adr Mod 256), 3)
        ' pos ends at the index of the last data byte, 3 + n, which puts the CRC at index 4 + n.
        pos = 4
        For k = 0 To Data.Length - 1
            pos = 4 + k
            TxStr.SetValue(Data(k), pos)
        Next

        'crc
        cs = clc_crc(TxStr)
        ReDim Preserve TxStr(pos + 1)
        TxStr.SetValue(cs, pos + 1)

        myClient = client
        Dim lResult As e_ErrorType
        ' ID_K4 answers are reported through DirectWriteResult with a result only.
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K4)

        DirectWriteRequest = lResult
    End Function

    ''' <summary>
    ''' Sends the info numbers in batches of MaxReadInfonumbers, one K5 telegram each under ID_K5,
    ''' and stops at the first failed send. With the default batch of 2, five entries go out as 0-1,
    ''' 2-3 and then 4 alone, while four entries make exactly two telegrams. A list no longer than
    ''' one batch goes out as a single telegram, and an empty list sends a telegram with no info
    ''' numbers.
    ''' </summary>
    Public Function ReadInfoNumbers(ByVal client As iCallbackDataInterface, ByRef ListOfInfonumbers() As clsInfoNumberContent) As e_ErrorType Implements iDataInterface.ReadInfoNumbers
        Dim TxStr() As Byte
        ReDim TxStr(2 + 2 * MaxReadInfonumbers - 1)
        Dim lResult As e_ErrorType
        Dim i, pos, nTot As UInt16
        Dim IN_Array() As UInt16
        ReDim IN_Array(MaxReadInfonumbers - 1)
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID
        For i = 0 To MaxReadInfonumbers - 1
            IN_Array(i) = 0
        Next
        ' nTot is the count still unsent, recomputed from the list length after each batch.
        nTot = ListOfInfonumbers.Length
        If nTot > MaxReadInfonumbers Then
            pos = 0
            While nTot >= MaxReadInfonumbers
                For i = 0 To TxStr.Length - 1
                    TxStr(i) = 0
                Next

                For i = 0 To MaxReadInfonumbers - 1
                    ' Copies the current batch, entries pos through pos + MaxReadInfonumbers - 1.
                    IN_Array(i) = ListOfInfonumbers(pos + i).InfoNumber
                Next

                build_K5_telegramm(IN_Array, TxStr)
                myClient = client
                ' Plain ID_K5 answers are reported through ReadInfoNumbersResult only on error.
                ' Their values reach the client through the raw RX callback alone.
                lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K5)

                pos = pos + MaxReadInfonumbers
                nTot = ListOfInfonumbers.Length - pos
                If lResult <> e_ErrorType.OK Then Return lResult
            End While
            ' Rest smaller than one batch, sent as a shorter telegram.
            If nTot > 0 Then
                ReDim IN_Array(ListOfInfonumbers.Length - 1 - pos)
                For i = pos To ListOfInfonumbers.Length - 1
                    IN_Array(i - pos) = ListOfInfonumbers(i).InfoNumber
                Next
                build_K5_telegramm(IN_Array, TxStr)
                myClient = client
                lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K5)
            End If
        Else
            ReDim IN_Array(ListOfInfonumbers.Length - 1)
            For i = 0 To ListOfInfonumbers.Length - 1
                IN_Array(i) = ListOfInfonumbers(i).InfoNumber
            Next
            build_K5_telegramm(IN_Array, TxStr)
            myClient = client
            lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K5)
        End If
        ReadInfoNumbers = lResult
    End Function

    ''' <summary>
    ''' Works like ReadInfoNumbers, but ID is clamped to 1..999 and each telegram goes out under
    ''' ID_K5 + ID. ServiceResponse turns every such answer into one ReadInfoNumbers_ID_Result call
    ''' with info number/content pairs.
    ''' </summary>
    Public Function ReadInfoNumbers_ID(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByRef ListOfInfonumbers() As clsInfoNumberContent) As e_ErrorType Implements iDataInterface.ReadInfoNumbers_ID
        Dim TxStr() As Byte
        ReDim TxStr(2 + 2 * MaxReadInfonumbers - 1)
        Dim lResult As e_ErrorType
        Dim i, pos, nTot As UInt16
        Dim IN_Array() As UInt16
        ReDim IN_Array(MaxReadInfonumbers - 1)
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID
        For i = 0 To MaxReadInfonumbers - 1
            IN_Array(i) = 0
        Next
        If ID > 999 Then ID = 999
        If ID < 1 Then ID = 1

        nTot = ListOfInfonumbers.Length
        If nTot > MaxReadInfonumbers Then
            pos = 0
            While nTot >= MaxReadInfonumbers
                For i = 0 To TxStr.Length - 1
                    TxStr(i) = 0
                Next

                For i = 0 To MaxReadInfonumbers - 1
                    IN_Array(i) = ListOfInfonumbers(pos + i).InfoNumber
                Next
                build_K5_telegramm(IN_Array, TxStr)
                myClient = client
                ' Only the first telegram of a multi-batch read passes 1 in the argument where
                ' StartIdleService passes Prio_idle_service. Later batches and single-batch reads
                ' pass 0.
                If pos = 0 Then
                    lResult = myCommInterface.ServiceRequest(Me, TxStr, 1, ID_K5 + ID)
                Else
                    lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K5 + ID)
                End If

                pos = pos + MaxReadInfonumbers
                nTot = ListOfInfonumbers.Length - pos
                If lResult <> e_ErrorType.OK Then Return lResult
            End While
            If nTot > 0 Then
                ReDim IN_Array(ListOfInfonumbers.Length - 1 - pos)
                For i = pos To ListOfInfonumbers.Length - 1
                    IN_Array(i - pos) = ListOfInfonumbers(i).InfoNumber
                Next
                build_K5_telegramm(IN_Array, TxStr)
                myClient = client
                lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K5 + ID)
            End If
        Else
            ReDim IN_Array(ListOfInfonumbers.Length - 1)
            For i = 0 To ListOfInfonumbers.Length - 1
                IN_Array(i) = ListOfInfonumbers(i).InfoNumber
            Next
            build_K5_telegramm(IN_Array, TxStr)
            myClient = client
            lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K5 + ID)
        End If
        ReadInfoNumbers_ID = lResult
    End Function

    ''' <summary>
    ''' Sends number/value pairs in batches of MaxWriteInfonumbers as K6 telegrams under ID_K6, and
    ''' stops at the first failed send. The loop runs only while more than a full batch remains, so
    ''' the last batch always goes through the remainder branch: four entries with batch 2 give one
    ''' loop telegram and one remainder telegram.
    ''' </summary>
    Public Function WriteInfoNumbers(ByVal client As iCallbackDataInterface, ByRef ListOfInfonumbers() As clsInfoNumberContent) As e_ErrorType Implements iDataInterface.WriteInfoNumbers
        Dim IN_Array(), Con_Array() As UInt16
        Dim TxStr() As Byte
        ReDim TxStr(2 + 4 * MaxWriteInfonumbers - 1)
        Dim lResult As e_ErrorType
        Dim i, pos, nTot As UInt16
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID
        ReDim IN_Array(MaxWriteInfonumbers - 1)
        ReDim Con_Array(MaxWriteInfonumbers - 1)
        For i = 0 To MaxWriteInfonumbers - 1
            IN_Array(i) = 0
        Next
        nTot = ListOfInfonumbers.Length
        If nTot > MaxWriteInfonumbers Then
            pos = 0
            While nTot > MaxWriteInfonumbers

                For i = 0 To TxStr.Length - 1
                    TxStr(i) = 0
                Next

                For i = 0 To MaxWriteInfonumbers - 1
                    IN_Array(i) = ListOfInfonumbers(pos + i).InfoNumber
                Next
                For i = 0 To MaxWriteInfonumbers - 1
                    Con_Array(i) = ListOfInfonumbers(pos + i).Content
                Next
                build_K6_telegramm(IN_Array, Con_Array, TxStr)
                myClient = client
                ' Plain ID_K6 answers are reported through WriteInfoNumbersResult only on error.
                lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K6)

                pos = pos + MaxWriteInfonumbers
                nTot = ListOfInfonumbers.Length - pos
                If lResult <> e_ErrorType.OK Then Return lResult
            End While
            If nTot > 0 Then
                ReDim IN_Array(ListOfInfonumbers.Length - 1 - pos)
                For i = pos To ListOfInfonumbers.Length - 1
                    IN_Array(i - pos) = ListOfInfonumbers(i).InfoNumber
                Next
                ReDim Con_Array(ListOfInfonumbers.Length - 1 - pos)
                For i = pos To ListOfInfonumbers.Length - 1
                    Con_Array(i - pos) = ListOfInfonumbers(i).Content
                Next
                build_K6_telegramm(IN_Array, Con_Array, TxStr)
                myClient = client
                lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K6)
            End If
        Else
            ' pos is still 0 in this branch, so both arrays cover the whole list.
            ReDim IN_Array(ListOfInfonumbers.Length - 1)
            For i = 0 To ListOfInfonumbers.Length - 1
                IN_Array(i) = ListOfInfonumbers(i).InfoNumber
            Next
            ReDim Con_Array(ListOfInfonumbers.Length - 1 - pos)
            For i = pos To ListOfInfonumbers.Length - 1
                Con_Array(i - pos) = ListOfInfonumbers(i).Content
            Next
            build_K6_telegramm(IN_Array, Con_Array, TxStr)
            myClient = client
            lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K6)
        End If
        WriteInfoNumbers = lResult
    End Function

    ''' <summary>
    ''' Works like WriteInfoNumbers, with ID clamped to 1..999 and routing ID ID_K6 + ID, whose
    ''' answers list the sent pairs with per-entry results. This loop continues while at least a
    ''' full batch remains, so four entries with batch 2 make two loop telegrams and no remainder.
    ''' </summary>
    Public Function WriteInfoNumbers_ID(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByRef ListOfInfonumbers() As clsInfoNumberContent) As e_ErrorType Implements iDataInterface.WriteInfoNumbers_ID
        Dim IN_Array(), Con_Array() As UInt16
        Dim TxStr() As Byte
        ReDim TxStr(2 + 4 * MaxWriteInfonumbers - 1)
        Dim lResult As e_ErrorType
        Dim i, pos, nTot As UInt16
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID
        ReDim IN_Array(MaxWriteInfonumbers - 1)
        ReDim Con_Array(MaxWriteInfonumbers - 1)
        For i = 0 To MaxWriteInfonumbers - 1
            IN_Array(i) = 0
        Next
        If ID > 999 Then ID = 999
        If ID < 1 Then ID = 1

        nTot = ListOfInfonumbers.Length
        If nTot > MaxWriteInfonumbers Then
            pos = 0
            While nTot >= MaxWriteInfonumbers

                For i = 0 To TxStr.Length - 1
                    TxStr(i) = 0
                Next

                For i = 0 To MaxWriteInfonumbers - 1
                    IN_Array(i) = ListOfInfonumbers(pos + i).InfoNumber
                Next
                For i = 0 To MaxWriteInfonumbers - 1
                    Con_Array(i) = ListOfInfonumbers(pos + i).Content
                Next
                build_K6_telegramm(IN_Array, Con_Array, TxStr)
                myClient = client
                lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K6 + ID)

                pos = pos + MaxWriteInfonumbers
                nTot = ListOfInfonumbers.Length - pos
                If lResult <> e_ErrorType.OK Then Return lResult
            End While
            If nTot > 0 Then
                ReDim IN_Array(ListOfInfonumbers.Length - 1 - pos)
                For i = pos To ListOfInfonumbers.Length - 1
                    IN_Array(i - pos) = ListOfInfonumbers(i).InfoNumber
                Next
                ReDim Con_Array(ListOfInfonumbers.Length - 1 - pos)
                For i = pos To ListOfInfonumbers.Length - 1
                    Con_Array(i - pos) = ListOfInfonumbers(i).Content
                Next
                build_K6_telegramm(IN_Array, Con_Array, TxStr)
                myClient = client
                lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K6 + ID)
            End If
        Else
            ReDim IN_Array(ListOfInfonumbers.Length - 1)
            For i = 0 To ListOfInfonumbers.Length - 1
                IN_Array(i) = ListOfInfonumbers(i).InfoNumber
            Next
            ReDim Con_Array(ListOfInfonumbers.Length - 1 - pos)
            For i = pos To ListOfInfonumbers.Length - 1
                Con_Array(i - pos) = ListOfInfonumbers(i).Content
            Next
            build_K6_telegramm(IN_Array, Con_Array, TxStr)
            myClient = client
            lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K6 + ID)
        End If
        WriteInfoNumbers_ID = lResult
    End Function


    ''' <summary>
    ''' Sends {4, &amp;H40 + Command, Data(0), Data(1), CRC} under ID_K1. Data needs at least two
    ''' elements, and any further elements are ignored. The answer bytes come back through
    ''' DataExchangeResult.
    ''' </summary>
    Public Function DataExchangeRequest(ByVal client As iCallbackDataInterface, ByVal Command As Byte, ByVal Data() As Byte) As e_ErrorType Implements iDataInterface.DataExchangeRequest
        Dim TxStr() As Byte
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        TxStr = {4, CByte(&H40 + Command), Data(0), Data(1)}
        Dim crc = clc_crc(TxStr)
        ReDim Preserve TxStr(4)
        TxStr.SetValue(crc, 4)

        myClient = client
        Dim lResult As e_ErrorType
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K1)

        DataExchangeRequest = lResult
    End Function

#End Region

#Region "Protected Mode"
    ''' <summary>
    ''' Sends {3, &amp;H10, mode, CRC}. In Visual Basic CByte(True) is 255, so switching on sends
    ''' &amp;HFF and switching off sends 0. Byte 0 of the K20 answer is passed to
    ''' SetProgrammingModeResult.
    ''' </summary>
    Public Function SetProgrammingMode(ByVal client As iCallbackDataInterface, ByVal OnOff As Boolean) As e_ErrorType Implements iDataInterface.SetProgrammingMode
        Dim TxStr() As Byte
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        TxStr = {3, &H10, CByte(OnOff)}
        Dim crc = clc_crc(TxStr)
        ReDim Preserve TxStr(3)
        TxStr.SetValue(crc, 3)

        myClient = client
        Dim lResult As e_ErrorType
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K20)

        SetProgrammingMode = lResult
    End Function


    ''' <summary>
    ''' {2, &amp;H11, CRC} is the same telegram StartIdleService sends. Here it goes under ID_K21
    ''' with argument 0, and the answer is decoded with the same layout as the idle answer and
    ''' reported through GetModeResult.
    ''' </summary>
    Public Function GetMode(ByVal client As iCallbackDataInterface) As e_ErrorType Implements iDataInterface.GetMode
        Dim TxStr() As Byte
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        TxStr = {2, &H11}
        Dim crc = clc_crc(TxStr)
        ReDim Preserve TxStr(2)
        TxStr.SetValue(crc, 2)

        myClient = client
        Dim lResult As e_ErrorType
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K21)

        GetMode = lResult
    End Function
    ''' <summary>
    ''' Sends {6, &amp;H12, AccessLevel, TestMode, password high, password low, CRC} under ID_K22. A
    ''' one-byte answer of 129 (&amp;H81) is reported as accepted. A four-byte answer is reported as
    ''' accepted together with the word in bytes 1..2.
    ''' </summary>
    Public Function RequestMode(ByVal client As iCallbackDataInterface, ByVal AccessLevel As Byte, ByVal TestMode As Byte, ByVal Password As UInt16) As e_ErrorType Implements iDataInterface.RequestMode
        Dim TxStr() As Byte
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        TxStr = {6, &H12, AccessLevel, TestMode, Password >> 8, Password Mod 256}
        Dim crc = clc_crc(TxStr)
        ReDim Preserve TxStr(6)
        TxStr.SetValue(crc, 6)

        myClient = client
        Dim lResult As e_ErrorType
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K22)

        RequestMode = lResult
    End Function
    ''' <summary>
    ''' Sends {4, &amp;H13, password high, password low, CRC} under ID_K23. Only a one-byte answer
    ''' is passed on as a status byte; any other length is reported as TXRX_Mismatch.
    ''' </summary>
    Public Function ConfirmMode(ByVal client As iCallbackDataInterface, ByVal Password As UInt16) As e_ErrorType Implements iDataInterface.ConfirmMode
        Dim TxStr() As Byte
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        TxStr = {4, &H13, Password >> 8, Password Mod 256}
        Dim crc = clc_crc(TxStr)
        ReDim Preserve TxStr(4)
        TxStr.SetValue(crc, 4)

        myClient = client
        Dim lResult As e_ErrorType
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K23)

        ConfirmMode = lResult
    End Function

    ''' <summary>
    ''' Sends {6, &amp;H80 + TelegramType, command high, command low, Para1, Para2, CRC} under
    ''' ID_K8. The K8 handler echoes these sent fields back to the client together with up to three
    ''' answer bytes.
    ''' </summary>
    Public Function ServiceK8Request(ByVal client As iCallbackDataInterface, ByVal TelegramType As Byte, ByVal CommandCode As UInt16, ByVal Para1 As Byte, ByVal Para2 As Byte) As e_ErrorType Implements iDataInterface.ServiceK8Request
        Dim TxStr() As Byte
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        TxStr = {6, CByte(&H80 + TelegramType), CByte(CommandCode >> 8), CByte(CommandCode Mod 256), Para1, Para2}
        Dim crc = clc_crc(TxStr)
        ReDim Preserve TxStr(6)
        TxStr.SetValue(crc, 6)

        myClient = client
        Dim lResult As e_ErrorType
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K8)

        ServiceK8Request = lResult
    End Function

    ''' <summary>
    ''' Sends a fixed 16-byte telegram under ID_K8. It holds length 15, &amp;H80 + TelegramType, the
    ''' command word, Para1..Para11 (omitted optional ones are 0) and the CRC. Its answer is
    ''' reported like the short form, with the echoed fields read from the same positions.
    ''' </summary>
    Public Function ServiceK8EnhancedRequest(ByVal client As iCallbackDataInterface, ByVal TelegramType As Byte, ByVal CommandCode As UInt16, ByVal Para1 As Byte, ByVal Para2 As Byte, ByVal Para3 As Byte, ByVal Para4 As Byte, ByVal Para5 As Byte, ByVal Para6 As Byte, Optional ByVal Para7 As Byte = Nothing, Optional ByVal Para8 As Byte = Nothing, Optional ByVal Para9 As Byte = Nothing, Optional ByVal Para10 As Byte = Nothing, Optional ByVal Para11 As Byte = Nothing) As e_ErrorType Implements iDataInterface.ServiceK8EnhancedRequest
        Dim TxStr() As Byte
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        ' For type 10 with command &H8002 the caller's Para3 is replaced by 3 on a serial
        ' connector and 4 on any other.
        If TelegramType = 10 And CommandCode = &H8002US Then
            'Baudratenabgleich
            If myCommInterface.CommInterface.InterfaceType() = iCommunication.e_Connector.SERIAL Then
                Para3 = 3
            Else
                Para3 = 4
            End If
        End If
        TxStr = {15, CByte(&H80 + TelegramType), CByte(CommandCode >> 8), CByte(CommandCode Mod 256), Para1, Para2, Para3, Para4, Para5, Para6, Para7, Para8, Para9, Para10, Para11}

        Dim crc = clc_crc(TxStr)
        ReDim Preserve TxStr(15)

        TxStr.SetValue(crc, 15)

        myClient = client
        Dim lResult As e_ErrorType
        lResult = myCommInterface.ServiceRequest(Me, TxStr, 0, ID_K8)

        ServiceK8EnhancedRequest = lResult

    End Function

#End Region

#Region "Basic ident and idleservice"

    ''' <summary>
    ''' Starts the identification chain with up to six K5 reads of two info numbers each, under
    ''' IdentData1..IdentData6. Each read is sent only if the previous send returned OK, and the
    ''' last send's result is returned. SetIdentificationData parses the answers, resets
    ''' Identifikation on the IdentData1 answer, and after the IdentData6 answer sends all further
    ''' steps itself.
    ''' </summary>
    Public Function GetIdentData(ByVal client As iCallbackDataInterface) As e_ErrorType Implements iDataInterface.GetIdentData
        Dim lresult As e_ErrorType
        Dim in_array(1) As UInt16
        Dim TxStr(5) As Byte
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID
        myClient = client
        in_array(0) = 537      '9001 zus 8 bit Firmware Kennung
        in_array(1) = 538      '9002 zus 8 bit Hardware Variante
        ' build_K5_telegramm replaces TxStr with a new seven-byte array on every call.
        build_K5_telegramm(in_array, TxStr)
        ' Blocks the calling thread for about 5 ms before the first request.
        Thread.Sleep(5)
        lresult = myCommInterface.ServiceRequest(Me, TxStr, 0, IdentData1)
        If lresult = e_ErrorType.OK Then
            lresult = e_ErrorType.NotOK
            in_array(0) = 539      '9003 zus Baustand
            in_array(1) = 540      '9004 zus Produktionsdatum jj.ww
            build_K5_telegramm(in_array, TxStr)
            lresult = myCommInterface.ServiceRequest(Me, TxStr, 0, IdentData2)
            If lresult = e_ErrorType.OK Then
                lresult = e_ErrorType.NotOK
                in_array(0) = 541
                in_array(1) = 3167
                build_K5_telegramm(in_array, TxStr)
                lresult = myCommInterface.ServiceRequest(Me, TxStr, 0, IdentData3)
            End If
        End If
        ' This second group runs only when the IdentData3 request was sent with OK, which lresult
        ' still holds.
        If lresult = e_ErrorType.OK Then
            lresult = e_ErrorType.NotOK
            in_array(0) = 4005     '15005 SPSI: TCP/IP Main
            in_array(1) = 4006    '15006 SPSI: TCP/IP Sub Betriebsstundenzähler
            build_K5_telegramm(in_array, TxStr)
            lresult = myCommInterface.ServiceRequest(Me, TxStr, 0, IdentData4)
            If lresult = e_ErrorType.OK Then
                lresult = e_ErrorType.NotOK
                in_array(0) = 4014     '15014 SPSI: Datenfeld 1
                in_array(1) = 4009    '15009 SPSI: TCP/IP Status
                build_K5_telegramm(in_array, TxStr)
                lresult = myCommInterface.ServiceRequest(Me, TxStr, 0, IdentData5)
                If lresult = e_ErrorType.OK Then
                    lresult = e_ErrorType.NotOK
                    in_array(0) = 4010    ' serial number, low word (as the plug-ins' CheckIdentdata reads it)
                    in_array(1) = 4011    ' serial number, high word
                    build_K5_telegramm(in_array, TxStr)
                    lresult = myCommInterface.ServiceRequest(Me, TxStr, 0, IdentData6)
                End If
            End If
        End If
        GetIdentData = lresult
    End Function

    ''' <summary>
    ''' Sends {2, &amp;H11, CRC} under ID_IdleService with Prio_idle_service as the third argument.
    ''' Answers with ID 4 are handled both in IdleServiceResponse and in ServiceResponse's idle
    ''' branch, which report through GetIdleServiceResult.
    ''' </summary>
    Public Function StartIdleService(ByVal client As iCallbackDataInterface) As e_ErrorType Implements iDataInterface.StartIdleService
        Dim TxStr() As Byte
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        TxStr = {2, &H11}
        Dim crc = clc_crc(TxStr)
        ReDim Preserve TxStr(2)
        TxStr.SetValue(crc, 2)

        myClient = client
        Dim lResult As e_ErrorType
        lResult = myCommInterface.ServiceRequest(Me, TxStr, Prio_idle_service, ID_IdleService)

        StartIdleService = lResult
    End Function
#End Region

#Region "Handle responses"


    ''' <summary>
    ''' Handles idle-service answers. Nothing is reported as Result with empty values, and an empty
    ''' answer is dropped with no callback at all. Otherwise the echo is stripped and the answer
    ''' passed to RX. For ID 4 an answer of at least six bytes is decoded: byte 1 non-zero means
    ''' automatic mode, and bytes 2..4 are passed on.
    ''' </summary>
    Public Sub IdleServiceResponse(ByVal ID As Integer, ByVal TXDaten() As Byte, ByVal RXDaten() As Byte, ByVal Result As e_ErrorType) Implements iCallbackService.IdleServiceResponse
        Dim s As Integer
        Dim IsEqual As Boolean
        Dim t() As Byte
        Dim lngT As Integer
        Dim BetriebsmodusAutomat As Boolean

        Dim info_array(MaxReadInfonumbers - 1) As clsInfoNumberContent
        Dim direct_array(MaxReadDirectData - 1) As clsDirectDataContent

        If IsNothing(RXDaten) Then myClient.GetIdleServiceResult(Result, False, 0, 0, 0) : Exit Sub
        If RXDaten.Length <= 0 Then Exit Sub

        IsEqual = True
        'remove TX bytes from response string
        For s = 0 To Math.Min(TXDaten.Length, RXDaten.Length) - 1
            IsEqual = (TXDaten(s) = RXDaten(s))
            If Not IsEqual Then Exit For
        Next

        If IsEqual And TXDaten.Length < RXDaten.Length Then
            lngT = RXDaten.Length - TXDaten.Length
            ReDim t(lngT - 1)
            For s = 0 To lngT - 1
                t(s) = RXDaten(TXDaten.Length + s)
            Next
            ReDim RXDaten(lngT - 1)
            RXDaten = t
        End If
        myClient.RX(Result, RXDaten)
        If ID = 4 Then 'idle_Service
            If RXDaten.Length >= 6 Then
                If RXDaten(1) > &H0 Then BetriebsmodusAutomat = True Else BetriebsmodusAutomat = False
                myClient.GetIdleServiceResult(Result, BetriebsmodusAutomat, RXDaten(2), RXDaten(3), RXDaten(4))
            Else
                ' An answer shorter than six bytes is reported as TXRX_Mismatch with empty values.
                myClient.GetIdleServiceResult(e_ErrorType.TXRX_Mismatch, False, 0, 0, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Formats a byte as two upper-case hex digits, high nibble first, so 10 gives "0A" and 255
    ''' gives "FF". ServiceResponse uses it for its debug trace.
    ''' </summary>
    Private Function ConvertToHexStr(ByVal aChar As Byte) As String
        Dim lnk(15) As Char
        Dim index As Byte
        lnk = {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "A", "B", "C", "D", "E", "F"}
        ConvertToHexStr = ""
        index = aChar
        index = (aChar And &HF0) >> 4
        ConvertToHexStr = lnk(index)
        index = aChar
        index = (aChar And &HF)
        ConvertToHexStr = ConvertToHexStr + lnk(index)
    End Function

    ''' <summary>
    ''' Parses one identification step into Identifikation and sends the next request from inside
    ''' the handler, so the chain advances one answer at a time. The order is IdentData1..6, the
    ''' device-name pieces, KundenVariante, IdentData7, IdentData7a, then per connector either
    ''' IdentData8/9 or a K9_0 read of string 1. The normal end is the IdentResult call in
    ''' ServiceResponse after string 1 has been read; errors end it here with IdentResult.
    ''' </summary>
    Private Sub SetIdentificationData(ByVal ID As Integer, ByVal TXDaten() As Byte, ByVal RXDaten() As Byte, ByVal ServiceResult As e_ErrorType)
        Try
            Dim i As Integer
            Dim l As UInteger
            Dim n As Integer
            Dim IsEqual As Boolean
            Dim in_array() As UInt16
            Dim out_array() As Byte

            ' Only the first answer resets the record. Later steps assume the record exists; if
            ' one arrives before any reset, the resulting exception ends in the Catch below.
            If ID = IdentData1 Then
                Identifikation = New clsIdentifikation
                Identifikation.FWString = ""
                Identifikation.HWVariante = ""
                Identifikation.Baustand = "A"c
                Identifikation.IdentNr = 0
                Identifikation.KW = 1
                Identifikation.Jahr = 0
                Identifikation.SerialNr = 0
                Identifikation.Geraetetyp = 0
                Identifikation.GeraeteSubtyp = 0
                Identifikation.Geraetename = ""
                Identifikation.InternalName = ""
                Identifikation.DefaultName = ""
                Identifikation.NetzwerkName = ""
                Identifikation.KundenVariante = 0
                ' Default switch address, which stays unless the IdentData7a step runs. The same
                ' value is set when the chain ends after IdentData7.
                Identifikation.CodierschalterAdr = &H1000
                Identifikation.FSoE_active = 0
                ' Four slots. The IdentData8 steps fill 0..2 with dotted numbers and the
                ' IdentData9 steps fill 3 with a colon-separated hex list.
                ReDim Identifikation.CommParameters(3)
            End If
            ' An error verdict from ServiceResponse reports the record as far as it is filled and
            ' sends no further request.
            If ServiceResult = e_ErrorType.WrongResult Or ServiceResult = e_ErrorType.TXRX_Mismatch Then
                myClient.IdentResult(ServiceResult, Identifikation)
                Exit Sub
            End If

            ' A first byte of &H82 is a status answer, since ServiceResponse skips its length test
            ' for first bytes of 128 and up. The record is reported as it stands.
            If ID >= IdentData1 And ID <= IdentData3 And ServiceResult = e_ErrorType.OK Then
                If RXDaten(0) = &H82 Then
                    myClient.IdentResult(ServiceResult, Identifikation)
                    Exit Sub
                End If
                ' A full K5 answer for two info numbers has six bytes: length, two data words and
                ' the CRC. Answers of any other length leave the record unchanged in these steps.
                If RXDaten.Length = 6 Then
                    If ID = IdentData1 Or ID = IdentData2 Then
                        ' Bytes 1..4, both words high byte first, become four characters, so
                        ' FWString holds eight characters after IdentData1 and IdentData2.
                        For i = 1 To 4         'FWA_String
                            Identifikation.FWString = Identifikation.FWString & ChrW(RXDaten(i))
                        Next
                    End If
                    If ID = IdentData2 Then
                        ' The HWVariante letter is the high byte of IdentData2's second word.
                        Identifikation.HWVariante = ChrW(RXDaten(3))
                    End If

                    If ID = IdentData3 Then
                        ' IdentData3's first word adds two more FWString characters. Its second
                        ' word is a number printed as decimal digits.
                        Identifikation.FWString = Identifikation.FWString & ChrW(RXDaten(1)) & ChrW(RXDaten(2))
                        ' Baustand
                        i = RXDaten(4) + 256 * RXDaten(3)
                        ' 32768 (&H8000) and &HFF both become 0, and values above 100 keep their
                        ' last two digits, so 123 appends "23" and 7 appends "07".
                        If i = 32768 Then
                            i = 0
                        Else
                            If i = &HFF Then i = 0
                            If i > 100 Then i = i Mod 100
                        End If
                        Identifikation.HWVariante = Identifikation.HWVariante & (i \ 10).ToString & (i Mod 10).ToString
                    End If
                End If
            End If

            If ID >= IdentData4 And ID <= IdentData6 And ServiceResult = e_ErrorType.OK Then
                If RXDaten(0) = &H82 Then
                    myClient.IdentResult(ServiceResult, Identifikation)
                    Exit Sub
                End If
                ' IdentNr = (second word << 16) + first word, with a word of 32768 counted as 0. A
                ' first word of &H1234 and a second of &H0001 give &H11234 = 70196, and a total of
                ' 0 becomes 8000000.
                If ID = IdentData4 Then
                    i = RXDaten(2) + 256 * RXDaten(1)
                    l = RXDaten(4) + 256 * RXDaten(3)
                    If i = 32768 Then i = 0
                    If l = 32768 Then l = 0
                    Identifikation.IdentNr = CType(l << 16, UInteger) + i
                    If Identifikation.IdentNr = 0 Then Identifikation.IdentNr = 8000000
                End If
                ' The first word must be an ASCII capital letter (&H41..&H5A); 32768 and every
                ' other value give "A". The second word carries Jahr in its high byte and KW in
                ' its low byte, and 32768 gives Jahr 12 and KW 1.
                If ID = IdentData5 Then
                    i = RXDaten(2) + 256 * RXDaten(1)
                    l = RXDaten(4) + 256 * RXDaten(3)
                    If i = 32768 Then i = &H20
                    If i < &H41 Or i > &H5A Then i = &H41
                    Identifikation.Baustand = ChrW(i)

                    If l = 32768 Then
                        Identifikation.Jahr = 12
                        Identifikation.KW = 1                              'Jahr 2012
                    Else
                        Identifikation.Jahr = RXDaten(3)
                        Identifikation.KW = RXDaten(4)
                    End If
                    ' Jahr outside 1..99 becomes 12 and KW outside 1..52 becomes 1, so a KW byte
                    ' of 60 reads as 1.
                    If (Identifikation.Jahr <= 0) Or (Identifikation.Jahr > Prio_idle_service) Then Identifikation.Jahr = 12
                    If (Identifikation.KW < 1) Or (Identifikation.KW > 52) Then Identifikation.KW = 1
                End If
                If ID = IdentData6 Then
                    i = RXDaten(2) + 256 * RXDaten(1)
                    l = RXDaten(4) + 256 * RXDaten(3)
                    If i = 32768 Then i = 0
                    If l = 32768 Then l = 0
                    ' The serial number is built like IdentNr, and 0 becomes 1.
                    Identifikation.SerialNr = CType(l << 16, UInteger) + i
                    If Identifikation.SerialNr = 0 Then Identifikation.SerialNr = 1

                    ReDim in_array(1)
                    ReDim out_array(3)

                    For i = 0 To out_array.Length - 1
                        out_array(i) = 0
                    Next

                    ' After the serial number the chain continues from here. Info numbers 3886 and
                    ' 3887 (&HF2E, &HF2F) are requested as the first name piece under
                    ' IdentGeraeteName_Anf.
                    in_array(0) = 3886
                    in_array(1) = 3887
                    build_K5_telegramm(in_array, out_array)

                    ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, IdentGeraeteName_Anf)
                End If
            End If

            ' Each name step answers two info numbers carrying four characters, high byte first.
            If ID >= IdentGeraeteName_Anf And ID <= IdentGeraeteName_End Then
                i = RXDaten(2) + 256 * RXDaten(1)
                l = RXDaten(4) + 256 * RXDaten(3)

                'Fehler
                If RXDaten(0) = &H82 Then
                    ' A status answer makes FWString the device name and ends the chain.
                    Identifikation.Geraetename = Identifikation.FWString
                    myClient.IdentResult(ServiceResult, Identifikation)
                    Exit Sub
                End If

                'mehretappen identifikation abgeschlossen
                If i = 32768 And l = 32768 And RXDaten(5) = &H12 Then
                    Dim tmpArray(0) As Byte
                    build_K9_0_telegramm(5, tmpArray)
                    ServiceResult = myCommInterface.ServiceRequest(Me, tmpArray, 0, 9005)
                    Exit Sub
                End If

                i = RXDaten(2) + 256 * RXDaten(1)
                l = RXDaten(4) + 256 * RXDaten(3)

                ' A word of 32768 has high byte &H80. Zeroing RX(1) stops the character loop at
                ' once, and zeroing RX(3) keeps at most the first word's two characters.
                If i = 32768 Then RXDaten(1) = 0
                If l = 32768 Then RXDaten(3) = 0

                If (ID = IdentGeraeteName_Anf) Then
                    ' The first piece sets up a buffer of 20 (&H14) null characters. The five
                    ' pieces overwrite it at fixed positions, so each piece lands at its ID's
                    ' place whatever the arrival order.
                    For i = 1 To &H14
                        Identifikation.Geraetename = Identifikation.Geraetename & vbNullChar
                    Next
                End If
                Dim t As String = ""
                ' Collects up to four characters and stops at the first zero byte.
                For i = 1 To 4
                    If RXDaten(i) <> 0 Then
                        t = t & ChrW(RXDaten(i))
                    Else
                        Exit For
                    End If
                Next
                ' Each step is four characters further on, so ID 20102 writes at index 8. Insert
                ' followed by Remove of the same length overwrites t.Length characters of the
                ' buffer; a position past the end appends instead.
                i = (ID - IdentGeraeteName_Anf) * 4
                If i <= Identifikation.Geraetename.Length Then
                    Identifikation.Geraetename = Identifikation.Geraetename.Insert(i, t)
                    Identifikation.Geraetename = Identifikation.Geraetename.Remove(i + t.Length, t.Length)
                Else
                    Identifikation.Geraetename = Identifikation.Geraetename & t
                End If

                If (ID = IdentGeraeteName_Anf) Then
                    ReDim in_array(1)
                    ReDim out_array(3)

                    For i = 0 To out_array.Length - 1
                        out_array(i) = 0
                    Next

                    ' The first piece's answer sends the other four piece requests at once, for
                    ' info numbers &HF30 + 2i and &HF31 + 2i under IDs IdentGeraeteName_Anf + 1 +
                    ' i. Together with &HF2E/&HF2F this covers &HF2E..&HF37: ten words, or twenty
                    ' characters, matching the buffer.
                    For i = 0 To &H3
                        For n = 0 To out_array.Length - 1
                            out_array(n) = &H0
                        Next

                        in_array(0) = &HF30US + &H2 * i
                        in_array(1) = &HF30US + &H2 * i + &H1
                        build_K5_telegramm(in_array, out_array)

                        ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, IdentGeraeteName_Anf + 1 + i)
                        If ServiceResult = e_ErrorType.OK Then
                            ServiceResult = e_ErrorType.NotOK
                        End If
                    Next
                End If
                ' The answer for the last piece (IdentGeraeteName_End) triggers the KundenVariante
                ' request, so the chain moves on only when that particular answer arrives.
                If ID = IdentGeraeteName_End Then
                    ReDim in_array(0)
                    ReDim out_array(3)

                    ' Single info number &HC5E. The first word of its answer becomes
                    ' KundenVariante in the step below.
                    in_array(0) = &HC5EUS
                    build_K5_telegramm(in_array, out_array)

                    ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, IdentKundenVariante)
                    Exit Sub
                End If
            End If

            If ID = IdentKundenVariante Then
                Identifikation.KundenVariante = RXDaten(2) + 256 * RXDaten(1)
                ReDim in_array(1)
                ReDim out_array(5)

                ' Requested in this order, so the first word of the IdentData7 answer belongs to
                ' &H107A and the second to &H1079.
                in_array(0) = &H107AUS
                in_array(1) = &H1079US

                build_K5_telegramm(in_array, out_array)

                ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, IdentData7)
                Exit Sub
            End If

            ' Geraetetyp comes from the low byte of the first word and FSoE_active from the second
            ' word; IsEqual serves as a "continue with IdentData7a" flag. Low byte 2 gives type 2
            ' and continues, and 0 ends here. 4 gives type 0 with GeraeteSubtyp 1 and continues.
            ' &H81 gives type 3. &HFF gives type 0, leaves FSoE_active at 0 and continues.
            If ID = IdentData7 Then
                Identifikation.Geraetetyp = 0
                Identifikation.FSoE_active = 0

                If RXDaten(0) = &H82 Then
                    IsEqual = False
                Else
                    i = RXDaten(2) + 256 * RXDaten(1)

                    IsEqual = CBool(i And &HFF)
                    If (i And &HFF) <> 255 Then
                        If IsEqual Then
                            i = i And &HFF
                            Identifikation.Geraetetyp = i
                            If Identifikation.Geraetetyp = &H4 Then
                                Identifikation.Geraetetyp = 0
                                Identifikation.GeraeteSubtyp = 1
                                IsEqual = False
                            End If

                            If Identifikation.Geraetetyp = &H81 Then
                                Identifikation.Geraetetyp = &H3
                            End If
                        End If

                        i = RXDaten(4) + 256 * RXDaten(3)

                        'FSoE Switch (aktiv/nicht aktiv) liest HI-Bytes und gibt Zahl zurück
                        Identifikation.FSoE_active = i

                    Else
                        Identifikation.Geraetetyp = 0
                    End If
                End If

                ' Ending here sets the default switch address and reports the record with
                ' ServiceResult, the verdict for this answer.
                If (Not IsEqual) And (Identifikation.GeraeteSubtyp = 0) Then
                    Identifikation.CodierschalterAdr = &H1000 '4096
                    myClient.IdentResult(ServiceResult, Identifikation)
                Else
                    ReDim in_array(0)
                    ReDim out_array(3)
                    in_array(0) = 3958 '=0f76h
                    build_K5_telegramm(in_array, out_array)
                    ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, IdentData7a)
                End If
                Exit Sub
            End If

            ' The first word of the IdentData7a answer becomes CodierschalterAdr. The chain then
            ' forks by connector: serial reads info number pairs from &H106E under IdentData8, and
            ' Ethernet reads string 1 with K9_0 under ID 9001.
            If ID = IdentData7a Then
                i = RXDaten(2) + 256 * RXDaten(1)
                Identifikation.CodierschalterAdr = CUShort(i)

                If myCommInterface.CommInterface.InterfaceType() = iCommunication.e_Connector.SERIAL Then
                    ReDim in_array(1)
                    ReDim out_array(5)

                    in_array(0) = &H106EUS
                    in_array(1) = &H106FUS
                    build_K5_telegramm(in_array, out_array)
                    ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, IdentData8)
                ElseIf myCommInterface.CommInterface.InterfaceType() = iCommunication.e_Connector.ETHERNET Then
                    ' 9001 is ID_K9_0 + 1, so ServiceResponse's internal K9_0 branch reads string
                    ' 1 into NetzwerkName and then reports IdentResult.
                    build_K9_0_telegramm(1, out_array)
                    ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, 9001)
                End If
                Exit Sub
            End If

            ' IdentData8 is reused for three consecutive pairs. Which pair answered is read back
            ' from the first info number of the sent telegram: 4206 (&H106E), 4208 (&H1070) or
            ' 4210 (&H1072). Each answer fills the next CommParameters slot and requests the
            ' following pair.
            If ID = IdentData8 Then
                ' A status answer ends the chain here.
                If RXDaten(0) = &H82 Then Exit Sub

                i = RXDaten(2) + 256 * RXDaten(1)
                l = RXDaten(4) + 256 * RXDaten(3)
                If i = 32768 Then i = 0
                If l = 32768 Then l = 0

                Dim z As Integer = 0
                z = TXDaten(3) + 256 * TXDaten(2)

                If z = 4206 Then
                    Identifikation.CommParameters(0) = (i Mod 256).ToString & "." & (i \ 256).ToString & "." & (l Mod 256).ToString & "." & (l \ 256).ToString
                    ReDim in_array(1)
                    ReDim out_array(5)

                    in_array(0) = &H1070US
                    in_array(1) = &H1071US
                    build_K5_telegramm(in_array, out_array)
                    ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, IdentData8)
                End If

                If z = 4208 Then
                    Identifikation.CommParameters(1) = (i Mod 256).ToString & "." & (i \ 256).ToString & "." & (l Mod 256).ToString & "." & (l \ 256).ToString
                    ReDim in_array(1)
                    ReDim out_array(5)

                    in_array(0) = &H1072US
                    in_array(1) = &H1073US
                    build_K5_telegramm(in_array, out_array)
                    ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, IdentData8)
                End If

                If z = 4210 Then
                    Identifikation.CommParameters(2) = (i Mod 256).ToString & "." & (i \ 256).ToString & "." & (l Mod 256).ToString & "." & (l \ 256).ToString
                    ' CommParameters(3) is emptied before the three IdentData9 answers append to
                    ' it.
                    Identifikation.CommParameters(3) = ""
                    ReDim in_array(1)
                    ReDim out_array(5)

                    ' Three requests for &H13F6/&H13F7, &H13F8/&H13F9 and &H13FA/&H13FB are sent
                    ' together under IdentData9. Their answers are told apart only by the info
                    ' number in the sent telegram.
                    For i = 0 To 2
                        in_array(0) = &H13F6US + 2US * i
                        in_array(1) = &H13F6US + 2US * i + 1US
                        build_K5_telegramm(in_array, out_array)
                        ServiceResult = myCommInterface.ServiceRequest(Me, out_array, 0, IdentData9)

                    Next
                End If
            End If

            If ID = IdentData9 Then
                If RXDaten(0) = &H82 Then Exit Sub

                i = RXDaten(2) + 256 * RXDaten(1)
                l = RXDaten(4) + 256 * RXDaten(3)
                If i = 32768 Then i = 0
                If l = 32768 Then l = 0

                ' Only the low byte of each word is used. It is printed as two upper-case hex
                ' digits, with the "0" added because Hex gives no leading zero, then ":". Three
                ' answers add six bytes, such as "0A:1B:2C:3D:4E:5F".
                If RXDaten(2) < &H10 Then
                    Identifikation.CommParameters(3) &= "0" & Hex(RXDaten(2)) & ":"
                Else
                    Identifikation.CommParameters(3) &= Hex(RXDaten(2)) & ":"
                End If
                If RXDaten(4) < &H10 Then
                    Identifikation.CommParameters(3) &= "0" & Hex(RXDaten(4)) & ":"
                Else
                    Identifikation.CommParameters(3) &= Hex(RXDaten(4)) & ":"
                End If

                Dim x As Integer
                x = TXDaten(3) + 256 * TXDaten(2)

                ' The answer for 5114 (&H13FA, the last pair) finishes the step, which assumes it
                ' arrives after the other two. The trailing ":" is removed, DefaultName is joined
                ' from HWVariante, "-" and showdrehcodierschalter's text for the hex of
                ' CodierschalterAdr, and string 1 is read via K9_0 under ID 9001.
                If x = 5114 Then
                    Dim tmpStr As String
                    tmpStr = Identifikation.CommParameters(3)

                    tmpStr = tmpStr.Remove(tmpStr.Length - 1, 1)
                    Identifikation.CommParameters(3) = tmpStr

                    Identifikation.DefaultName = Identifikation.HWVariante & "-" & Identifikation.showdrehcodierschalter(Hex(Identifikation.CodierschalterAdr))
                    Dim tmpArray(0) As Byte

                    build_K9_0_telegramm(1, tmpArray)
                    ServiceResult = myCommInterface.ServiceRequest(Me, tmpArray, 0, 9001)
                End If
            End If

        Catch ex As Exception
            ' Any exception in a step, such as an answer shorter than the indexes read, shows a
            ' message box with the ID and the answer bytes. It then reports WrongResult with the
            ' record as filled so far. RXDaten is never Nothing here because ServiceResponse
            ' replaces Nothing first.
            MessageBox.Show("Setidentification:" & ID.ToString() & " " & BitConverter.ToString(RXDaten))
            myClient.IdentResult(e_ErrorType.WrongResult, Identifikation)
        End Try
    End Sub

    ''' <summary>
    ''' Entry point for every ordinary answer. It strips the echoed request, passes the raw answer
    ''' to RX, derives a local verdict getResult from length and CRC, and dispatches by ID:
    ''' identification IDs, the internal K9 reads, then one branch per routing family. Most branches
    ''' report WrongResult or TXRX_Mismatch from getResult as the error and otherwise pass on the
    ''' serializer's Result.
    ''' </summary>
    Public Sub ServiceResponse(ByVal ID As Integer, ByVal TXDaten() As Byte, ByVal RXDaten() As Byte, ByVal Result As e_ErrorType) Implements iCallbackService.ServiceResponse
        Dim s As Integer
        Dim IsEqual As Boolean
        Dim BetriebsmodusAutomat As Boolean

        Dim [Byte] As Byte
        Dim lngT As Integer
        Dim t() As Byte

        Dim ok_crc As Byte
        Dim crc_array() As Byte
        Dim Adr As UInt16
        Dim Len As Integer
        Dim Zugriff As Char
        Dim info_array() As clsInfoNumberContent
        Dim direct_array() As clsDirectDataContent
        Dim getResult As e_ErrorType

        ' Nothing arrays become empty arrays, so every Length test and loop below has an array to
        ' work on.
        If IsNothing(RXDaten) Then ReDim RXDaten(-1)
        If IsNothing(TXDaten) Then ReDim TXDaten(-1)

        ' The echo is removed only if the whole sent telegram is a prefix of the answer. Sending
        ' {2, &H11, &HBC} and receiving {2, &H11, &HBC, 5, 1, 0, 0, 0, crc} leaves {5, 1, 0, 0, 0,
        ' crc}, and an answer equal to the request becomes empty.
        If TXDaten.Length <= RXDaten.Length Then
            IsEqual = True
            'remove TX bytes from response string
            For s = 0 To TXDaten.Length - 1
                IsEqual = (TXDaten(s) = RXDaten(s))
                If Not IsEqual Then Exit For
            Next
            If IsEqual Then
                lngT = RXDaten.Length - TXDaten.Length
                ReDim t(lngT - 1)
                For s = 0 To lngT - 1
                    t(s) = RXDaten(TXDaten.Length + s)
                Next
                ReDim RXDaten(lngT - 1)
                RXDaten = t
            End If
        End If
        ' The client sees the answer before any validation, including answers that are rejected
        ' below.
        myClient.RX(Result, RXDaten)

        ' Debug trace of both arrays in hex. Debug.WriteLine is compiled out of builds without the
        ' DEBUG constant.
        Dim z As String = "Tx: "
        For s = 0 To TXDaten.Length - 1
            z &= " " & ConvertToHexStr(TXDaten(s))
        Next
        z = z & " Rx: "
        For s = 0 To RXDaten.Length - 1
            z &= " " & ConvertToHexStr(RXDaten(s))
        Next

        Debug.WriteLine(Now.ToString("dd.MM.yyyy hh:mm:ss.fff") & " " & z)

        ' NotOK here means that no local fault was found. The branches below test only for
        ' WrongResult and TXRX_Mismatch, and the identification path replaces NotOK with Result.
        getResult = e_ErrorType.NotOK

        If (RXDaten.Length <= 0) Then
            getResult = e_ErrorType.WrongResult
        ElseIf (((RXDaten(0) + 1) <> RXDaten.Length) And (RXDaten(0) < 128)) Then
            getResult = e_ErrorType.TXRX_Mismatch
        End If

        If (TXDaten.Length <= 0) Then
            getResult = e_ErrorType.TXRX_Mismatch
        End If

        ' The CRC is recomputed over all bytes but the last. A match keeps the verdict so far. The
        ' complement (255 - crc) is accepted as OK, even after a length mismatch. Anything else
        ' becomes TXRX_Mismatch.
        If (RXDaten.Length > 1) Then
            'Test crc
            ReDim crc_array(RXDaten.Length - 2)  '(0 .. RXDaten.Length-2)
            For s = 0 To RXDaten.Length - 2
                crc_array(s) = RXDaten(s)
            Next s
            ok_crc = clc_crc(crc_array)
            If (ok_crc = RXDaten(RXDaten.Length - 1)) Then
                'OK
            Else
                If ((255 - ok_crc) = RXDaten(RXDaten.Length - 1)) Then
                    'Die Messages steuern somit nur ASCII 0 und ASCII 1 bei.
                    If (ID > ID_K3 + 999) Or (ID < ID_K3) Then
                        For s = 1 To RXDaten.Length - 2
                            If (s Mod 2 = 1) Then
                                RXDaten(s) = &H80
                            Else
                                RXDaten(s) = &H0
                            End If
                        Next s
                    End If
                    getResult = e_ErrorType.OK
                Else
                    getResult = e_ErrorType.TXRX_Mismatch
                End If
            End If
        End If
        ' A serializer NoRespond always ends as TXRX_Mismatch, overriding the checks above.
        If Result = e_ErrorType.NoRespond Then getResult = e_ErrorType.TXRX_Mismatch

        If (ID >= ID_Identifikation) And ID <= (ID_Identifikation + 999) Then
            ' Without a local fault the serializer's Result is handed on.
            If (getResult = e_ErrorType.NotOK) Then getResult = Result
            SetIdentificationData(ID, TXDaten, RXDaten, getResult)

        Else
            ' Internal K9_0 reads (ID_K9_0 + n, n below 100) from the identification chain. A
            ' six-byte answer gives sizeK9 from bytes 1..2 and the chunk size from byte 3, and
            ' string n is then read with K9_1 from offset 0 under ID_K9_1 + n.
            If ID >= ID_K9_0 And ID < ID_K9_1 Then                             'read K9_0
                Dim out_array(0) As Byte
                Dim nn As UInt16

                Adr = CUShort(ID - ID_K9_0)
                If RXDaten.Length = 6 Then
                    sizeK9 = RXDaten(1) * 256 + RXDaten(2)
                    nn = RXDaten(3)
                    build_K9_1_telegramm(Adr, 0, nn, out_array)
                    getResult = myCommInterface.ServiceRequest(Me, out_array, 0, ID_K9_1 + Adr)
                    Exit Sub
                Else
                    ' The identification ends with the error; the monitor starts a new search.
                    myClient.IdentResult(e_ErrorType.WrongResult, Identifikation)
                    Exit Sub
                End If
            End If


            ' Internal K9_1 reads append characters to Geraetename for string 5 and to
            ' NetzwerkName for string 1, and request further chunks until the string is complete.
            If ID >= ID_K9_1 And (ID < ID_K9_1 + 100) Then
                Dim nacheinf As Boolean


                Adr = CUShort(ID - ID_K9_1)
                Dim out_array(0) As Byte
                nacheinf = False

                ' An error verdict on a chunk answer sends the read back to K9_0 below.
                If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                    nacheinf = True
                End If

                'If more then 1 byte read (byte 0 contains the lenght information)
                If RXDaten.Length > 1 And Not nacheinf Then
                    Dim fertig As Boolean
                    Dim k As UInt16

                    fertig = False
                    ' k is the character count of this answer: byte 0 counts everything but the
                    ' CRC, so k is byte 0 minus the length byte itself.
                    k = CUShort(RXDaten(0) - 1)

                    If k + 2 <> RXDaten.Length Then
                        nacheinf = True
                    End If

                    For s = 1 To Math.Min(CInt(k), RXDaten.Length - 1)
                        If RXDaten(s) <> 0 Then
                            If Adr = 5 Then
                                ' Zero bytes are never appended.
                                Identifikation.Geraetename = Identifikation.Geraetename & ChrW(RXDaten(s))
                            ElseIf Adr = 1 Then
                                Identifikation.NetzwerkName = Identifikation.NetzwerkName & ChrW(RXDaten(s))
                            End If
                        End If

                        ' The string is complete at a zero byte, or when the absolute position s +
                        ' oldCnt reaches sizeK9. With sizeK9 = 10 and four characters per answer,
                        ' offsets 0, 4 and 8 are requested and the third answer ends at s = 2.
                        If (sizeK9 > 0 And (s + oldCnt = sizeK9)) Or RXDaten(s) = 0 Then
                            oldCnt = 0
                            fertig = True
                            Exit For
                        End If
                    Next
                    If Not fertig Then  'read next nn characters of k9_1
                        Dim nn As UInt16

                        ' The next offset is the sent offset (bytes 4..5 of the sent telegram)
                        ' plus the characters just received. The next count is k, the size of this
                        ' answer.
                        nn = CUShort(TXDaten(4) * 256 + TXDaten(5) + k)
                        oldCnt = nn
                        build_K9_1_telegramm(Adr, nn, k, out_array)
                        getResult = myCommInterface.ServiceRequest(Me, out_array, 0, ID_K9_1 + Adr)
                        Exit Sub
                    Else
                        ' String 1 ends the identification with IdentResult. String 5 sets
                        ' Streaming_Device_name and rejoins the chain with the KundenVariante
                        ' request (&HC5E).
                        If Adr = 1 Then
                            myClient.IdentResult(Result, Identifikation)
                        End If
                        If Adr = 5 Then
                            Identifikation.Streaming_Device_name = True
                            Dim in_array(0) As UInt16
                            Dim tx_array(3) As Byte
                            in_array(0) = &HC5EUS
                            build_K5_telegramm(in_array, tx_array)

                            getResult = myCommInterface.ServiceRequest(Me, tx_array, 0, IdentKundenVariante)
                        End If
                        Exit Sub
                    End If
                End If
                'something went wrong with reading. We assume that K9_0-service was needed to setup inverted crc byte.
                If nacheinf Then
                    ' Restarting with K9_0 under ID_K9_0 + n fetches sizeK9 and the chunk size
                    ' again and then reads from offset 0.
                    build_K9_0_telegramm(Adr, out_array)
                    getResult = myCommInterface.ServiceRequest(Me, out_array, 0, ID_K9_0 + Adr)
                    Exit Sub
                End If


            End If

            ' ID_K1 answers go to DataExchangeResult with the answer bytes: the local verdict on
            ' error, the serializer's Result otherwise.
            If ID = ID_K1 Then
                If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                    myClient.DataExchangeResult(getResult, RXDaten)
                Else
                    myClient.DataExchangeResult(Result, RXDaten)
                End If

            Else
                If ID = ID_K20 Then
                    If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                        myClient.SetProgrammingModeResult(getResult, 0)
                    Else
                        ' The reported mode byte is byte 0 of the answer.
                        myClient.SetProgrammingModeResult(Result, RXDaten(0))
                    End If
                Else
                    If ID = ID_K21 Then                                 'GetMode
                        If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                            myClient.GetModeResult(getResult, False, 0, 0, 0)
                        Else
                            ' A mode answer needs six bytes: byte 1 non-zero means automatic mode,
                            ' and bytes 2..4 are passed on. Shorter answers count as
                            ' TXRX_Mismatch.
                            If RXDaten.Length >= 6 Then
                                If RXDaten(1) > &H0 Then BetriebsmodusAutomat = True Else BetriebsmodusAutomat = False
                                myClient.GetModeResult(Result, BetriebsmodusAutomat, RXDaten(2), RXDaten(3), RXDaten(4))
                            Else
                                myClient.GetModeResult(e_ErrorType.TXRX_Mismatch, False, 0, 0, 0)
                            End If
                        End If
                    Else
                        If ID = ID_K22 Then                                 'RequestMode
                            If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                myClient.RequestModeResult(getResult, False, 0)
                            Else
                                ' A one-byte answer of 129 (&H81) means accepted. A four-byte
                                ' answer is accepted and carries the word in bytes 1..2. Other
                                ' lengths report TXRX_Mismatch, with acceptance still read from
                                ' byte 0.
                                If RXDaten.Length = 1 Then
                                    If RXDaten(0) = 129 Then
                                        myClient.RequestModeResult(Result, True, 0)
                                    Else
                                        myClient.RequestModeResult(Result, False, 0)
                                    End If
                                Else
                                    If RXDaten.Length = 4 Then
                                        myClient.RequestModeResult(Result, True, (RXDaten(1) * 256) + RXDaten(2))
                                    Else
                                        Dim lAccepted As Boolean
                                        lAccepted = (RXDaten(0) = 129)
                                        myClient.RequestModeResult(e_ErrorType.TXRX_Mismatch, lAccepted, 0)
                                    End If
                                End If
                            End If
                        Else
                            If ID = ID_K23 Then                             'Confirm Mode
                                If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                    myClient.ConfirmModeResult(getResult, 0)
                                Else
                                    If RXDaten.Length = 1 Then
                                        myClient.ConfirmModeResult(Result, RXDaten(0))
                                    Else
                                        myClient.ConfirmModeResult(e_ErrorType.TXRX_Mismatch, 0)
                                    End If
                                End If
                            Else
                                ' For DirectReadRequest answers the bytes between length byte and
                                ' CRC are returned, so {3, a, b, crc} gives {a, b}. Answers of two
                                ' bytes or fewer are passed on unchanged.
                                If ID = ID_K3 Then                          'Direct Read Request
                                    If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                        myClient.DirectReadResult(getResult, Nothing)
                                    Else
                                        If RXDaten.Length > 2 Then
                                            Dim readData(RXDaten.Length - 3) As Byte        'minus 2
                                            For s = 1 To RXDaten.Length - 2
                                                readData(s - 1) = RXDaten(s)
                                            Next
                                            myClient.DirectReadResult(Result, readData)
                                        Else
                                            myClient.DirectReadResult(Result, RXDaten)
                                        End If
                                    End If
                                Else

                                    ' Per-ID direct reads rebuild each value's address. Address
                                    ' and length come from the sent telegram (length = byte 1 -
                                    ' &H20), GetCmd restores the command letter and GetRealAdr the
                                    ' region-relative address. Entry s holds address + s and
                                    ' answer byte s + 1, so the answer must carry that many data
                                    ' bytes.
                                    If ID > ID_K3 And (ID <= (ID_K3 + 999)) Then      'Direct Read
                                        If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                            myClient.DirectRead_ID_Result(getResult, ID - ID_K3, Nothing)
                                        Else
                                            Adr = TXDaten(2) * 256 + TXDaten(3)
                                            Len = TXDaten(1) - &H20
                                            Zugriff = GetCmd(Adr, True)
                                            Adr = GetRealAdr(Adr)

                                            ReDim direct_array(Len - 1)
                                            For s = 0 To Len - 1
                                                direct_array(s) = New clsDirectDataContent()
                                                direct_array(s).Cmd = Zugriff
                                                direct_array(s).Adr = CUShort(Adr + s)
                                                direct_array(s).Content = RXDaten(s + 1)
                                                direct_array(s).Result = Result
                                            Next

                                            myClient.DirectRead_ID_Result(Result, ID - ID_K3, direct_array)
                                        End If
                                    Else

                                        If ID = ID_K4 Then                          'Direct Write Request
                                            If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                myClient.DirectWriteResult(getResult)
                                            Else
                                                myClient.DirectWriteResult(Result)
                                            End If
                                        Else
                                            ' Per-ID direct writes report the bytes that were
                                            ' sent, from index 4 of the telegram, one entry per
                                            ' byte, with the count taken as byte 1 - &H30.
                                            If ID > ID_K4 And (ID <= (ID_K4 + 999)) Then        'Direct Write
                                                If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                    myClient.DirectWrite_ID_Result(getResult, ID - ID_K4, Nothing)
                                                Else
                                                    Adr = CUShort(TXDaten(2) * 256 + TXDaten(3))
                                                    Len = TXDaten(1) - &H30
                                                    Zugriff = GetCmd(Adr, False)
                                                    Adr = GetRealAdr(Adr)

                                                    ReDim direct_array(Len - 1)
                                                    For s = 0 To Len - 1
                                                        direct_array(s) = New clsDirectDataContent()
                                                        direct_array(s).Cmd = Zugriff
                                                        direct_array(s).Adr = CUShort(Adr + s)
                                                        direct_array(s).Content = TXDaten(s + 4)
                                                        direct_array(s).Result = Result
                                                    Next
                                                    myClient.DirectWrite_ID_Result(Result, ID - ID_K4, direct_array)
                                                End If
                                            Else
                                                If ID = ID_K5 Then                  'read Infonumbers
                                                    If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                        myClient.ReadInfoNumbersResult(getResult, Nothing)
                                                    End If
                                                Else
                                                    ' Per-ID info number reads have n = (byte 0 of the
                                                    ' sent telegram - 2) / 2 entries, and the answer
                                                    ' needs at least 2n + 2 bytes. Entry s pairs info
                                                    ' number s from the sent telegram with content word
                                                    ' s of the answer, so a sent byte 0 of 6 gives two
                                                    ' entries from answer bytes 1..4.
                                                    If ((ID > ID_K5) And (ID <= (ID_K5 + 999))) Then    'read Infonumber
                                                        [Byte] = ID - ID_K5
                                                        If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                            myClient.ReadInfoNumbers_ID_Result(getResult, [Byte], Nothing)
                                                        Else
                                                            Len = (TXDaten(0) - 2) / 2
                                                            If ((RXDaten.Length < (Len * 2 + 2)) Or (Len <= 0)) Then       '1 + 1 für crc plus 2 für basic overhead
                                                                myClient.ReadInfoNumbers_ID_Result(e_ErrorType.TXRX_Mismatch, [Byte], Nothing)
                                                            Else
                                                                ReDim info_array(Len - 1)
                                                                For s = 0 To Len - 1
                                                                    info_array(s) = New clsInfoNumberContent()
                                                                    info_array(s).Result = Result
                                                                    info_array(s).Content = RXDaten(s * 2 + 1) * 256 + RXDaten(s * 2 + 2)
                                                                    info_array(s).InfoNumber = TXDaten(s * 2 + 2) * 256 + TXDaten(s * 2 + 3)
                                                                Next s
                                                                myClient.ReadInfoNumbers_ID_Result(Result, [Byte], info_array)
                                                            End If
                                                        End If
                                                    Else
                                                        If ID = ID_K6 Then                'write Request Infonumbers
                                                            If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                                myClient.WriteInfoNumbersResult(getResult, Nothing)
                                                            End If
                                                        Else
                                                            If (ID > ID_K6) And (ID <= (ID_K6 + 999)) Then      'write Infonumber
                                                                If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                                    myClient.WriteInfoNumbers_ID_Result(getResult, [Byte], Nothing)
                                                                Else
                                                                    [Byte] = CByte(ID - ID_K6)
                                                                    If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                                        myClient.WriteInfoNumbers_ID_Result(getResult, [Byte], Nothing)
                                                                    Else
                                                                        ' n = (byte 0 of the sent telegram - 2) / 4 pairs,
                                                                        ' so 10 gives 2, and number and value are echoed
                                                                        ' from the sent telegram. An answer whose byte 0 is
                                                                        ' above &H81 marks every entry WrongResult and is
                                                                        ' reported as WriteError.
                                                                        Len = (TXDaten(0) - 2) / 4
                                                                        ReDim info_array(Len - 1)
                                                                        Dim allOK As Boolean = True
                                                                        For s = 0 To Len - 1
                                                                            info_array(s) = New clsInfoNumberContent()
                                                                            If RXDaten(0) > &H81 Then
                                                                                info_array(s).Result = e_ErrorType.WrongResult
                                                                                allOK = False
                                                                            Else
                                                                                info_array(s).Result = Result
                                                                            End If
                                                                            info_array(s).Content = TXDaten(s * 4 + 4) * 256 + TXDaten(s * 4 + 5)
                                                                            info_array(s).InfoNumber = TXDaten(s * 4 + 2) * 256 + TXDaten(s * 4 + 3)
                                                                        Next s
                                                                        If allOK Then
                                                                            myClient.WriteInfoNumbers_ID_Result(Result, [Byte], info_array)
                                                                        Else
                                                                            myClient.WriteInfoNumbers_ID_Result(e_ErrorType.WriteError, [Byte], info_array)
                                                                        End If
                                                                    End If
                                                                End If
                                                            Else
                                                                ' K8 answers repeat the sent type byte (with &H80
                                                                ' added), command word, Para1 and Para2. They add
                                                                ' answer bytes 1..3 when the answer has at least
                                                                ' four bytes, or byte 0 alone when it is shorter.
                                                                If ID = ID_K8 Then      'service request
                                                                    If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                                        myClient.ServiceRequestResponseResult(getResult, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), TXDaten(5), 0, 0, 0)
                                                                    Else
                                                                        If RXDaten.Length >= 4 Then
                                                                            If RXDaten.Length = 4 Then
                                                                                ' For type byte &H84 with command &H8004 and Para2 =
                                                                                ' 1, a four-byte answer with byte 1 = 0 is reported
                                                                                ' with &H10 in place of Para2.
                                                                                If TXDaten(1) = &H84 And TXDaten(2) = &H80 And TXDaten(3) = &H4 And TXDaten(5) = &H1 Then
                                                                                    If RXDaten(1) = &H0 Then
                                                                                        myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), &H10, RXDaten(1), RXDaten(2), RXDaten(3))
                                                                                    Else
                                                                                        myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), TXDaten(5), RXDaten(1), RXDaten(2), RXDaten(3))
                                                                                    End If
                                                                                Else
                                                                                    myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), TXDaten(5), RXDaten(1), RXDaten(2), RXDaten(3))
                                                                                End If
                                                                            Else
                                                                                myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), TXDaten(5), RXDaten(1), RXDaten(2), RXDaten(3))
                                                                            End If
                                                                        Else
                                                                            myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), TXDaten(5), RXDaten(0), 0, 0)
                                                                        End If
                                                                    End If
                                                                Else
                                                                    ' A short or empty sent telegram is padded to four
                                                                    ' zero bytes, so the object number can still be read
                                                                    ' from bytes 2..3.
                                                                    If ID >= ID_K9_0_ext And ID <= ID_K9_0_ext + 9999 Then
                                                                        If TXDaten.Length < 4 Then
                                                                            ReDim TXDaten(3)
                                                                            TXDaten(1) = 0
                                                                            TXDaten(2) = 0
                                                                            TXDaten(3) = 0
                                                                        End If
                                                                        If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                                            myClient.ServiceRequestResponseResult(getResult, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), 0, 0, 0, 0, 0)
                                                                        Else
                                                                            ' Objects 21 and 22 go to ReadK9_0_FSOE_Result with
                                                                            ' the word in bytes 1..2 and bytes 3 and 4 of a
                                                                            ' six-byte answer. Other objects get bytes 1..4
                                                                            ' through ServiceRequestResponseResult. Answers of
                                                                            ' other lengths pass byte 0 alone.
                                                                            If ID - ID_K9_0_ext = 21 Or ID - ID_K9_0_ext = 22 Then          'should be K9_0-FSOE-Services (z.b. false=111, true=100)
                                                                                If RXDaten.Length = &H6 Then
                                                                                    myClient.ReadK9_0_FSOE_Result(Result, TXDaten(2) * 256 + TXDaten(3), RXDaten(1) * 256 + RXDaten(2), RXDaten(3), RXDaten(4))
                                                                                Else
                                                                                    myClient.ReadK9_0_FSOE_Result(Result, TXDaten(2) * 256 + TXDaten(3), RXDaten(0), 0, 0)
                                                                                End If
                                                                            Else
                                                                                If RXDaten.Length = 6 Then
                                                                                    myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), RXDaten(1), RXDaten(2), RXDaten(3), RXDaten(4), 0)
                                                                                Else
                                                                                    myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), RXDaten(0), 0, 0, 0, 0)
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    Else
                                                                        ' out_array starts as two zero bytes, so the error
                                                                        ' callback receives a non-empty array. The sent
                                                                        ' telegram is padded to six bytes so object and
                                                                        ' offset (bytes 2..5) can always be read.
                                                                        If ID >= ID_K9_1_ext And ID <= ID_K9_1_ext + 9999 Then
                                                                            Dim out_array(0) As Byte
                                                                            ReDim out_array(1)
                                                                            If TXDaten.Length < 6 Then
                                                                                ReDim TXDaten(5)
                                                                                For i = 0 To 5
                                                                                    TXDaten(i) = 0
                                                                                Next
                                                                            End If

                                                                            If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                                                myClient.ReadK9_1_ResponseResult(getResult, TXDaten(2) * 256 + TXDaten(3), (TXDaten(4) * 256) + TXDaten(5), out_array)
                                                                            Else
                                                                                If ID - ID_K9_1_ext = 21 Or ID - ID_K9_1_ext = 22 Then
                                                                                    If RXDaten.Length > 1 Then
                                                                                        Dim k As Integer
                                                                                        ' For objects 21 and 22, k is byte 0 capped at the
                                                                                        ' answer length minus one and at least 1, and bytes
                                                                                        ' 1..k-1 are copied.
                                                                                        k = Math.Max(1, Math.Min(CInt(RXDaten(0)), RXDaten.Length - 1))
                                                                                        ReDim out_array(k - 2)
                                                                                        For s = 1 To k - 1
                                                                                            out_array(s - 1) = RXDaten(s)
                                                                                        Next
                                                                                        myClient.ReadK9_1_FSOE_Result(Result, (TXDaten(2) * 256) + TXDaten(3), (TXDaten(4) * 256) + TXDaten(5), out_array)
                                                                                    Else
                                                                                        out_array(0) = RXDaten(0)
                                                                                        myClient.ReadK9_1_FSOE_Result(Result, (TXDaten(2) * 256) + TXDaten(3), (TXDaten(4) * 256) + TXDaten(5), out_array)

                                                                                    End If
                                                                                Else
                                                                                    If RXDaten.Length > 1 Then
                                                                                        Dim k As Integer
                                                                                        ' Other objects copy bytes 1..k, with k = byte 0
                                                                                        ' capped at the answer length minus one. A one-byte
                                                                                        ' answer passes that byte in a two-byte array.
                                                                                        k = Math.Min(CInt(RXDaten(0)), RXDaten.Length - 1)
                                                                                        ReDim out_array(k - 1)
                                                                                        For s = 1 To k
                                                                                            out_array(s - 1) = RXDaten(s)
                                                                                        Next

                                                                                        myClient.ReadK9_1_ResponseResult(Result, (TXDaten(2) * 256) + TXDaten(3), (TXDaten(4) * 256) + TXDaten(5), out_array)
                                                                                    Else
                                                                                        out_array(0) = RXDaten(0)
                                                                                        myClient.ReadK9_1_ResponseResult(Result, (TXDaten(2) * 256) + TXDaten(3), (TXDaten(4) * 256) + TXDaten(5), out_array)
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        Else
                                                                            ' K10_0 answers are handled like the K9_0_ext ones,
                                                                            ' but the decoded form needs seven bytes and passes
                                                                            ' bytes 1..5.
                                                                            If ID >= ID_K10_0_ext And ID <= ID_K10_0_ext + 9999 Then
                                                                                If TXDaten.Length < 4 Then
                                                                                    ReDim TXDaten(3)
                                                                                    For i = 0 To 3
                                                                                        TXDaten(i) = 0
                                                                                    Next
                                                                                End If
                                                                                If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                                                    myClient.ServiceRequestResponseResult(getResult, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), 0, 0, 0, 0, 0)
                                                                                Else
                                                                                    If ID - ID_K10_0_ext = 21 Or ID - ID_K10_0_ext = 22 Then
                                                                                        If RXDaten.Length = &H7 Then
                                                                                            myClient.ReadK10_0_FSOE_Result(Result, TXDaten(2) * 256 + TXDaten(3), RXDaten(1) * 256 + RXDaten(2), RXDaten(3), RXDaten(4))
                                                                                        Else
                                                                                            myClient.ReadK10_0_FSOE_Result(Result, TXDaten(2) * 256 + TXDaten(3), RXDaten(0), 0, 0)
                                                                                        End If
                                                                                    Else
                                                                                        If RXDaten.Length = &H7 Then
                                                                                            myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), RXDaten(1), RXDaten(2), RXDaten(3), RXDaten(4), RXDaten(5))
                                                                                        Else
                                                                                            myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), RXDaten(0), 0, 0, 0, 0)
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            Else
                                                                                If ID >= ID_K10_1_ext And ID <= ID_K10_1_ext + 9999 Then
                                                                                    ' Padding to six bytes keeps object (bytes 2..3) and
                                                                                    ' offset/count (bytes 4..5) readable in every
                                                                                    ' callback below.
                                                                                    If TXDaten.Length < 6 Then
                                                                                        ReDim TXDaten(5)
                                                                                        For i = 0 To 5
                                                                                            TXDaten(i) = 0
                                                                                        Next
                                                                                    End If
                                                                                    ' Busy counts as an error here too, and any error
                                                                                    ' ends the tracked write by clearing
                                                                                    ' MerkerK10.iState.
                                                                                    If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Or getResult = e_ErrorType.Busy Then
                                                                                        MerkerK10.iState = 0
                                                                                        myClient.ServiceRequestResponseResult(getResult, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), TXDaten(5), 0, 0, 0)
                                                                                    Else
                                                                                        ' An answer of three or more bytes confirms a chunk,
                                                                                        ' and byte 2 is the number of bytes the device took.
                                                                                        If RXDaten.Length >= 3 Then ' K10 needs to send new chars
                                                                                            If TXDaten(1) = &HA1 Then
                                                                                                ' The report carries byte 2 as the confirmed count.
                                                                                                ' The argument after it is byte 3 of the sent
                                                                                                ' telegram, the low byte of the object number.
                                                                                                myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), TXDaten(5), RXDaten(2), TXDaten(3), 0)
                                                                                            End If

                                                                                            ' Only answers for the object recorded in MerkerK10
                                                                                            ' advance the write; answers for other objects are
                                                                                            ' only reported.
                                                                                            If ID - ID_K10_1_ext = MerkerK10.ID Then
                                                                                                ' Objects 21 and 22 report through
                                                                                                ' WriteK10_1_FSOE_Result with the object word, the
                                                                                                ' offset/count word and the confirmed count.
                                                                                                If ID - ID_K10_1_ext = 21 Or ID - ID_K10_1_ext = 22 Then
                                                                                                    myClient.WriteK10_1_FSOE_Result(Result, TXDaten(2) * 256 + TXDaten(3), TXDaten(4) * 256 + TXDaten(5), RXDaten(2))
                                                                                                Else
                                                                                                    myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), TXDaten(5), RXDaten(2), 0, 0)
                                                                                                End If

                                                                                                Dim Sent As UInt16
                                                                                                Sent = RXDaten(2)
                                                                                                ' With iMax 20 and iAnz 8, confirmations of 8, 8 and
                                                                                                ' 4 move Offset to 8, 16 and 20. The second chunk
                                                                                                ' has 8 bytes and the third 20 - 16 = 4, and
                                                                                                ' reaching 20 clears iState.
                                                                                                MerkerK10.Offset = CUShort(MerkerK10.Offset + Sent)

                                                                                                If MerkerK10.iMax > MerkerK10.Offset Then
                                                                                                    Dim out_array(0) As Byte
                                                                                                    If MerkerK10.iMax > (MerkerK10.Offset + MerkerK10.iAnz) Then
                                                                                                        build_K10_1_telegramm(MerkerK10.ID, MerkerK10.Offset, MerkerK10.iAnz, MerkerK10.TextBytes, out_array)
                                                                                                    Else
                                                                                                        build_K10_1_telegramm(MerkerK10.ID, MerkerK10.Offset, MerkerK10.iMax - MerkerK10.Offset, MerkerK10.TextBytes, out_array)
                                                                                                    End If
                                                                                                    ' Follow-up chunks reuse the incoming routing ID,
                                                                                                    ' and a failed send ends the write.
                                                                                                    If myCommInterface.ServiceRequest(Me, out_array, 0, ID) <> e_ErrorType.OK Then MerkerK10.iState = 0
                                                                                                Else
                                                                                                    MerkerK10.iState = 0
                                                                                                End If
                                                                                            End If
                                                                                        Else
                                                                                            ' A shorter answer ends the write and reports byte
                                                                                            ' 0.
                                                                                            MerkerK10.iState = 0
                                                                                            myClient.ServiceRequestResponseResult(Result, TXDaten(1), TXDaten(2) * 256 + TXDaten(3), TXDaten(4), TXDaten(5), RXDaten(0), 0, 0)
                                                                                        End If
                                                                                    End If
                                                                                Else

                                                                                    ' Idle answers. A serializer NoDeviceID is reported
                                                                                    ' with the local verdict. Other errors report the
                                                                                    ' verdict, or NoRespond itself when that was the
                                                                                    ' cause. A six-byte answer is decoded like
                                                                                    ' GetMode's, and a shorter answer starting with &HA1
                                                                                    ' reports 255 in the first value.
                                                                                    If ID = ID_IdleService Then
                                                                                        If Result = e_ErrorType.NoDeviceID Then
                                                                                            myClient.GetIdleServiceResult(getResult, False, 0, 0, 0)
                                                                                        Else
                                                                                            If getResult = e_ErrorType.NoDeviceID Then Debug.Print("ServiceResult: " & getResult.ToString())
                                                                                            If getResult = e_ErrorType.WrongResult Or getResult = e_ErrorType.TXRX_Mismatch Then
                                                                                                If Result <> e_ErrorType.NoRespond Then
                                                                                                    myClient.GetIdleServiceResult(getResult, False, 0, 0, 0)
                                                                                                Else
                                                                                                    myClient.GetIdleServiceResult(Result, False, 0, 0, 0)
                                                                                                End If
                                                                                                Exit Sub
                                                                                            End If

                                                                                            If RXDaten.Length >= 6 Then
                                                                                                If RXDaten(1) > &H0 Then BetriebsmodusAutomat = True Else BetriebsmodusAutomat = False
                                                                                                myClient.GetIdleServiceResult(Result, BetriebsmodusAutomat, RXDaten(2), RXDaten(3), RXDaten(4))
                                                                                            Else
                                                                                                If RXDaten(0) = &HA1 Then
                                                                                                    myClient.GetIdleServiceResult(Result, False, 255, 0, 0)
                                                                                                Else
                                                                                                    myClient.GetIdleServiceResult(e_ErrorType.TXRX_Mismatch, False, 0, 0, 0)
                                                                                                End If
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sends the caller's bytes unchanged under routing ID 0, so the caller supplies length byte
    ''' and CRC. No ServiceResponse branch matches ID 0, so the answer reaches the client only
    ''' through RX.
    ''' </summary>
    Public Function TX(ByVal client As iCallbackDataInterface, ByVal data() As Byte) As e_ErrorType Implements iDataInterface.TX
        Dim lResult As e_ErrorType
        If IsNothing(myCommInterface) Then Return e_ErrorType.NoDeviceID

        myClient = client
        lResult = myCommInterface.ServiceRequest(Me, data, 0, 0)
        TX = lResult
    End Function

#End Region

    ''' <summary>
    ''' Returns the serializer as set through CommInterface, possibly Nothing.
    ''' </summary>
    Public Function GetSerializer() As Object Implements iDataInterface.GetSerializer
        Return myCommInterface
    End Function

    ''' <summary>
    ''' Forwards to the serializer, so CommInterface must be set before this is called.
    ''' </summary>
    Public Sub ClearQueue() Implements iDataInterface.ClearQueue
        myCommInterface.ClearQueue()
    End Sub
End Class
