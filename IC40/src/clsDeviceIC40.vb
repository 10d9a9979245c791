' Holds the IC40 device data behind its window in info-number lists. Start* methods send requests
' through myDataInterface, and the overridden result callbacks fill the lists and move per-chain
' state fields that the caller reads. A write runs in this order: read the ident data, check the
' device, send a K1 exchange as the access check, run GetMode (with a PIN login if the level is
' too low), switch programming mode on, write the items whose Writedata differs from Busdata,
' write a CRC word after a service request, and switch the mode off. A reset sends a service
' command in place of the write. LoadContent and SaveContent exchange the lists with a sectioned
' text file.
Imports TalriZo
Imports TalriZo.clsDataInterface
Imports TalriZo.Types


Public Class clsDeviceIC40
    Inherits clsBaseDevice

    ''' <summary>
    ''' Slot count of K5Paras when LoadContent rebuilds it. It equals the 42 entries of
    ''' IC40ParaInfoNumbers, so file lines and setInfoNrDataInit fit the same size; further file
    ''' lines are dropped by InitViewItem1.
    ''' </summary>
    Public Const AnzParas As Integer = 42
    ''' <summary>
    ''' Slot count of K5HWParas when LoadContent rebuilds it; further [HWParas] lines are dropped.
    ''' </summary>
    Public Const AnzHWParas As Integer = 10

    ''' <summary>
    ''' Last decoded K1 answer. DataExchangeResult refills it and sets DataValid only when no write
    ''' chain is waiting for the access check.
    ''' </summary>
    Public K1Data As clsK1Data
    ''' <summary>
    ''' Ten history records, indexes 0 to 9, created once in New and reused. Stream 4 fills record
    ''' offset \ 20, and GetK9_Hist_Stream_Status needs all ten valid.
    ''' </summary>
    Public K9_Hist_Stream(9) As clsK9_Hist_Stream

    ''' <summary>
    ''' Label and edit lists that the window builds. Each keeps a Nothing placeholder as its last
    ''' entry (see clsListEditVisuItems).
    ''' </summary>
    Public UserStatEdit As clsListEditVisuItems
    Public UserCounterEdit As clsListEditVisuItems
    Public RalravioStatEdit As clsListEditVisuItems
    Public RalravioCounterEdit As clsListEditVisuItems

    ''' <summary>
    ''' Every request carries one of the ID constants below, and the *_ID_Result callbacks use that
    ''' ID to pick the list the answer goes into. The statistic and counter lists start empty and
    ''' grow through AddViewItem while their streams arrive.
    ''' </summary>
    Public K5Paras As clsListInfonumbers
    Public K5UserStat As clsListInfonumbers
    Public K5UserCounter As clsListInfonumbers
    Public K5Stat As clsListInfonumbers
    Public K5StatCounter As clsListInfonumbers
    Public K5History As clsListInfonumbers
    Public K5PowerModulStat As clsListInfonumbers
    Public K5KundenName As clsListInfonumbers
    Public K5PIN As clsListInfonumbers
    Public K5HWParas As clsListInfonumbers
    Public K5Identdata As clsListInfonumbers


    ''' <summary>
    ''' Request IDs come back unchanged with each answer and select the list in
    ''' ReadInfoNumbers_ID_Result and WriteInfoNumbers_ID_Result. Each value must therefore stay
    ''' unique among the list IDs, including 12 to 15 further down.
    ''' </summary>
    Public Const ID_K5_Paras As Integer = 1
    Public Const ID_K5_UserStat As Integer = 2
    ''' <summary>
    ''' 3 is also the K9 stream number of the statistic bitmaps. StartReadStat passes this constant
    ''' to ReadK9_1, while ReadK9_1_ResponseResult tests the literal 3, so changing the constant
    ''' splits the two.
    ''' </summary>
    Public Const ID_K5_Stat As Integer = 3
    ''' <summary>
    ''' Likewise, 4 is the K9 stream of the history records: StartStreamHistory sends this constant,
    ''' and the stream handler tests the literal 4.
    ''' </summary>
    Public Const ID_K5_History As Integer = 4
    Public Const ID_K5_PowerModulStat As Integer = 5
    Public Const ID_K5_KundenName As Integer = 6
    Public Const ID_K5_PIN As Integer = 7
    Public Const ID_K5_HWParas As Integer = 8
    Public Const ID_K5_Identdata As Integer = 9
    Public Const ID_K5_UserCounter As Integer = 10
    Public Const ID_K5_StatCounter As Integer = 11
    ''' <summary>
    ''' Used only for the single CRC word: 3153 when the 32772 service answer has Para1 3, and 3175
    ''' when it has Para1 1. The write answers for these IDs move on to the 32774 service step.
    ''' </summary>
    Public Const ID_K5_Paras_CRC As Integer = 20
    Public Const ID_K5_HWParas_CRC As Integer = 21
    ''' <summary>
    ''' Request ID of a single-item read. Its answer only sets P40_Klappe, which becomes True when
    ''' the content is 1 or 2.
    ''' </summary>
    Public Const ID_K5_P40 As Integer = 50

    Public P40_Klappe As Boolean

    ''' <summary>
    ''' ProgMode_ON and Device_AccessLevel mirror the device's last GetMode answer. Each Start*
    ''' method of a write or reset sets Need_ProgMode_ON and Need_Accesslevel first, and
    ''' GetModeResult compares against them to choose between PIN login, switching the programming
    ''' mode, and going on.
    ''' </summary>
    Public ProgMode_ON As Boolean
    Public Device_AccessLevel As Byte
    Public Need_ProgMode_ON As Boolean
    Public Need_Accesslevel As Byte
    ''' <summary>
    ''' Random value and short acknowledge of the last RequestMode answer; they are stored here and
    ''' not evaluated further by this class.
    ''' </summary>
    Public RandomPW As UInt16
    Public K2Ack As Boolean

    ''' <summary>
    ''' Last RX result. ServiceResultData is replaced only on OK, so after a failure it still holds
    ''' the bytes of the previous answer.
    ''' </summary>
    Dim ServiceResult As e_ErrorType
    Dim ServiceResultData() As Byte

    ''' <summary>
    ''' Sent with RequestMode when the device reports an access level below Need_Accesslevel. One
    ''' login attempt is made; a second insufficient answer makes GetModeResult give up and set
    ''' bWrongPin.
    ''' </summary>
    Public DevicePin As UInt16 = 1234     'muss evtl veraendert werden, da 0000 ausgeschlossen ist in der Spec.
    Public bWrongPin As Boolean = False

    ''' <summary>
    ''' Counts insufficient GetMode answers in a row. It goes back to 0 when the level suffices or
    ''' after giving up.
    ''' </summary>
    Private AnzSetPin As UInt16 = 0

    ''' <summary>
    ''' Set when a counter stream (12 for the device, 13 for the user) delivers its packet at offset
    ''' 96, and cleared when StartStreamCounter restarts it. When set, StartReadComplete* read the
    ''' collected counter list directly instead of streaming again.
    ''' </summary>
    Private Counter_stream_ready As Boolean = False
    Private CustomCounter_stream_ready As Boolean = False

    ''' <summary>
    ''' While True, stream-3 packets add their set bits to K5Stat (Stat_stream) or K5UserStat
    ''' (CustomStat_stream). Both share stream 3, so with both flags set each packet fills both
    ''' lists. The packet at offset 20 clears the flag.
    ''' </summary>
    Public Stat_stream As Boolean

    Public CustomStat_stream As Boolean

    ''' <summary>
    ''' Progress of one chain. A read goes from Reading to ReadingReady, a write from Writing to
    ''' WritingReady. A refused PIN gives None, and a failure gives Abort with a message.
    ''' EthernetRequest and Ethernet_OK hold a USB write in SetProgrammingModeResult, and the write
    ''' proceeds only once the state has become Ethernet_OK.
    ''' </summary>
    Public Enum eStatePara
        None
        Reading
        Writing
        Reset
        Abort
        ReadingReady
        WritingReady
        EthernetRequest
        Ethernet_OK
    End Enum

    ''' <summary>
    ''' Progress of a full statistics read: StreamingCounter while counter info numbers arrive, or
    ''' straight to ReadingCounter. Then ReadingCounterReady, then ReadingErrors while the bitmap
    ''' stream and the statistic list read run, and finally ReadingErrorsReady.
    ''' </summary>
    Public Enum eStateStat
        None
        StreamingCounter
        StreamingCounterReady
        ReadingCounter
        ReadingCounterReady
        StreamingErrors
        StreamingErrorsReady
        ReadingErrors
        ReadingErrorsReady
    End Enum

    ''' <summary>
    ''' One state and one message per chain. The message is set on Abort and, for resets, on
    ''' success.
    ''' </summary>
    Public StateParaRW As eStatePara = eStatePara.None
    Public MessageStateParaRW As String = ""

    Public StateHWParaRW As eStatePara = eStatePara.None
    Public MessageStateHWParaRW As String = ""

    Public StatePINRW As eStatePara = eStatePara.None
    Public MessageStatePINRW As String = ""

    Public StateKdNameRW As eStatePara = eStatePara.None
    Public MessageStateKdNameRW As String = ""

    Public StateUserStatRW As eStatePara = eStatePara.None
    Public MessageStateUserStaRW As String = ""

    ''' <summary>
    ''' Full user-statistics read, moved on by StartReadCompleteUserStat, the stream handler and
    ''' ReadInfoNumbers_ID_Result.
    ''' </summary>
    Public StateStatCompleteUserStat As eStateStat = eStateStat.None

    Public StateStatRW As eStatePara = eStatePara.None
    Public MessageStateStatRW As String = ""

    Public StateStatCompleteRalravioStat As eStateStat = eStateStat.None

    Public StateHistRW As eStatePara = eStatePara.None
    Public MessageStateHistRW As String = ""

    ''' <summary>
    ''' Customer name as GetKdName last decoded it from K5KundenName.
    ''' </summary>
    Public KdName As String



    ' IC40: maximum values and time counters (device and user lists) beside the BCU-like lists.
    Public MaxValueEdit As clsListEditVisuItems
    Public TimeCntEdit As clsListEditVisuItems
    Public UserMaxValueEdit As clsListEditVisuItems
    Public UserTimeCntEdit As clsListEditVisuItems
    ''' <summary>
    ''' Two items each, set up in New. They are read with IDs 12 to 15 at the start of
    ''' StartReadCompleteRalravioStat and StartReadCompleteUserStat.
    ''' </summary>
    Public K5MaxValue As clsListInfonumbers
    Public K5TimeCnt As clsListInfonumbers
    Public K5UserMaxValue As clsListInfonumbers
    Public K5UserTimeCnt As clsListInfonumbers

    ''' <summary>
    ''' Warn-reset dates, K9/K10 stream 35: three 12-byte slots at offsets 0, 12 and 24 (counter
    ''' 4 bytes low first, day, month, year - 2000, hour, minute, second, 0, CRC8 over bytes 0-10).
    ''' </summary>
    Public Const ID_K9_WarnResetDate As Integer = 35
    ' Read IDs of the IC40 lists of extreme values and time counters.
    Public Const ID_K5_MaxValue As Integer = 12
    ''' <summary>
    ''' 12 and 13 are also the counter stream numbers. The streams answer through
    ''' ReadK9_1_ResponseResult and these IDs through ReadInfoNumbers_ID_Result, so the values do
    ''' not collide.
    ''' </summary>
    Public Const ID_K5_TimeCnt As Integer = 13
    Public Const ID_K5_UserMaxValue As Integer = 14
    Public Const ID_K5_UserTimeCnt As Integer = 15
    ''' <summary>
    ''' 36 bytes, indexes 0 to 35, holding the three 12-byte slots. ReadK9_1_ResponseResult copies
    ''' each packet to its offset and sets WarnResetDate_ready when the end is reached.
    ''' </summary>
    Public K9WarnResetDate(35) As Byte
    Public WarnResetDate_ready As Boolean = False

    ''' <summary>Temporary file (protocol) the window deletes when it closes.</summary>
    Public strTempFile As String

    ''' <summary>
    ''' Mirrors the library's unit values so clc_temp can compare TempAnz.Unit against them. Any
    ''' unit other than Fahrenheit or Kelvin is returned as Celsius.
    ''' </summary>
    Public Enum En_TempType
        KELVIN = Types.e_Temp_Unit.Kelvin
        CELSIUS = Types.e_Temp_Unit.Celsius
        FAHRENHEIT = Types.e_Temp_Unit.Fahrenheit
    End Enum

    ''' <summary>Roles as CurrentUserRole holds them; writes need more than READONLY.</summary>
    Public Enum En_UserRole
        NONE = 0
        [READONLY] = Types.userrole.normal
        ENGINEER = 2
        EXPERT = 3
    End Enum

    ''' <summary>
    ''' Info numbers of the IC40 parameters (operating behaviour, positions, times, relays, inputs,
    ''' analog curves, maintenance limits) as the window shows them.
    ''' </summary>
    Public Shared ReadOnly IC40ParaInfoNumbers() As UInt16 = {4452, 4453, 4454, 4455, 4456, 4457, 4458, 4459, 4460, 4461,
        4462, 4463, 4464, 4465, 4466, 4467, 4468, 4469, 4470, 4471, 4472, 4473, 4474, 4475, 4476, 4477, 4478,
        4479, 4480, 4481, 4482, 4483, 4484, 4485, 4486, 4487, 4488, 4489, 4490, 4514, 4515, 4516}

    ''' <summary>
    ''' Mode 1 gives aList the IC40 parameter info numbers (16 bit, gain 1); project data loaded
    ''' from a device file into the old list is kept by info number.
    ''' </summary>
    Public Sub setInfoNrDataInit(ByVal Mode As Integer, ByRef aList As clsListInfonumbers)
        ' Any mode other than 1 returns with aList untouched.
        If Mode <> 1 Then Exit Sub
        ' aList is ByRef and Init_ListInfonumbers replaces it with a new object, so the old list
        ' must be kept here to copy from.
        Dim old As clsListInfonumbers = aList
        Init_ListInfonumbers(aList, IC40ParaInfoNumbers.Length, Listtag.Paras)
        For i As Integer = 0 To IC40ParaInfoNumbers.Length - 1
            ' The fresh list has only free slots, so entry i lands in slot i with data type 2
            ' (unsigned word), gain 1, limits 0 to 65535 and VisuPara1 4.
            aList.InitViewItem(i, IC40ParaInfoNumbers(i), 2, 1.0, 0.0, 0.0, 65535.0, 4, 0)
            ' Only ProjectData is carried over, and it is matched by info number, not by slot. A
            ' file value for 4460 that LoadContent put in slot 3 ends up in slot 8 here. Busdata
            ' stays 32768 and DataValid stays False until a read or ConvertLoadedData.
            If Not IsNothing(old) AndAlso old.GetIndex(IC40ParaInfoNumbers(i)) >= 0 Then
                aList.ViewItemInfonumber(i).ProjectData = old.ViewItemInfonumber(old.GetIndex(IC40ParaInfoNumbers(i))).ProjectData
            End If
        Next
        ' Keeps the loaded flag so the file values still count as project data.
        If Not IsNothing(old) Then aList.ProjectdataLoaded = old.ProjectdataLoaded
    End Sub

    ''' <summary>
    ''' Device temperature word (high, low byte; signed, whole degrees Celsius) in the unit the
    ''' program shows (TempAnz.Unit); bDelta converts a difference (no offset).
    ''' </summary>
    Public Function clc_temp(ByVal HB As Byte, ByVal LB As Byte, Optional ByVal bDelta As Boolean = False) As Double
        ' Builds the signed 16-bit value. HB &HFF and LB &HF6 give 65526 - 65536 = -10 °C, which
        ' is 14 °F (-10 * 9 / 5 + 32) or 263 K after rounding 263.15. As a difference (bDelta),
        ' -10 gives -18 °F.
        Dim t As Double = (CInt(HB) * 256 + LB) - If(HB >= 128, 65536, 0)
        Select Case TempAnz.Unit
            Case En_TempType.FAHRENHEIT
                Return Math.Round(t * 9 / 5 + If(bDelta, 0, 32))
            Case En_TempType.KELVIN
                Return Math.Round(t + If(bDelta, 0, 273.15))
            Case Else
                Return t
        End Select
    End Function

    ''' <summary>CRC8 over all bytes, polynomial 0x19B as the telegrams use (start 0).</summary>
    Public Function clc_data_CRC8(ByVal Data() As Byte) As Byte
        ' Starts at 0; each byte is XORed in and shifted out bit by bit. Masking with &HFF drops
        ' bit 8 of &H19B, so the byte actually XORed is &H9B. Example: {&H01} reaches &H80 after
        ' seven shifts and ends as &H9B. An empty array gives 0.
        Dim crc As Integer = 0
        For Each b As Byte In Data
            crc = crc Xor b
            For bit As Integer = 0 To 7
                If (crc And &H80) <> 0 Then
                    crc = ((crc << 1) Xor &H19B) And &HFF
                Else
                    crc = (crc << 1) And &HFF
                End If
            Next
        Next
        Return CByte(crc)
    End Function

    ''' <summary>Starts reading the warn-reset dates (stream 35); True when the request went out.</summary>
    Public Function StartReadWarnResetDate() As Boolean
        ' Cleared first so the caller waits for the packets of this read. If the request throws,
        ' it counts as not sent and the flag stays False.
        WarnResetDate_ready = False
        Try
            ' Stream 35 from offset 0 for the whole 36-byte array; the packets come back through
            ' ReadK9_1_ResponseResult.
            Return myDataInterface.ReadK9_1(Me, ID_K9_WarnResetDate, 0, 12, K9WarnResetDate.Length) = e_ErrorType.OK
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Rereads the device counters (stream 16 = &amp;H10, as the statistics tab starts it).</summary>
    Public Function StartReadDeviceCounter() As Boolean
        ' &H10 makes StartStreamCounter start both counter streams, 12 and 13.
        Return StartStreamCounter(&H10)
    End Function

    ''' <summary>
    ''' Kind of a list, stored in clsListInfonumbers.tag by Init_ListInfonumbers.
    ''' </summary>
    Public Enum Listtag
        HWParas = 1
        Paras = 2
        UserStat = 3
        UserCounter = 4
        Stat = 5
        StatCounter = 6
        History = 7
        KdName = 8
        PIN = 9
        PowerStat = 10
        Idendata = 11
    End Enum

    ''' <summary>
    ''' Reads a file in SaveContent's layout: a [Parameter] section and a [HWParas] section of
    ''' "InfoNr;value" lines, closed by [END]. The values become ProjectData, not device data. Any
    ''' read or parse error shows a message and returns Err_uk.
    ''' </summary>
    Public Overrides Function LoadContent(ByVal Filename As String) As e_ErrorType
        Dim listData As New List(Of String)

        Try


            ' FileMode.Open: a missing file throws and ends in the catch below.
            Dim inStream As New IO.FileStream(Filename,
                                              IO.FileMode.Open)

            Dim st As New IO.StreamReader(inStream)

            While st.Peek <> -1
                listData.Add(st.ReadLine)

            End While
            st.Close()


            ' Markers are found by exact whole-line text. The sections are the lines strictly
            ' between [Parameter] and [HWParas], and between [HWParas] and [END].
            Dim ndxPara As Integer = listData.IndexOf("[Parameter]")
            Dim ndxHWParas As Integer = listData.IndexOf("[HWParas]")

            ' Fresh lists, as a new device's: earlier values are gone, slots the file leaves out
            ' stay free. Lines beyond AnzParas are ignored by InitViewItem1.
            Init_ListInfonumbers(K5Paras, AnzParas, Listtag.Paras)

            ' The slot is the line's position in its section, so the first line after the marker
            ' goes to slot 0. A line without ";" or with a value that is not a number from 0 to
            ' 65535 throws, after K5Paras has already been replaced.
            For i As Integer = ndxPara + 1 To ndxHWParas - 1    'now get Parameter
                Dim LineValue As String = listData.Item(i)
                Dim Values() As String = Split(LineValue, ";", 2)  '0: Infonr , 1: Data
                Dim InfoNr As UInt16 = CType(Values(0), UInt16)
                Dim Data As UInt16 = CType(Values(1), UInt16)

                ' InitViewItem1 stores Data as ProjectData and marks the slot valid unless Data is
                ' 32768.
                K5Paras.InitViewItem1(i - (ndxPara + 1), InfoNr, Data)

                ' Set per line, so an empty section leaves the fresh list's flag False, and
                ' callers see no project data.
                K5Paras.ProjectdataLoaded = True
            Next

            ' Same pass for the hardware parameters; the [HWParas] index is looked up again as the
            ' section start.
            ndxPara = listData.IndexOf("[HWParas]")
            Dim ndxEnd As Integer = listData.IndexOf("[END]")
            Init_ListInfonumbers(K5HWParas, AnzHWParas, Listtag.HWParas)
            For i As Integer = ndxPara + 1 To ndxEnd - 1    'now get HWParas
                Dim LineValue As String = listData.Item(i)
                Dim Values() As String = Split(LineValue, ";", 2)  '0: Infonr , 1: Data
                Dim InfoNr As UInt16 = CType(Values(0), UInt16)
                Dim Data As UInt16 = CType(Values(1), UInt16)

                K5HWParas.InitViewItem1(i - (ndxPara + 1), InfoNr, Data)

                K5HWParas.ProjectdataLoaded = True
            Next


            ' Rebuilt from the loaded values. BuildHWConfigStr uses only DataValid items, which
            ' InitViewItem1 set for every loaded value other than 32768.
            Identification.HWConfigStr = BuildHWConfigStr()

        Catch ex As Exception
            MessageBox.Show("Error during loadcontent " & ex.Message)
            Return e_ErrorType.Err_uk
        End Try

        Return e_ErrorType.OK

    End Function

    ''' <summary>
    ''' Builds the hardware configuration text from K5HWParas in list order. 3167 starts the string
    ''' anew (assignment, not append), so it must come before the other items. 3166 appends "Kx" and
    ''' stores the result. With FWString "ABCDEFGHIJKL", 3167 = 40, 3826 = 1, 3827 = 0, 3828 = 2 and
    ''' 3166 = 1 give "IC40 Fw-CDKL Q C0 F2 KxZ0001".
    ''' </summary>
    Public Function BuildHWConfigStr() As String
        Dim Str As String = ""

        For i As Integer = 0 To K5HWParas.ViewItemInfonumber.Length - 1
            If Not IsNothing(K5HWParas.ViewItemInfonumber(i)) Then
                ' Items that were never read or loaded are skipped, so their letters are missing
                ' from the string.
                If K5HWParas.ViewItemInfonumber(i).DataValid Then
                    Dim InfoNr As Integer = K5HWParas.ViewItemInfonumber(i).InfoNumber

                    Select Case InfoNr
                        Case 3167
                            'BCU-FS Identifizierung
                            Str = Identification.FWString
                            ' Keeps characters 2 and 3 of FWString and everything from character
                            ' 10 on. "ABCDEFGHIJKL" becomes "CDEFGHIJKL" and then "CDKL". A
                            ' firmware string shorter than 10 characters throws here.
                            Str = Str.Remove(0, 2)  'del BCU-x
                            Str = Str.Remove(2, 6)  'del .rev.x
                            Str = "IC" & K5HWParas.ViewItemInfonumber(i).ProjectData.ToString & " Fw-" & Str & " "
                        Case 3826   'ident controller BCU-FS
                            ' Values 0 to 3 select P, Q, Y or W; any other value gives "?".
                            Select Case K5HWParas.ViewItemInfonumber(i).ProjectData
                                Case 0
                                    Str += "P "
                                Case 1
                                    Str += "Q "
                                Case 2
                                    Str += "Y "
                                Case 3
                                    Str += "W "
                                Case Else
                                    Str += "? "
                            End Select
                        Case 3827    'Luftpruefung C-Mode aktiv
                            If K5HWParas.ViewItemInfonumber(i).ProjectData = 0 Then
                                Str += "C0 "
                            Else
                                Str += "C1 "
                            End If
                        Case 3828    '"Flammensteuerung"
                            ' 0 gives F0, 1 gives F1, and every other value gives F2.
                            If K5HWParas.ViewItemInfonumber(i).ProjectData = 0 Then
                                Str += "F0 "
                            ElseIf K5HWParas.ViewItemInfonumber(i).ProjectData = 1 Then
                                Str += "F1 "
                            Else
                                Str += "F2 "
                            End If
                        Case 4265       'BCU-xx10/11 free Contact: 0: free Contact not stoermeldung //1: FreeConctact visu on Stoermeldung
                            If K5HWParas.ViewItemInfonumber(i).ProjectData = 0 Then
                                Str += "U0 "
                            Else
                                Str += "U1 "
                            End If
                        Case 3165
                            If K5HWParas.ViewItemInfonumber(i).ProjectData = 0 Then
                                Str += "H0 "
                            Else
                                Str += "H1 "
                            End If
                        Case 3166
                            Str += "Kx"
                            ' Any value above 0 appends Z0001. Only this item stores
                            ' Identification.HWConfigStr inside the loop; LoadContent also stores
                            ' the returned string.
                            If K5HWParas.ViewItemInfonumber(i).ProjectData > 0 Then '1 = Ethernet.
                                Str += "Z0001"
                            End If
                            Identification.HWConfigStr = Str
                    End Select

                End If
            End If

        Next

        Return Str

    End Function

    ''' <summary>
    ''' One file line for a slot: the device value when one was read, otherwise the project value.
    ''' Example: info number 4452 with Busdata 32768 and ProjectData 5 gives "4452;5".
    ''' </summary>
    Private Function GetContent(ByVal myList As clsListInfonumbers, ByVal ndx As Integer) As String
        Dim result As String = ""

        result = myList.ViewItemInfonumber(ndx).InfoNumber.ToString & ";"
        If myList.ViewItemInfonumber(ndx).Busdata <> 32768 Then
            result &= myList.ViewItemInfonumber(ndx).Busdata.ToString

        Else   'no Data from Device
            result &= myList.ViewItemInfonumber(ndx).ProjectData.ToString

        End If

        Return result

    End Function

    ''' <summary>
    ''' Writes the layout LoadContent reads. FileMode.Create replaces an existing file. On an error
    ''' the writer is closed, a message is shown and Err_uk is returned, and the file may be left
    ''' partly written.
    ''' </summary>
    Public Overrides Function SaveContent(ByVal Filename As String) As e_ErrorType
        Dim outFile As IO.FileStream
        Dim sw As IO.StreamWriter = Nothing

        Dim line As String

        Try
            outFile = New IO.FileStream(Filename, IO.FileMode.Create)
            sw = New IO.StreamWriter(outFile)


            sw.WriteLine("[Parameter]")
            If Not IsNothing(K5Paras) Then
                For i As Integer = 0 To K5Paras.ViewItemInfonumber.Length - 1
                    line = GetContent(K5Paras, i)
                    ' Free slots (info number 0) are left out. So are items with no device data,
                    ' no validity and a project value of 0. After a save and load an item may
                    ' therefore sit in another slot; lookups go by info number.
                    If K5Paras.ViewItemInfonumber(i).InfoNumber <> 0 AndAlso (K5Paras.ViewItemInfonumber(i).Busdata <> 32768 OrElse K5Paras.ViewItemInfonumber(i).DataValid OrElse K5Paras.ViewItemInfonumber(i).ProjectData <> 0) Then sw.WriteLine(line)

                Next

            End If

            sw.WriteLine("[HWParas]")
            If Not IsNothing(K5HWParas) Then
                For i As Integer = 0 To K5HWParas.ViewItemInfonumber.Length - 1
                    line = GetContent(K5HWParas, i)
                    If K5HWParas.ViewItemInfonumber(i).InfoNumber <> 0 AndAlso (K5HWParas.ViewItemInfonumber(i).Busdata <> 32768 OrElse K5HWParas.ViewItemInfonumber(i).DataValid OrElse K5HWParas.ViewItemInfonumber(i).ProjectData <> 0) Then sw.WriteLine(line)

                Next

            End If

            ' LoadContent needs [END] to bound the hardware section.
            sw.WriteLine("[END]")
            sw.Close()

        Catch ex As Exception
            If Not IsNothing(sw) Then
                sw.Close()

            End If
            MessageBox.Show("Error during savecontent " & ex.Message)
            Return e_ErrorType.Err_uk
        End Try

        Return e_ErrorType.OK

    End Function

    ''' <summary>
    ''' Only items with device data count. The first item whose Busdata differs from ProjectData
    ''' sets Ok False: Busdata 7 against ProjectData 5 is a difference, while Busdata 32768 is
    ''' skipped whatever the project says. Ok is never set back to True here.
    ''' </summary>
    Private Sub CompareMyContent(ByVal myList As clsListInfonumbers, ByRef Ok As Boolean)

        If Not IsNothing(myList) Then
            For i As Integer = 0 To myList.getanz - 1
                If myList.ViewItemInfonumber(i).Busdata <> 32768 Then
                    If Not myList.ViewItemInfonumber(i).Busdata = myList.ViewItemInfonumber(i).ProjectData Then
                        Ok = False
                        Exit Sub
                    End If

                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' True when device and project data agree in the nine lists compared here. Lists that are
    ''' Nothing pass, and checking stops at the first list with a difference.
    ''' </summary>
    Public Overrides Function CompareContent() As Boolean
        Dim Ok As Boolean = True

        CompareMyContent(K5Paras, Ok)

        If Ok Then
            CompareMyContent(K5HWParas, Ok)

        End If

        If Ok Then
            CompareMyContent(K5UserStat, Ok)

        End If

        If Ok Then
            CompareMyContent(K5Stat, Ok)

        End If

        If Ok Then
            CompareMyContent(K5History, Ok)

        End If
        If Ok Then
            CompareMyContent(K5PowerModulStat, Ok)

        End If

        If Ok Then
            CompareMyContent(K5Identdata, Ok)

        End If
        If Ok Then
            CompareMyContent(K5KundenName, Ok)

        End If
        If Ok Then
            CompareMyContent(K5PIN, Ok)

        End If
        Return Ok


    End Function

    ''' <summary>
    ''' Replaces aList (ByRef) with a new list of anz free slots. Info number 0 marks a slot
    ''' InitViewItem may take, and 32768 in Busdata, Userdata and Writedata means no value. anz 0
    ''' gives an empty array that AddViewItem grows, as the statistic lists need.
    ''' </summary>
    Public Sub Init_ListInfonumbers(ByRef aList As clsListInfonumbers, ByVal anz As UInt16, Optional ByVal LstTag As Listtag = 0)

        aList = New clsListInfonumbers
        ReDim aList.ViewItemInfonumber(anz - 1)
        aList.tag = LstTag
        For i As Integer = 0 To anz - 1
            aList.ViewItemInfonumber(i) = New clsViewItemInfonumber
            aList.ViewItemInfonumber(i).Busdata = 32768
            aList.ViewItemInfonumber(i).Userdata = 32768
            aList.ViewItemInfonumber(i).Offset = 0.0
            aList.ViewItemInfonumber(i).Gain = 1.0
            aList.ViewItemInfonumber(i).DataValid = False
            aList.ViewItemInfonumber(i).DataType = 0
            aList.ViewItemInfonumber(i).InfoNumber = 0
            aList.ViewItemInfonumber(i).Writedata = 32768
            aList.ViewItemInfonumber(i).Minlimit = 0.0
            aList.ViewItemInfonumber(i).Maxlimit = 65535.0
            aList.ViewItemInfonumber(i).VisuPara1 = 4
            aList.ViewItemInfonumber(i).VisuPara2 = 0

        Next

    End Sub

    ''' <summary>
    ''' True only when all ten history records are valid; the check stops at the first invalid one.
    ''' </summary>
    Public Function GetK9_Hist_Stream_Status() As Boolean
        Dim result As Boolean = True

        For i As UInt16 = 0 To K9_Hist_Stream.Length - 1

            result = result And K9_Hist_Stream(i).valid
            If Not result Then Exit For

        Next
        Return result

    End Function

    ''' <summary>
    ''' Sets up the lists that do not depend on the window: extreme values and time counters with
    ''' two items each, and the ident data that CheckIdentdata reads.
    ''' </summary>
    Public Sub New()
        K1Data = New clsK1Data
        ' Entry 0 tells the window whether a K1 answer came (1) since it asked.
        LogData.K1Data.Add(0)
        ' Extreme temperatures (raw words, shown through clc_temp) and operating hours (low,
        ' high word), device-wide and since the user's reset, as the window's text lists name them.
        Init_ListInfonumbers(K5MaxValue, 2)
        Init_ListInfonumbers(K5UserMaxValue, 2)
        Init_ListInfonumbers(K5TimeCnt, 2)
        Init_ListInfonumbers(K5UserTimeCnt, 2)
        For i As Integer = 0 To 1
            ' Pairs of consecutive info numbers, such as 3458 and 3459 for the device time
            ' counter, with data type 2 and VisuPara1 5 as the stream-built lists use.
            K5MaxValue.InitViewItem(i, CUShort(4390 + i), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            K5UserMaxValue.InitViewItem(i, CUShort(4393 + i), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            K5TimeCnt.InitViewItem(i, CUShort(3458 + i), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            K5UserTimeCnt.InitViewItem(i, CUShort(3758 + i), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
        Next
        K5Identdata = New clsListInfonumbers
        ' Nine items: 4009 (year and week), 4010 and 4011 (serial number words), 537 to 541
        ' (firmware text) and 3167. These are the values CheckIdentdata compares with
        ' Identification.
        Init_ListInfonumbers(K5Identdata, 9, Listtag.Idendata)
        K5Identdata.InitViewItem(0, 4009, 2, 1.0, 0.0, 0.0, 65535.0, 4, 0)
        K5Identdata.InitViewItem(1, 4010, 2, 1.0, 0.0, 0.0, 65535.0, 4, 0)
        K5Identdata.InitViewItem(2, 4011, 2, 1.0, 0.0, 0.0, 65535.0, 4, 0)
        For i As Byte = 0 To 4
            K5Identdata.InitViewItem(i + 3, 537 + i, 2, 1.0, 0.0, 0.0, 65535.0, 4, 0)
        Next

        K5Identdata.InitViewItem(8, 3167, 2, 1.0, 0.0, 0.0, 65535.0, 4, 0)
        ' Created once; later reads and resets clear the records in place.
        For i As Byte = 0 To K9_Hist_Stream.Length - 1
            If IsNothing(K9_Hist_Stream(i)) Then K9_Hist_Stream(i) = New clsK9_Hist_Stream
        Next


    End Sub

    ''' <summary>
    ''' Starts a read of every info number in aList. All items are marked invalid first, so
    ''' TransferReady waits for this read's answers, which arrive through ReadInfoNumbers_ID_Result
    ''' with aID. True means only that the request went out. On an exception Errorstr, if not empty,
    ''' is shown and False is returned.
    ''' </summary>
    Private Function StartReadInfoNrList(ByRef aList As clsListInfonumbers, ByRef aID As Integer, ByRef Errorstr As String) As Boolean
        Try
            Dim ReadFrames(aList.ViewItemInfonumber.Length - 1) As clsInfoNumberContent

            For i As Integer = 0 To ReadFrames.Length - 1

                ReadFrames(i) = New clsInfoNumberContent
                ReadFrames(i).Content = 32768
                ReadFrames(i).Result = e_ErrorType.Err_uk
                ReadFrames(i).InfoNumber = aList.ViewItemInfonumber(i).InfoNumber
                aList.ViewItemInfonumber(i).DataValid = False
            Next
            myDataInterface.ReadInfoNumbers_ID(Me, aID, ReadFrames)
        Catch ex As Exception
            If Errorstr <> "" Then
                MessageBox.Show(Errorstr)
            End If
            Return False

        End Try
        Return True 'only start read 

    End Function

    ''' <summary>
    ''' True when the device's ident data match Identification: serial number, year, week, hardware
    ''' variant and firmware string must all agree. ReadInfoNumbers_ID_Result uses this before
    ''' sending a write.
    ''' </summary>
    Public Function CheckIdentdata() As Boolean
        Dim HWVarSer As Boolean
        Dim SerialNr, HWvar As UInt32
        Dim s1, s2 As String
        Dim Jahr, KW As Byte

        ' Serial number from two words, 4011 high: 4011 = 1 and 4010 = 2 give 65538.
        SerialNr = K5Identdata.GetValue(4011) << 16
        SerialNr = SerialNr Or K5Identdata.GetValue(4010)

        ' 4009 holds the year in the high byte and the week in the low byte, so &H0F0A gives year
        ' 15, week 10. No value (32768) gives year 12, week 1, and out-of-range parts fall back to
        ' the same values.
        If K5Identdata.GetValue(4009) = 32768 Then
            Jahr = 12
            KW = 1
        Else
            KW = K5Identdata.GetValue(4009) Mod 256
            Jahr = K5Identdata.GetValue(4009) \ 256

            If Jahr = 0 Or Jahr > 99 Then Jahr = 12
            If KW < 1 Or KW > 52 Then KW = 1
        End If

        HWVarSer = (Identification.SerialNr = SerialNr) And (Identification.Jahr = Jahr) And (Identification.KW = KW)

        s1 = ""
        ' Five words of two characters each, high byte first, give the 10-character firmware
        ' string.
        For i As Integer = 537 To 541

            s1 &= ChrW(K5Identdata.GetValue(CUShort(i)) \ 256) & ChrW(K5Identdata.GetValue(CUShort(i)) Mod 256)

        Next

        HWvar = CType(K5Identdata.GetValue(3167), UInt32)

        ' Above 100 only the last two decimal digits count: 140 gives 40, so s2 is the high-byte
        ' character of word 540 followed by "4" and "0".
        If HWvar > 100 Then HWvar = HWvar Mod 100

        s2 = ChrW(K5Identdata.GetValue(540) \ 256)

        s2 &= (HWvar \ 10).ToString() & (HWvar Mod 10).ToString

        HWVarSer = HWVarSer And (Identification.HWVariante = s2) And (Identification.FWString = s1)

        Return HWVarSer

    End Function




    ''' <summary>
    ''' Decodes the ten name words into KdName, high byte first, from Userdata. Any invalid word
    ''' gives "??". Bytes from &amp;H15 to &amp;H7F become characters; other bytes become their
    ''' decimal value between spaces, so &amp;H0A41 gives " 10 A". A zero byte appends a NUL
    ''' character and ends the name. Errors show a message and return what was built so far.
    ''' </summary>
    Public Function GetKdName() As String
        Dim Temp As Byte
        Dim sTemp As String
        Dim Ok As Boolean

        KdName = ""
        Try


            Ok = True

            For i As Integer = 0 To K5KundenName.ViewItemInfonumber.Length - 1

                If Not K5KundenName.ViewItemInfonumber(i).DataValid Then

                    Ok = False
                    Exit For

                End If
            Next

            If Ok Then

                For i As Integer = 0 To K5KundenName.ViewItemInfonumber.Length - 1

                    If K5KundenName.ViewItemInfonumber(i).DataValid Then
                        Temp = K5KundenName.ViewItemInfonumber(i).Userdata \ 256

                        If Temp <= &H14 Or Temp > &H7F Then
                            If Temp = 0 Then
                                KdName &= ChrW(Temp)
                                Exit For
                            End If

                            sTemp = " " & Temp.ToString & " "
                        Else
                            sTemp = ChrW(Temp)
                        End If

                        Temp = K5KundenName.ViewItemInfonumber(i).Userdata Mod 256
                        If Temp <= &H14 Or Temp > &H7F Then
                            If Temp = 0 Then
                                KdName &= ChrW(Temp)
                                Exit For
                            End If
                            sTemp &= " " & Temp.ToString & " "
                        Else
                            sTemp &= ChrW(Temp)

                        End If

                        KdName &= sTemp

                    Else


                    End If

                Next

            Else
                KdName = "??"

            End If
        Catch
            MessageBox.Show("Fehler in GetKdName")
        End Try
        Return KdName
    End Function


    ''' <summary>
    ''' The answer sets ReadingReady through TransferReady in ReadInfoNumbers_ID_Result. A failed
    ''' start sets Abort with a message.
    ''' </summary>
    Public Function StartReadParas() As Boolean
        Dim ret As Boolean
        ret = StartReadInfoNrList(K5Paras, ID_K5_Paras, "")

        If ret Then
            StateParaRW = eStatePara.Reading

        Else
            StateParaRW = eStatePara.Abort
            MessageStateParaRW = "Error in StartReadParas"

        End If


        Return ret
    End Function

    ''' <summary>
    ''' Starts a parameter write without sending values. It sets the needs (programming mode on,
    ''' level 10) and reads the ident data. The actual write happens in SetProgrammingModeResult
    ''' once identity and access are confirmed, and it covers every item whose Writedata differs
    ''' from Busdata.
    ''' </summary>
    Public Function StartWriteParas() As Boolean
        Dim ret As Boolean

        Need_ProgMode_ON = True
        Need_Accesslevel = 10
        ret = StartReadInfoNrList(K5Identdata, ID_K5_Identdata, "")

        If ret Then
            StateParaRW = eStatePara.Writing

        Else
            StateParaRW = eStatePara.Abort
            MessageStateParaRW = "Error reading Ident-data"

        End If

    End Function

    ''' <summary>
    ''' Puts the new PIN into Writedata of the single PIN item, then runs the same chain as
    ''' StartWriteParas, tracked in StatePINRW.
    ''' </summary>
    Public Function StartWritePIN(ByRef iPIN As UInt16) As Boolean
        Dim ret As Boolean
        K5PIN.ViewItemInfonumber(0).Writedata = iPIN

        K5PIN.ViewItemInfonumber(0).DataValid = False
        Need_ProgMode_ON = True
        Need_Accesslevel = 10
        ret = StartReadInfoNrList(K5Identdata, ID_K5_Identdata, "")


        If ret Then
            StatePINRW = eStatePara.Writing

        Else
            StatePINRW = eStatePara.Abort
            MessageStatePINRW = "Error reading Ident-data"

        End If

    End Function

    ''' <summary>
    ''' Same as StartReadParas, for the hardware parameters.
    ''' </summary>
    Public Function StartReadHWParas() As Boolean
        Dim ret As Boolean
        ret = StartReadInfoNrList(K5HWParas, ID_K5_HWParas, "")

        If ret Then
            StateHWParaRW = eStatePara.Reading

        Else
            StateHWParaRW = eStatePara.Abort
            MessageStateHWParaRW = "Error in StartReadHWParas"

        End If


        Return ret
    End Function

    ''' <summary>
    ''' Full user-statistics read. It also starts the extreme-value and time-counter reads, whose
    ''' answers arrive separately. Without a finished counter stream it streams 13 first and lets
    ''' the stream handler continue; otherwise it reads the counter list at once. After the
    ''' counters, ReadInfoNumbers_ID_Result starts the stream-3 bitmap read, and the user statistic
    ''' list follows.
    ''' </summary>
    Public Function StartReadCompleteUserStat() As Boolean
        Dim ret As Boolean = False

        StartReadInfoNrList(K5UserMaxValue, ID_K5_UserMaxValue, "")
        StartReadInfoNrList(K5UserTimeCnt, ID_K5_UserTimeCnt, "")

        ' StateUserStatRW goes back to None here, clearing the result of an earlier reset.
        StateUserStatRW = eStatePara.None
        If CustomCounter_stream_ready Then
            For i As Integer = 0 To K5UserStat.getanz - 1

                K5UserStat.ViewItemInfonumber(i).DataValid = False

            Next
            ret = StartReadUserCounter()

        Else
            ret = StartStreamCounter(13)
        End If

        ' The state tells the callbacks which step is running; a failed start leaves None.
        If ret Then
            If CustomCounter_stream_ready Then
                StateStatCompleteUserStat = eStateStat.ReadingCounter
            Else
                StateStatCompleteUserStat = eStateStat.StreamingCounter

            End If
        Else
            StateStatCompleteUserStat = eStateStat.None

        End If

        Return ret
    End Function

    ''' <summary>
    ''' The same sequence for stream 12, K5StatCounter and K5Stat, tracked in
    ''' StateStatCompleteRalravioStat.
    ''' </summary>
    Public Function StartReadCompleteRalravioStat() As Boolean
        Dim ret As Boolean = False

        StartReadInfoNrList(K5MaxValue, ID_K5_MaxValue, "")
        StartReadInfoNrList(K5TimeCnt, ID_K5_TimeCnt, "")

        ' Same decision as in StartReadCompleteUserStat, for the device lists and stream 12.
        If Counter_stream_ready Then
            For i As Integer = 0 To K5Stat.getanz - 1

                K5Stat.ViewItemInfonumber(i).DataValid = False

            Next
            ret = StartReadStatCounter()

        Else
            ret = StartStreamCounter(12)

        End If


        If ret Then
            If Counter_stream_ready Then
                StateStatCompleteRalravioStat = eStateStat.ReadingCounter
            Else
                StateStatCompleteRalravioStat = eStateStat.StreamingCounter

            End If
        Else
            StateStatCompleteRalravioStat = eStateStat.None

        End If


        Return ret
    End Function

    ''' <summary>
    ''' Requests stream 3 and empties K5UserStat, so the set bits of the coming packets rebuild it;
    ''' the flag routes those packets to the user list.
    ''' </summary>
    Public Function StartReadUserStat() As Boolean
        Dim ret As Boolean = CBool(myDataInterface.ReadK9_1(Me, 3, 0, 20, 32))

        K5UserStat.ClearViewItems()
        CustomStat_stream = True
        Return ret
    End Function


    Public Function StartReadUserCounter() As Boolean
        Dim ret As Boolean

        ' Shows the given message if the request throws.
        ret = StartReadInfoNrList(K5UserCounter, ID_K5_UserCounter, "Error in StartReadUserCounter")

        Return ret
    End Function

    ''' <summary>Resets the overall statistics: same chain as the user statistics, service command 2899.</summary>
    Public Function StartResetStat() As Boolean
        ' A reset runs with programming mode off, so GetModeResult hands over to
        ' SetProgrammingModeResult, which sends the reset service command instead of writing
        ' lists. Level 10 still needs the PIN login when the device reports less.
        Need_ProgMode_ON = False
        Need_Accesslevel = 10

        myDataInterface.GetMode(Me)
        StateStatRW = eStatePara.Writing

    End Function

    ''' <summary>
    ''' START_K1 (and the window's PROCESSVALUES request, the same number) becomes the K1 data
    ''' exchange while online; the answer arrives in DataExchangeResult.
    ''' </summary>
    Public Overrides Sub SendMessage2Device(ByVal hndle As Integer, ByVal wMessage As Integer, ByVal wPara As Integer, ByVal lPara As Integer, Optional ByVal sPara As String = Nothing)
        ' START_K1 becomes a data exchange carrying the low bytes of wPara and lPara. Offline or
        ' without an interface it is dropped. Every other message goes to the base class.
        If wMessage = e_MessageId.START_K1 Then
            If Identification.BeOnline AndAlso Not IsNothing(myDataInterface) Then
                myDataInterface.DataExchangeRequest(Me, MyComands.kANSTEUERN_PARAMETER, New Byte() {CByte(wPara And &HFF), CByte(lPara And &HFF)})
            End If
            Exit Sub
        End If
        MyBase.SendMessage2Device(hndle, wMessage, wPara, lPara, sPara)
    End Sub

    ''' <summary>
    ''' User-statistics reset; same chain as StartResetStat, with service command 2898.
    ''' </summary>
    Public Function StartResetUserStat() As Boolean
        Need_ProgMode_ON = False
        Need_Accesslevel = 10

        myDataInterface.GetMode(Me)
        StateUserStatRW = eStatePara.Writing

    End Function


    ''' <summary>
    ''' Restarts a counter stream and clears its ready flag. For &amp;H10 both streams are started,
    ''' because And evaluates both calls even if the first fails.
    ''' </summary>
    Public Function StartStreamCounter(ByVal StreamID As UInt16) As Boolean
        Dim ret As Boolean

        ' IC40: &H10 releases both counter lists, the device's (12) and the user's (13).
        If StreamID = &H10 Then Return StartStreamCounter(12) And StartStreamCounter(13)

        ' The handler expects 4-byte packets of two info numbers and takes offset 96 as the last
        ' packet of 100 bytes.
        ret = CBool(myDataInterface.ReadK9_1(Me, StreamID, 0, 4, 100))

        ' The flag is cleared even if the request failed, so the next full read streams again.
        If StreamID = 12 Then Counter_stream_ready = False
        If StreamID = 13 Then CustomCounter_stream_ready = False

        Return ret

    End Function

    ''' <summary>
    ''' Device counterpart of StartReadUserStat: stream 3 into K5Stat.
    ''' </summary>
    Public Function StartReadStat() As Boolean
        Dim ret As Boolean = CBool(myDataInterface.ReadK9_1(Me, ID_K5_Stat, 0, 20, 32))

        K5Stat.ClearViewItems()
        Stat_stream = True
        Return ret
    End Function

    ''' <summary>
    ''' Reads the counter info numbers collected from stream 12.
    ''' </summary>
    Public Function StartReadStatCounter() As Boolean
        Dim ret As Boolean

        ret = StartReadInfoNrList(K5StatCounter, ID_K5_StatCounter, "Error in StartReadStatCounter")

        Return ret
    End Function


    ''' <summary>
    ''' Reads the history info numbers and, if that request went out, streams the ten records. Only
    ''' the stream handler sets ReadingReady, once all records are valid; the info-number answer is
    ''' just stored.
    ''' </summary>
    Public Function StartReadHistory() As Boolean
        Dim ret As Boolean

        ret = StartReadInfoNrList(K5History, ID_K5_History, "Error in StartReadHistory")

        If ret Then
            ret = StartStreamHistory()
            If ret Then StateHistRW = eStatePara.Reading
        End If

        If Not ret Then
            StateHistRW = eStatePara.Abort
            MessageStateHistRW = "Error in StartReadHistory"
        End If


        Return ret
    End Function

    Public Function StartStreamHistory() As Boolean
        Dim ret As Boolean

        ' Same as clear() on each record: all fields 0 and valid False, so
        ' GetK9_Hist_Stream_Status waits for this stream.
        For i As UInt16 = 0 To 9

            K9_Hist_Stream(i).Input = 0
            K9_Hist_Stream(i).Diag = 0
            K9_Hist_Stream(i).uError = 0
            K9_Hist_Stream(i).Std = 0
            K9_Hist_Stream(i).ECode_L = 0
            K9_Hist_Stream(i).ECode_s = 0
            K9_Hist_Stream(i).uStep = 0
            K9_Hist_Stream(i).valid = False


        Next

        ' Stream 4 in 20-byte records, 200 bytes for the ten records.
        ret = CBool(myDataInterface.ReadK9_1(Me, ID_K5_History, 0, 20, 200))

        Return ret

    End Function

    ''' <summary>
    ''' History reset; same chain as StartResetStat, with service command 2925, whose success also
    ''' clears the records.
    ''' </summary>
    Public Function StartResetHistory() As Boolean
        Need_ProgMode_ON = False
        Need_Accesslevel = 10

        myDataInterface.GetMode(Me)
        StateHistRW = eStatePara.Writing

    End Function


    ''' <summary>
    ''' True when every item is valid; an empty list gives False. For a read (bWrite False) a valid
    ''' last item is enough. Items valid, invalid, valid give True for a read and False for a write,
    ''' so a read finishes even if some items stayed invalid.
    ''' </summary>
    Public Function TransferReady(ByRef ListInfonumbers As clsListInfonumbers, ByVal bWrite As Boolean) As Boolean
        Dim Ok As Boolean = True

        If ListInfonumbers.ViewItemInfonumber.Length = 0 Then Return False  'Empty List


        For i As Integer = 0 To ListInfonumbers.ViewItemInfonumber.Length - 1
            Ok = ListInfonumbers.ViewItemInfonumber(i).DataValid
            If Not Ok Then Exit For

        Next

        If Not Ok And Not bWrite Then
            Ok = ListInfonumbers.ViewItemInfonumber(ListInfonumbers.ViewItemInfonumber.Length - 1).DataValid

        End If
        Return Ok


    End Function

    ''' <summary>
    ''' Makes loaded file values look like device answers. Each item's ProjectData goes through
    ''' SetInfoNumberToList into Busdata and Userdata, and the item becomes valid, so code reading
    ''' Busdata or Userdata sees the file values. Returns True.
    ''' </summary>
    Public Function ConvertLoadedData(ByVal aList As clsListInfonumbers) As Boolean
        'copy loaded data to Busdata via Infonumbers
        Dim ndx As Integer = 0
        Dim InfoContents(aList.getanz - 1) As clsInfoNumberContent

        For ndx = 0 To InfoContents.Length - 1
            InfoContents(ndx) = New clsInfoNumberContent

        Next

        For ndx = 0 To InfoContents.Length - 1
            InfoContents(ndx).InfoNumber = aList.ViewItemInfonumber(ndx).InfoNumber
            InfoContents(ndx).Content = aList.ViewItemInfonumber(ndx).ProjectData

        Next


        SetInfoNumberToList(aList, InfoContents)

        Return True
    End Function
    ''' <summary>
    ''' For each list item, the first content with the same info number sets Busdata, then Userdata
    ''' (converted value * Gain + Offset), then DataValid. Items without a match keep their data.
    ''' Data type 2 with gain 0.1 and content 2731 gives 273.1; data type 3 with gain 1 and content
    ''' 65526 gives -10. Returns False only when an argument is Nothing.
    ''' </summary>
    Private Function SetInfoNumberToList(ByVal aList As clsListInfonumbers, ByVal InfoNumberContents() As clsInfoNumberContent) As Boolean
        Dim ndx As Integer
        Dim ConvertedData As Integer

        If IsNothing(aList) Then Return False
        If IsNothing(InfoNumberContents) Then Return False
        Try
            For i As Integer = 0 To aList.ViewItemInfonumber.Length - 1
                For ndx = 0 To InfoNumberContents.Length - 1

                    If aList.ViewItemInfonumber(i).InfoNumber = InfoNumberContents(ndx).InfoNumber Then
                        aList.ViewItemInfonumber(i).Busdata = InfoNumberContents(ndx).Content
                        With aList.ViewItemInfonumber(i)
                            ConvertedData = aList.ConvertDataType(.Busdata, .DataType)


                            .Userdata = ConvertedData * .Gain + .Offset

                            .DataValid = True
                        End With

                        Exit For
                    End If


                Next

            Next

        Catch
            MessageBox.Show("SetInfoNumberToList: " & InfoNumberContents(ndx).InfoNumber.ToString)
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Keeps the status of the last answer in ServiceResult.
    ''' </summary>
    Public Overrides Sub RX(ByVal Result As e_ErrorType, ByVal Data() As Byte)

        If Result = e_ErrorType.OK Then
            ServiceResultData = Data.Clone
        End If

        ServiceResult = Result

    End Sub


    ''' <summary>
    ''' IC40 K1 answer (data exchange, START_K1). Byte layout of Data():
    '''   0      not decoded (as in every K1 answer)
    '''   1      StatusGeraet (device state; 2 = manual mode, &amp;HF0 shown as entry 12)
    '''   2      StatusBetrieb (operating state; &amp;H50 calibrating, &amp;H51 zero point)
    '''   3      StatusKalibration
    '''   4      Handbetriebsschritt (0 off, 2 manual positioning, 3 input simulation)
    '''   5      WCodeShort (warning; &amp;HED..&amp;HEF maintenance)
    '''   6      FCodeShort (fault)
    '''   7      binEingangssignal (bit 0 DI1, bit 1 DI2, bit 5 / bit 6 / bit 7 as the window shows)
    '''   8      binAusgangssignal (bit 0 relay 1, bit 1 relay 2; a set bit is "off")
    '''   9, 10  analogEingang, 0.1 mA, high byte first
    '''   11, 12 xIST, actual position, 0.01 %, signed, high byte first
    '''   13, 14 xSOLL, set position, 0.01 %, signed, high byte first
    '''   15, 16 Temperature, whole °C, signed, high byte first (shown through clc_temp)
    '''   17     StatusCom (access check of the write chains, as BCU: 0, &amp;H81/&amp;H51 serial, &amp;H82 USB)
    ''' LogData.K1Data gets 1 (answer acknowledged) followed by bytes 1..8 and the four words.
    ''' </summary>
    Public Overrides Sub DataExchangeResult(ByVal Result As e_ErrorType, ByVal Data() As Byte)
        Dim Ok As Boolean
        ' Cleared first, so a failed or too short answer (under 18 bytes, since byte 17 is read)
        ' leaves K1Data unchanged but marked invalid.
        K1Data.DataValid = False

        If Result <> e_ErrorType.OK Then
            Exit Sub
        End If
        If Data.Length < 18 Then
            Exit Sub
        End If

        K1Data.StatusGeraet = Data(1)
        K1Data.StatusBetrieb = Data(2)
        K1Data.StatusKalibration = Data(3)
        K1Data.Handbetriebsschritt = Data(4)
        K1Data.WCodeShort = Data(5)
        K1Data.FCodeShort = Data(6)
        K1Data.binEingangssignal = Data(7)
        K1Data.binAusgangssignal = Data(8)
        K1Data.analogEingang = CUShort(Data(9) * 256 + Data(10))
        K1Data.xIST = CShort((Data(11) * 256 + Data(12)) - If(Data(11) >= 128, 65536, 0))
        K1Data.xSOLL = CShort((Data(13) * 256 + Data(14)) - If(Data(13) >= 128, 65536, 0))
        K1Data.Temperature = clc_temp(Data(15), Data(16))
        K1Data.StatusCom = Data(17)

        ' Replaced as a whole; entry 0 = 1 tells the window that an answer arrived.
        LogData.K1Data = New List(Of Integer) From {1, Data(1), Data(2), Data(3), Data(4), Data(5), Data(6), Data(7), Data(8),
                                                    K1Data.analogEingang, K1Data.xIST, K1Data.xSOLL, CInt(K1Data.Temperature)}
        LogData.DataValid = True


        ' While a name, parameter or PIN write waits, this answer is the access check and K1Data
        ' stays marked invalid. Access is allowed for StatusCom 0 on any interface, &H81 or &H51
        ' on interface type 0, and &H82 on type 1. For example, &H82 on type 0 aborts every
        ' waiting write with the same message, while an allowed answer goes on with GetMode.
        If StateKdNameRW = eStatePara.Writing Or StateParaRW = eStatePara.Writing Or StatePINRW = eStatePara.Writing Then
            Ok = False
            Ok = K1Data.StatusCom = 0

            Ok = Ok Or ((myDataInterface.GetInterfaceType = 0) And (K1Data.StatusCom = &H81))      'RS232
            Ok = Ok Or ((myDataInterface.GetInterfaceType = 0) And (K1Data.StatusCom = &H51))      'RS232
            Ok = Ok Or ((myDataInterface.GetInterfaceType = 1) And (K1Data.StatusCom = &H82))      'USB

            If Ok Then
                myDataInterface.GetMode(Me)

            Else

                If StateParaRW = eStatePara.Writing Then
                    StateParaRW = eStatePara.Abort
                    MessageStateParaRW = "COM-Access to Device denied!"
                End If

                If StatePINRW = eStatePara.Writing Then
                    StatePINRW = eStatePara.Abort
                    MessageStatePINRW = "COM-Access to Device denied!"
                End If

                If StateKdNameRW = eStatePara.Writing Then
                    StateKdNameRW = eStatePara.Abort
                    MessageStateKdNameRW = "COM-Access to Device denied!"
                End If

            End If

        Else
            K1Data.DataValid = True

        End If

    End Sub

    ''' <summary>
    ''' Acts only on Data &amp;H81; other answers leave every state as it is. ProgMode_ON is taken
    ''' from the requested mode. With the mode off, it either sends one pending reset command (user
    ''' statistics first, then history, then statistics) or marks finished writes ready. With the
    ''' mode on, it writes the customer name, the PIN or the parameters, one chain per call.
    ''' </summary>
    Public Overrides Sub SetProgrammingModeResult(ByVal Result As e_ErrorType, ByVal Data As Byte)
        Dim AnzDiff As Integer
        Dim nDiff As Integer
        Dim DiffList() As clsInfoNumberContent


        If Data = &H81 Then
            ProgMode_ON = Need_ProgMode_ON
            If Not ProgMode_ON Then
                If StateUserStatRW = eStatePara.Writing Then
                    myDataInterface.ServiceK8Request(Me, 0, 2898, 0, 0)
                    Exit Sub
                End If

                If StateHistRW = eStatePara.Writing Then
                    myDataInterface.ServiceK8Request(Me, 0, 2925, 0, 0)
                    Exit Sub
                End If

                If StateStatRW = eStatePara.Writing Then
                    myDataInterface.ServiceK8Request(Me, 0, 2899, 0, 0)
                    Exit Sub
                End If

                If StateParaRW = eStatePara.Writing Then
                    StateParaRW = eStatePara.WritingReady
                End If

                If StatePINRW = eStatePara.Writing Then
                    StatePINRW = eStatePara.WritingReady

                End If

                If StateKdNameRW = eStatePara.Writing Then
                    StateKdNameRW = eStatePara.WritingReady

                End If


            Else
                ' Over USB a write first goes to EthernetRequest and waits. Once it is Ethernet_OK
                ' it returns to Writing and is sent in this same call.
                If InterfaceTyp = 1 Then    'USB
                    If StatePINRW = eStatePara.Writing Or StateParaRW = eStatePara.Writing Then
                        If StatePINRW = eStatePara.Writing Then StatePINRW = eStatePara.EthernetRequest
                        If StateParaRW = eStatePara.Writing Then StateParaRW = eStatePara.EthernetRequest
                    End If
                    If StatePINRW = eStatePara.Ethernet_OK Or StateParaRW = eStatePara.Ethernet_OK Then
                        If StatePINRW = eStatePara.Ethernet_OK Then StatePINRW = eStatePara.Writing
                        If StateParaRW = eStatePara.Ethernet_OK Then StateParaRW = eStatePara.Writing

                    End If
                End If

                ' Two passes: the first counts the items whose Writedata differs from Busdata, the
                ' second fills DiffList with them and marks them invalid until the write answer
                ' refills them. If nothing changed, programming mode is left at once.
                If StateKdNameRW = eStatePara.Writing Then
                    For i As Integer = 0 To K5KundenName.ViewItemInfonumber.Length - 1
                        If K5KundenName.ViewItemInfonumber(i).Busdata <> K5KundenName.ViewItemInfonumber(i).Writedata Then
                            AnzDiff += 1

                        End If
                    Next

                    ReDim DiffList(AnzDiff - 1)
                    AnzDiff = 0

                    For i As Integer = 0 To K5KundenName.ViewItemInfonumber.Length - 1
                        If K5KundenName.ViewItemInfonumber(i).Busdata <> K5KundenName.ViewItemInfonumber(i).Writedata Then
                            DiffList(AnzDiff) = New clsInfoNumberContent
                            DiffList(AnzDiff).Content = K5KundenName.ViewItemInfonumber(i).Writedata
                            DiffList(AnzDiff).Result = e_ErrorType.Err_uk
                            DiffList(AnzDiff).InfoNumber = K5KundenName.ViewItemInfonumber(i).InfoNumber
                            K5KundenName.ViewItemInfonumber(i).DataValid = False
                            AnzDiff += 1

                        End If
                    Next
                    If DiffList.Length > 0 Then
                        myDataInterface.WriteInfoNumbers_ID(Me, ID_K5_KundenName, DiffList)
                    Else
                        Need_ProgMode_ON = False
                        myDataInterface.SetProgrammingMode(Me, Need_ProgMode_ON)

                    End If

                    Exit Sub
                End If

                If StatePINRW = eStatePara.Writing Then
                    For i As Integer = 0 To K5PIN.ViewItemInfonumber.Length - 1
                        If K5PIN.ViewItemInfonumber(i).Busdata <> K5PIN.ViewItemInfonumber(i).Writedata Then
                            AnzDiff += 1

                        End If
                    Next

                    ReDim DiffList(AnzDiff - 1)
                    AnzDiff = 0

                    For i As Integer = 0 To K5PIN.ViewItemInfonumber.Length - 1
                        If K5PIN.ViewItemInfonumber(i).Busdata <> K5PIN.ViewItemInfonumber(i).Writedata Then
                            DiffList(AnzDiff) = New clsInfoNumberContent
                            DiffList(AnzDiff).Content = K5PIN.ViewItemInfonumber(i).Writedata
                            DiffList(AnzDiff).Result = e_ErrorType.Err_uk
                            DiffList(AnzDiff).InfoNumber = K5PIN.ViewItemInfonumber(i).InfoNumber
                            K5PIN.ViewItemInfonumber(i).DataValid = False
                            AnzDiff += 1

                        End If
                    Next
                    If DiffList.Length > 0 Then
                        myDataInterface.WriteInfoNumbers_ID(Me, ID_K5_PIN, DiffList)
                    Else
                        Need_ProgMode_ON = False
                        myDataInterface.SetProgrammingMode(Me, Need_ProgMode_ON)

                    End If

                    Exit Sub
                End If

                ' Example: Busdata {5, 7, 9} and Writedata {5, 8, 9} give one entry, the second
                ' info number with content 8.
                If StateParaRW = eStatePara.Writing Then

                    For i As Integer = 0 To K5Paras.ViewItemInfonumber.Length - 1
                        If K5Paras.ViewItemInfonumber(i).Busdata <> K5Paras.ViewItemInfonumber(i).Writedata Then
                            AnzDiff += 1

                        End If
                    Next

                    ReDim DiffList(AnzDiff - 1)
                    AnzDiff = 0

                    For i As Integer = 0 To K5Paras.ViewItemInfonumber.Length - 1
                        If K5Paras.ViewItemInfonumber(i).Busdata <> K5Paras.ViewItemInfonumber(i).Writedata Then
                            DiffList(AnzDiff) = New clsInfoNumberContent
                            DiffList(AnzDiff).Content = K5Paras.ViewItemInfonumber(i).Writedata
                            DiffList(AnzDiff).Result = e_ErrorType.Err_uk
                            DiffList(AnzDiff).InfoNumber = K5Paras.ViewItemInfonumber(i).InfoNumber
                            K5Paras.ViewItemInfonumber(i).DataValid = False

                            AnzDiff += 1

                        End If
                    Next

                    myDataInterface.WriteInfoNumbers_ID(Me, ID_K5_Paras, DiffList)


                End If


            End If
        Else    'PW not right

        End If

    End Sub

    ''' <summary>
    ''' Access-check step of every write and reset chain. Below Need_Accesslevel, the first
    ''' answer triggers a login with DevicePin. A second insufficient answer sets bWrongPin,
    ''' resets the counter and copies Busdata back into Writedata for pending writes, which
    ''' drops the edits; the refused PIN ends the chain (no pending write or reset stays
    ''' Writing). After the login GetMode re-checks the level.
    ''' </summary>
    Public Overrides Sub GetModeResult(ByVal Result As e_ErrorType, ByVal Progmode As Boolean, ByVal AccessLevel As Byte, ByVal Testmode As Byte, ByVal Timeout As Byte)
        ProgMode_ON = Progmode
        Device_AccessLevel = AccessLevel
        ' Example with Need_Accesslevel 10 and a device at 0: the first answer sends RequestMode
        ' with DevicePin and asks GetMode again. If the level is still below 10, the chain gives
        ' up.
        If Device_AccessLevel < Need_Accesslevel Then
            AnzSetPin += 1
            If (AnzSetPin < 2) Then
                myDataInterface.RequestMode(Me, Me.Need_Accesslevel, 0, DevicePin)

            Else
                bWrongPin = True
                AnzSetPin = 0
                If StateKdNameRW = eStatePara.Writing Then
                    StateKdNameRW = eStatePara.None
                    For i As Integer = 0 To K5KundenName.ViewItemInfonumber.Length - 1
                        If K5KundenName.ViewItemInfonumber(i).Busdata <> K5KundenName.ViewItemInfonumber(i).Writedata Then
                            K5KundenName.ViewItemInfonumber(i).Writedata = K5KundenName.ViewItemInfonumber(i).Busdata
                            K5KundenName.ViewItemInfonumber(i).DataValid = True
                        End If
                    Next
                End If
                If StatePINRW = eStatePara.Writing Then
                    StatePINRW = eStatePara.None
                    For i As Integer = 0 To K5PIN.ViewItemInfonumber.Length - 1
                        If K5PIN.ViewItemInfonumber(i).Busdata <> K5PIN.ViewItemInfonumber(i).Writedata Then
                            K5PIN.ViewItemInfonumber(i).Writedata = K5PIN.ViewItemInfonumber(i).Busdata
                            K5PIN.ViewItemInfonumber(i).DataValid = True
                        End If
                    Next
                End If
                If StateParaRW = eStatePara.Writing Then
                    StateParaRW = eStatePara.None
                    For i As Integer = 0 To K5Paras.ViewItemInfonumber.Length - 1
                        If K5Paras.ViewItemInfonumber(i).Busdata <> K5Paras.ViewItemInfonumber(i).Writedata Then
                            K5Paras.ViewItemInfonumber(i).Writedata = K5Paras.ViewItemInfonumber(i).Busdata
                            K5Paras.ViewItemInfonumber(i).DataValid = True
                        End If
                    Next
                End If
                If StateUserStatRW = eStatePara.Writing Then StateUserStatRW = eStatePara.None
                If StateStatRW = eStatePara.Writing Then StateStatRW = eStatePara.None
                If StateHistRW = eStatePara.Writing Then StateHistRW = eStatePara.None
                Exit Sub
            End If
            myDataInterface.GetMode(Me)

        Else

            AnzSetPin = 0
            bWrongPin = False
            ' If the device is already in the wanted mode, the chain continues directly, as if the
            ' device had confirmed the switch with &H81.
            If ProgMode_ON <> Need_ProgMode_ON Then

                myDataInterface.SetProgrammingMode(Me, Need_ProgMode_ON)
            Else
                SetProgrammingModeResult(e_ErrorType.OK, &H81)

            End If
        End If

    End Sub

    Public Overrides Sub RequestModeResult(ByVal Result As e_ErrorType, ByVal ShortAck As Boolean, ByVal RandomValue As UInt16)
        Me.RandomPW = RandomValue
        K2Ack = ShortAck

    End Sub

    ''' <summary>
    ''' Shows the result and data byte of a confirm answer in a message box.
    ''' </summary>
    Public Overrides Sub ConfirmModeResult(ByVal Result As e_ErrorType, ByVal Data As Byte)
        Dim s As String = "K2.3: "

        s = Result.ToString & " " & Data.ToString

        MessageBox.Show(s)

    End Sub
    ''' <summary>
    ''' Plain direct-read and direct-write answers, and info-number answers without an ID, cause no
    ''' action in this class.
    ''' </summary>
    Public Overrides Sub DirectReadResult(ByVal Result As e_ErrorType, ByVal Data() As Byte)

    End Sub

    ''' <summary>
    ''' Shows one message box per returned entry with command, address and content; failed or empty
    ''' answers are ignored.
    ''' </summary>
    Public Overrides Sub DirectRead_ID_Result(ByVal Result As e_ErrorType, ByVal ID As UInt16, ByRef Data() As clsDirectDataContent)
        Dim ContentList(Data.Length - 1) As clsDirectDataContent

        If IsNothing(Data) Or Result <> e_ErrorType.OK Then Exit Sub


        For i As Integer = 0 To Data.Length - 1
            ContentList(i) = New clsDirectDataContent
        Next

        For i As Integer = 0 To Data.Length - 1
            ContentList(i).Adr = 0
            ContentList(i).Cmd = "R"c
            ContentList(i).Content = 0
            ContentList(i).Result = e_ErrorType.Err_uk

        Next
        Dim s As String = ""
        For i As Integer = 0 To Data.Length - 1
            s &= " Cmd: " & Data(i).Cmd.ToString
            s &= " Adr: " & Data(i).Adr.ToString
            s &= " Content: " & Data(i).Content.ToString


            MessageBox.Show(s)
            s = ""

        Next

    End Sub

    Public Overrides Sub DirectWrite_ID_Result(ByVal Result As e_ErrorType, ByVal ID As UInt16, ByRef Data() As clsDirectDataContent)


    End Sub

    Public Overrides Sub DirectWriteResult(ByVal Result As e_ErrorType)

    End Sub

    Public Overrides Sub ReadInfoNumbersResult(ByVal Result As e_ErrorType, ByRef Contents() As TalriZo.Types.clsInfoNumberContent)

    End Sub


    ''' <summary>
    ''' Routes an info-number read answer by its ID. A failed answer is ignored, so the state stays
    ''' Reading. Lists that end a chain step move their state once TransferReady holds; the
    ''' extreme-value, time-counter, history and power-module lists are only stored.
    ''' </summary>
    Public Overrides Sub ReadInfoNumbers_ID_Result(ByVal Result As e_ErrorType, ByVal ID As System.UInt16, ByRef Contents() As clsInfoNumberContent)
        Dim Temp As String
        Dim tel(), TelResult() As Byte

        If IsNothing(Contents) Or Result <> e_ErrorType.OK Then Exit Sub

        Dim C(Contents.Length - 1) As clsInfoNumberContent
        Dim Ok As Boolean


        For i As Integer = 0 To Contents.Length - 1
            C(i) = New clsInfoNumberContent
        Next

        For i As Integer = 0 To Contents.Length - 1
            C(i) = Contents(i)
        Next

        Select Case ID
            Case ID_K5_Paras
                SetInfoNumberToList(K5Paras, C)
                If TransferReady(K5Paras, False) Then StateParaRW = eStatePara.ReadingReady

            Case ID_K5_UserStat
                SetInfoNumberToList(K5UserStat, C)
                If StateStatCompleteUserStat = eStateStat.ReadingErrors Then
                    If TransferReady(K5UserStat, False) Then StateStatCompleteUserStat = eStateStat.ReadingErrorsReady

                End If

            Case ID_K5_Stat
                SetInfoNumberToList(K5Stat, C)
                If StateStatCompleteRalravioStat = eStateStat.ReadingErrors Then
                    If TransferReady(K5Stat, False) Then StateStatCompleteRalravioStat = eStateStat.ReadingErrorsReady

                End If

            Case ID_K5_UserCounter
                SetInfoNumberToList(K5UserCounter, C)
                ' Counter list complete: the chain goes on with the stream-3 bitmap read and waits
                ' in ReadingErrors for the statistic list.
                If StateStatCompleteUserStat = eStateStat.ReadingCounter Then
                    If TransferReady(K5UserCounter, False) Then
                        StateStatCompleteUserStat = eStateStat.ReadingCounterReady
                        StartReadUserStat()
                        StateStatCompleteUserStat = eStateStat.ReadingErrors


                    End If

                End If

            Case ID_K5_StatCounter
                SetInfoNumberToList(K5StatCounter, C)
                If StateStatCompleteRalravioStat = eStateStat.ReadingCounter Then
                    If TransferReady(K5StatCounter, False) Then
                        StateStatCompleteRalravioStat = eStateStat.ReadingCounterReady
                        StartReadStat()
                        StateStatCompleteRalravioStat = eStateStat.ReadingErrors

                    End If

                End If

            Case ID_K5_History
                SetInfoNumberToList(K5History, C)

            Case ID_K5_MaxValue
                SetInfoNumberToList(K5MaxValue, C)
            Case ID_K5_TimeCnt
                SetInfoNumberToList(K5TimeCnt, C)
            Case ID_K5_UserMaxValue
                SetInfoNumberToList(K5UserMaxValue, C)
            Case ID_K5_UserTimeCnt
                SetInfoNumberToList(K5UserTimeCnt, C)

            Case ID_K5_PowerModulStat
                SetInfoNumberToList(K5PowerModulStat, C)

            Case ID_K5_KundenName
                SetInfoNumberToList(K5KundenName, C)
                If TransferReady(K5KundenName, False) Then StateKdNameRW = eStatePara.ReadingReady

            Case ID_K5_PIN
                SetInfoNumberToList(K5PIN, C)
                If TransferReady(K5PIN, False) Then StatePINRW = eStatePara.ReadingReady

            Case ID_K5_HWParas
                SetInfoNumberToList(K5HWParas, C)
                If TransferReady(K5HWParas, False) Then StateHWParaRW = eStatePara.ReadingReady

            Case ID_K5_Identdata
                SetInfoNumberToList(K5Identdata, C)
                ' Ident data complete. During a write chain a mismatch only shows a message, and
                ' the state is not changed here. A match sends data exchange 1 with the two bytes
                ' 5 and 1, whose answer DataExchangeResult treats as the access check.
                If TransferReady(K5Identdata, False) Then
                    Ok = CheckIdentdata()
                    If StateKdNameRW = eStatePara.Writing Or StateParaRW = eStatePara.Writing Or StatePINRW = eStatePara.Writing Then
                        If Not Ok Then
                            MessageBox.Show("Different Device detected!" & vbLf & "Please read out data.", "Error",
                                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                        End If
                        If Ok Then
                            ReDim tel(1)                    'Service Tel vorbereiten
                            ReDim TelResult(1)

                            TelResult(0) = 5                'EP Wert Write KRUS Infonr 56
                            TelResult(1) = 1
                            tel = TelResult

                            K1Data.DataValid = False
                            myDataInterface.DataExchangeRequest(Me, 1, tel)

                        End If
                    End If

                End If

            Case ID_K5_P40          'P40 Klappe
                P40_Klappe = (C(0).Content = 1) Or (C(0).Content = 2)

            ' Unknown IDs are shown in a message box with each info number and content.
            Case Else
                Temp = ""           'only for debug infos
                Temp = Result.ToString & " " & ID.ToString

                For i As Integer = 0 To Contents.Length - 1
                    Temp &= " InfoNr: " & C(i).InfoNumber.ToString
                    Temp &= " Content: " & C(i).Content.ToString
                Next
                MessageBox.Show(Temp)


        End Select

    End Sub


    Public Overrides Sub WriteInfoNumbersResult(ByVal Result As e_ErrorType, ByRef Contents() As TalriZo.Types.clsInfoNumberContent)

    End Sub


    ''' <summary>
    ''' Routes a write answer by its ID. A failed telegram, or any item with a failed result, shows
    ''' a message and stops, leaving the chain's state as it is. Otherwise the answer is stored like
    ''' a read answer. A complete parameter or PIN list starts service request 32772 with parameter
    ''' 3, and the CRC IDs continue with 32774.
    ''' </summary>
    Public Overrides Sub WriteInfoNumbers_ID_Result(ByVal Result As e_ErrorType, ByVal ID As System.UInt16, ByRef Contents() As clsInfoNumberContent)
        Dim Ok As Boolean = True
        Dim Temp As String
        Dim i As Integer

        If IsNothing(Contents) Or Result <> e_ErrorType.OK Then
            MessageBox.Show("Error Tel: " & Result.ToString)
            Exit Sub
        End If

        Dim C(Contents.Length - 1) As clsInfoNumberContent

        For i = 0 To Contents.Length - 1
            C(i) = New clsInfoNumberContent
        Next

        For i = 0 To Contents.Length - 1
            C(i) = Contents(i)
            If C(i).Result <> e_ErrorType.OK Then
                Ok = False
                Exit For

            End If
        Next

        If Not Ok Then
            MessageBox.Show("Error Tel: " & C(i).Result.ToString)
            Exit Sub
        End If

        Select Case ID


            Case ID_K5_Paras
                SetInfoNumberToList(K5Paras, C)

                If TransferReady(K5Paras, True) Then
                    myDataInterface.ServiceK8Request(Me, 4, 32772, 3, 0) 'write full parameter-set (array 1)
                End If

            Case ID_K5_UserStat
                SetInfoNumberToList(K5UserStat, C)

            Case ID_K5_Stat
                SetInfoNumberToList(K5Stat, C)

            Case ID_K5_UserCounter
                SetInfoNumberToList(K5UserCounter, C)

            Case ID_K5_StatCounter
                SetInfoNumberToList(K5StatCounter, C)

            Case ID_K5_History
                SetInfoNumberToList(K5History, C)

            Case ID_K5_PowerModulStat
                SetInfoNumberToList(K5PowerModulStat, C)

            Case ID_K5_KundenName
                SetInfoNumberToList(K5KundenName, C)
                ' Name written: the name is decoded again, and programming mode is switched off
                ' with level 0, whose answer marks StateKdNameRW ready in
                ' SetProgrammingModeResult.
                If TransferReady(K5KundenName, True) Then

                    Identification.Geraetename = GetKdName()

                    Need_ProgMode_ON = False
                    Need_Accesslevel = 0

                    myDataInterface.SetProgrammingMode(Me, Need_ProgMode_ON)

                End If

            Case ID_K5_Paras_CRC
                myDataInterface.ServiceK8Request(Me, 4, 32774, 3, 0)


            Case ID_K5_PIN
                SetInfoNumberToList(K5PIN, C)

                If TransferReady(K5PIN, True) Then
                    myDataInterface.ServiceK8Request(Me, 4, 32772, 3, 0) 'write full parameter-set (array 1)
                End If

            Case ID_K5_HWParas
                SetInfoNumberToList(K5HWParas, C)

            Case ID_K5_HWParas_CRC  '! reset CRC-Flag durch reading of whole Set(array ... 32774, 1, 0)
                myDataInterface.ServiceK8Request(Me, 4, 32774, 1, 0)


            Case Else
                Temp = ""       'Debug Info
                Temp = Result.ToString & " " & ID.ToString

                For i = 0 To Contents.Length - 1
                    Temp &= " InfoNr: " & C(i).InfoNumber.ToString
                    Temp &= " Content: " & C(i).Content.ToString
                Next
                MessageBox.Show(Temp)


        End Select


    End Sub

    ''' <summary>
    ''' Continues the service requests. Data1 1 repeats the same request with last argument 1 until
    ''' the device answers 0. For 32774, &amp;H82 repeats with 0. Other Data1 values cause no step.
    ''' </summary>
    Public Overrides Sub ServiceRequestResponseResult(ByVal Result As e_ErrorType, ByVal TelType As Byte, ByVal Cmd As System.UInt16, ByVal Para1 As Byte, ByVal Para2 As Byte, ByVal Data1 As Byte, ByVal Data2 As Byte, ByVal Data3 As Byte)
        Dim newCRC As Byte
        Dim newCRCword As UInt16
        Dim C() As clsInfoNumberContent


        If Result <> e_ErrorType.OK Then Exit Sub

        If TelType = &H84 And Cmd = 32772 Then
            If Data1 = 1 Then
                myDataInterface.ServiceK8Request(Me, 4, 32772, Para1, 1)
            End If
            ' Done: the CRC word is 65535 minus (Data2 * 256 + Data3), so Data2 &H12 and Data3
            ' &H34 give 65535 - 4660 = 60875. It is written to 3153 when Para1 is 3, or to 3175
            ' when it is 1.
            If Data1 = 0 Then
                newCRC = &HFF - Data2
                newCRCword = 65535 - (Data2 * 256 + Data3)

                ReDim C(0)
                C(0) = New clsInfoNumberContent
                C(0).Content = newCRCword
                C(0).Result = e_ErrorType.Err_uk

                Select Case Para1
                    Case 3
                        C(0).InfoNumber = 3153  'A10 CRC
                        myDataInterface.WriteInfoNumbers_ID(Me, ID_K5_Paras_CRC, C)

                    Case 1
                        C(0).InfoNumber = 3175  'HWParas CRC
                        myDataInterface.WriteInfoNumbers_ID(Me, ID_K5_HWParas_CRC, C)


                    Case Else
                        MessageBox.Show("Invalid interval request!")
                End Select

            End If

        End If

        If TelType = &H84 And Cmd = 32774 Then
            If Data1 = &H82 Then
                myDataInterface.ServiceK8Request(Me, 4, 32774, Para1, 0)
            End If
            If Data1 = 1 Then
                myDataInterface.ServiceK8Request(Me, 4, 32774, Para1, 1)

            End If
            ' Last step of a parameter, PIN or hardware write: programming mode goes off, and its
            ' answer marks the writes ready in SetProgrammingModeResult.
            If Data1 = 0 Then
                Need_ProgMode_ON = False
                Need_Accesslevel = 0

                myDataInterface.SetProgrammingMode(Me, Need_ProgMode_ON)

            End If


        End If


        ' Reset answers: on 0 the chain is ready with its message, and RequestMode(0, 0, 0)
        ' follows; a history reset also clears the ten records.
        If TelType = &H80 And Cmd = 2898 Then
            If Data1 = 1 Then
                myDataInterface.ServiceK8Request(Me, 0, 2898, Para1, 1)
            End If
            If Data1 = 0 Then
                StateUserStatRW = eStatePara.WritingReady
                MessageStateUserStaRW = "Reset Statistics successfull"
                myDataInterface.RequestMode(Me, 0, 0, 0)
            End If

        End If

        If TelType = &H80 And Cmd = 2899 Then
            If Data1 = 1 Then
                myDataInterface.ServiceK8Request(Me, 0, 2899, Para1, 1)
            End If
            If Data1 = 0 Then
                StateStatRW = eStatePara.WritingReady
                MessageStateStatRW = "Reset Statistics successfull"
                myDataInterface.RequestMode(Me, 0, 0, 0)
            End If
        End If

        If TelType = &H80 And Cmd = 2925 Then
            If Data1 = 1 Then
                myDataInterface.ServiceK8Request(Me, 0, 2925, Para1, 1)
            End If
            If Data1 = 0 Then
                StateHistRW = eStatePara.WritingReady
                MessageStateHistRW = "Reset History successfull"
                For i As Integer = 0 To K9_Hist_Stream.Length - 1
                    K9_Hist_Stream(i).clear()
                Next
                myDataInterface.RequestMode(Me, 0, 0, 0)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Streams 12 and 17 report the device counter stream, 13 and 18 the user stream; other numbers
    ''' give False.
    ''' </summary>
    Public Function GetK9_Counter_Stream_Status(ByVal StreamID As UInt16) As Boolean

        Select Case StreamID
            Case 12
                Return Counter_stream_ready
            Case 13
                Return CustomCounter_stream_ready
            ' The IC40 window asks for the pair its counter release (&H10) streams: 17 device, 18 user.
            Case 17
                Return Counter_stream_ready
            Case 18
                Return CustomCounter_stream_ready
            Case Else
                Return False
        End Select

    End Function

    ''' <summary>
    ''' Little-endian: bytes &amp;H78, &amp;H56, &amp;H34, &amp;H12 give &amp;H12345678.
    ''' </summary>
    Public Function clc4ByteToUINT32(ByVal LB As Byte, ByVal MB As Byte, ByVal HB As Byte, ByVal HHB As Byte) As UInt32
        Dim result As UInt32 = (CUInt(HHB) << 24) + (CUInt(HB) << 16) + (CUInt(MB) << 8) + LB

        Return result

    End Function

    ''' <summary>
    ''' Decides whether a streamed counter info number is kept. The listed numbers depend on the
    ''' hardware variant text or on hardware parameter 3828; every other number is kept. Without
    ''' K5HWParas the 3828 cases are kept, while a list lacking 3828 returns 32768 from GetValue and
    ''' drops them. Example: 3828 = 2 with a variant containing "565" keeps 3848 but drops 3834.
    ''' </summary>
    Private Function DynamicCounter(ByVal Infonummer As UInt16) As Boolean
        Dim result As Boolean = True

        Select Case Infonummer
            Case 3472, 3473, 3772, 3773
                result = Identification.HWVariante.Contains("580")

            Case 3478, 3479, 3778, 3779
                result = Identification.HWVariante.Contains("580")

            Case 3466, 3467, 3766, 3767
                result = Identification.HWVariante.Contains("580")

            Case 4350, 4351, 4352, 4353
                result = Identification.HWVariante.Contains("565")

            Case 4251, 4252, 4253, 4254, 4255, 4256
                result = Identification.HWVariante.Contains("580")

            Case 3474, 3475, 3774, 3775
                If Not IsNothing(K5HWParas) Then
                    result = K5HWParas.GetValue(3828) = 3
                End If

            Case 3848, 3849, 3846, 3847, 3914, 3915
                If Not IsNothing(K5HWParas) Then
                    result = K5HWParas.GetValue(3828) = 1 Or K5HWParas.GetValue(3828) = 2
                End If

            Case 3852, 3853, 3850, 3851
                If Not IsNothing(K5HWParas) Then
                    result = K5HWParas.GetValue(3828) = 1 Or K5HWParas.GetValue(3828) = 2
                End If

            Case 3856, 3857, 3854, 3855
                If Not IsNothing(K5HWParas) Then
                    result = K5HWParas.GetValue(3828) = 1 Or K5HWParas.GetValue(3828) = 2
                End If

            Case 3834, 3835, 3836, 3837, 3908, 3909
                If Not IsNothing(K5HWParas) Then
                    result = K5HWParas.GetValue(3828) = 1 Or (K5HWParas.GetValue(3828) = 2 And Not Identification.HWVariante.Contains("565"))
                End If

        End Select

        Return result

    End Function

    ''' <summary>
    ''' Handles K9 stream packets: stream 4 history records, streams 12 and 13 counter info numbers,
    ''' stream 35 warn-reset dates and stream 3 statistic bitmaps. Failed packets are ignored.
    ''' </summary>
    Public Overrides Sub ReadK9_1_ResponseResult(ByVal Result As e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Data() As Byte)
        Dim ndx As UInt16
        Dim ndxByte, ndxBit, StartNr As Integer

        If Result <> e_ErrorType.OK Then Exit Sub

        If ID = 4 Then
            ' One 20-byte record per packet at index offset \ 20, so offset 60 is record 3. Words
            ' are little-endian, and ECode_L comes from bytes 16 and 17. A shorter packet fills
            ' nothing, but completion is still checked.
            ndx = CUShort(offset \ 20)
            If Data.Length >= 20 Then
                K9_Hist_Stream(ndx).Input = clc4ByteToUINT32(Data(0), Data(1), Data(2), Data(3))
                K9_Hist_Stream(ndx).uError = clc4ByteToUINT32(Data(4), Data(5), Data(6), Data(7))
                K9_Hist_Stream(ndx).Diag = clc4ByteToUINT32(Data(8), Data(9), Data(10), Data(11))
                K9_Hist_Stream(ndx).Std = clc4ByteToUINT32(Data(12), Data(13), Data(14), Data(15))
                K9_Hist_Stream(ndx).ECode_L = CUShort(Data(16) + 256 * Data(17))
                K9_Hist_Stream(ndx).ECode_s = Data(18)
                K9_Hist_Stream(ndx).uStep = Data(19)
                K9_Hist_Stream(ndx).valid = True
            End If

            If GetK9_Hist_Stream_Status() Then StateHistRW = eStatePara.ReadingReady
        End If

        If ID = 12 Then
            ndx = CUShort(offset \ 4)
            If Data.Length >= 4 Then
                ' Each packet holds two info numbers, low byte first: bytes &H90, &H0D give 3472,
                ' kept only for a variant containing "580". AddViewItem updates a number already
                ' in the list instead of adding it twice.
                If DynamicCounter(CUShort(Data(0) + 256 * Data(1))) Then K5StatCounter.AddViewItem(CUShort(Data(0) + 256 * Data(1)), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
                If DynamicCounter(CUShort(Data(2) + 256 * Data(3))) Then K5StatCounter.AddViewItem(CUShort(Data(2) + 256 * Data(3)), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            End If

            ' Offset 96 is the last packet. The stream is ready, and a full read waiting in
            ' StreamingCounter goes on with the counter list read.
            If offset >= 96 Then
                Counter_stream_ready = True
                If StateStatCompleteRalravioStat = eStateStat.StreamingCounter Then
                    StartReadStatCounter()
                    StateStatCompleteRalravioStat = eStateStat.ReadingCounter
                End If
            End If
        End If

        If ID = ID_K9_WarnResetDate Then
            ' Warn-reset dates: the packet goes to its offset; the last byte read makes them ready.
            For i As Integer = 0 To Data.Length - 1
                ' Bytes past index 35 are dropped. The packet at offset 24 with 12 bytes reaches
                ' 36 and makes the dates ready.
                If offset + i <= K9WarnResetDate.Length - 1 Then K9WarnResetDate(offset + i) = Data(i)
            Next
            If offset + Data.Length >= K9WarnResetDate.Length Then WarnResetDate_ready = True
        End If

        If ID = 13 Then
            ndx = CUShort(offset \ 4)
            If Data.Length >= 4 Then
                ' Same handling as stream 12, for the user counter list.
                If DynamicCounter(CUShort(Data(0) + 256 * Data(1))) Then K5UserCounter.AddViewItem(CUShort(Data(0) + 256 * Data(1)), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
                If DynamicCounter(CUShort(Data(2) + 256 * Data(3))) Then K5UserCounter.AddViewItem(CUShort(Data(2) + 256 * Data(3)), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            End If

            If offset >= 96 Then
                CustomCounter_stream_ready = True
                If StateStatCompleteUserStat = eStateStat.StreamingCounter Then
                    StartReadUserCounter()
                    StateStatCompleteUserStat = eStateStat.ReadingCounter
                End If
            End If
        End If

        If ID = 3 Then
            ' A set bit n in byte b of the packet at offset o gives info number base + 8 * o + 8 *
            ' b + n + 1, with base 3200 for K5Stat and 3500 for K5UserStat. Example: offset 0,
            ' byte 1, bit 2 gives 3211.
            StartNr = 8 * offset

            If CustomStat_stream Then
                For ndxByte = 0 To Data.Length - 2
                    For ndxBit = 0 To 7
                        If (Data(ndxByte) And (1 << ndxBit)) > 0 Then
                            K5UserStat.AddViewItem(CUShort(3500 + StartNr + ndxByte * 8 + (ndxBit + 1)), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
                        End If
                    Next
                Next

                ' The packet at offset 20 ends the bitmap. The flag drops, and if any bit was set
                ' the collected list is read; that answer completes the chain in
                ' ReadInfoNumbers_ID_Result.
                If offset >= 20 Then
                    CustomStat_stream = False
                    If K5UserStat.getanz > 0 Then
                        StartReadInfoNrList(K5UserStat, ID_K5_UserStat, "Error in StartReadUserStat")
                    End If
                End If
            End If

            If Stat_stream Then
                For ndxByte = 0 To Data.Length - 2
                    For ndxBit = 0 To 7
                        If (Data(ndxByte) And (1 << ndxBit)) > 0 Then
                            K5Stat.AddViewItem(CUShort(3200 + StartNr + ndxByte * 8 + (ndxBit + 1)), 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
                        End If
                    Next
                Next

                If offset >= 20 Then
                    Stat_stream = False
                    If K5Stat.getanz > 0 Then
                        StartReadInfoNrList(K5Stat, ID_K5_Stat, "Error in StartReadStat")
                    End If
                End If
            End If
        End If

    End Sub

    Public Overrides Sub IdentResult(ByVal Result As e_ErrorType, ByVal IdentData As TalriZo.clsIdentifikation)

    End Sub

    ''' <summary>
    ''' Fields of one K1 answer as DataExchangeResult decodes them; Temperature is already in the
    ''' display unit.
    ''' </summary>
    Public Class clsK1Data
        Public DataValid As Boolean
        Public StatusGeraet As Byte
        Public StatusBetrieb As Byte
        Public StatusKalibration As Byte
        Public Handbetriebsschritt As Byte
        Public WCodeShort As Byte
        Public FCodeShort As Byte
        Public binEingangssignal As Byte
        Public binAusgangssignal As Byte
        Public analogEingang As UInt16
        Public xIST As Int16
        Public xSOLL As Int16
        Public Temperature As Double
        Public StatusCom As Byte
    End Class

    ''' <summary>
    ''' One history record from stream 4; clear() returns it to all zero and invalid.
    ''' </summary>
    Public Class clsK9_Hist_Stream
        Public Input As UInt32
        Public uError As UInt32
        Public Diag As UInt32
        Public Std As UInt32
        Public ECode_L As UInt16
        Public ECode_s As Byte
        Public uStep As Byte
        Public valid As Boolean
        Public Sub clear()
            Input = 0
            uError = 0
            Diag = 0
            Std = 0
            ECode_L = 0
            ECode_s = 0
            uStep = 0
            valid = False

        End Sub

    End Class


    ''' <summary>
    ''' One label and edit pair for an info number; the controls are created with the item.
    ''' </summary>
    Public Class clsEditVisuItem
        Public Infonumber As UInt16 = 0
        Public Text As String
        Public Edit As TextBox = New TextBox
        Public Label As Label = New Label

        Public Sub New()
            Text = ""


        End Sub

    End Class
    ''' <summary>
    ''' Ordered label and edit items. The list starts with one Nothing entry; AddItem fills that
    ''' last entry and appends a new Nothing, so after two AddItem calls Count is 3 with entry 2
    ''' empty. GetAnz includes the placeholder, which is why SetEdit stops at GetAnz - 2.
    ''' </summary>
    Public Class clsListEditVisuItems
        Public EditVisuItems As New List(Of clsEditVisuItem)({Nothing})

        ''' <summary>
        ''' Nothing entries are skipped in the search.
        ''' </summary>
        Public Function ItemAvail(ByVal iInfoNr As UInt16) As Boolean
            Dim ndx As UInt16
            Dim Avail As Boolean = False

            For ndx = 0 To EditVisuItems.Count - 1
                If Not IsNothing(EditVisuItems(ndx)) Then
                    If EditVisuItems(ndx).Infonumber = iInfoNr Then
                        Avail = True
                        Exit For

                    End If
                End If
            Next

            Return Avail

        End Function
        Public Function GetAnz() As UInt16

            Dim ndx As UInt16 = EditVisuItems.Count

            Return ndx


        End Function
        ''' <summary>
        ''' Counts entries with both text and a nonzero info number. The power-module list in
        ''' frmDeviceFCU500_Load has eight items, four with text, so it gives 4.
        ''' </summary>
        Public Function GetVisibleAnz() As UInt16

            Dim anzVisible As UInt16 = 0

            Dim ndx As UInt16

            For ndx = 0 To EditVisuItems.Count - 1
                If Not IsNothing(EditVisuItems(ndx)) Then
                    If Not EditVisuItems(ndx).Text = "" And Not EditVisuItems(ndx).Infonumber = 0 Then _
                        anzVisible += 1
                End If

            Next

            Return anzVisible

        End Function

        Public Sub AddItem(ByVal iInfoNr As UInt16, ByVal aText As String)
            Dim ndx As UInt16 = GetAnz() - 1

            EditVisuItems(ndx) = New clsEditVisuItem
            EditVisuItems(ndx).Infonumber = iInfoNr
            EditVisuItems(ndx).Text = aText

            EditVisuItems.Add(Nothing)


        End Sub

        ''' <summary>
        ''' Sets the first matching edit box; the Double is converted to text implicitly.
        ''' </summary>
        Public Sub SetEdit(ByVal iInfoNr As UInt16, ByVal aValue As Double)
            Dim ndx As Integer

            For ndx = 0 To GetAnz() - 2
                If EditVisuItems(ndx).Infonumber = iInfoNr Then
                    EditVisuItems(ndx).Edit.Text = aValue
                    Exit For

                End If

            Next


        End Sub



        ''' <summary>
        ''' Drops the controls and texts but keeps the entries; info number 0 makes ItemAvail and
        ''' GetVisibleAnz ignore them.
        ''' </summary>
        Public Sub FreeItems()

            Dim ndx As UInt16
            For ndx = 0 To EditVisuItems.Count - 1
                If Not IsNothing(EditVisuItems(ndx)) Then
                    EditVisuItems(ndx).Edit = Nothing
                    EditVisuItems(ndx).Label = Nothing
                    EditVisuItems(ndx).Text = Nothing
                    EditVisuItems(ndx).Infonumber = 0

                End If

            Next

        End Sub



        ''' <summary>
        ''' Indexes past the end and the Nothing placeholder are ignored.
        ''' </summary>
        Public Sub SetIndexText(ByVal ndx As Integer, ByVal Text As String)



            If ndx <= EditVisuItems.Count - 1 Then
                If Not IsNothing(EditVisuItems(ndx)) Then

                    EditVisuItems(ndx).Label.Text = Text
                End If

            End If


        End Sub
    End Class
    ''' <summary>
    ''' Ordered info-number items with their device, user, write and project values; 32768 marks a
    ''' missing value throughout.
    ''' </summary>
    Public Class clsListInfonumbers
        Public tag As Listtag
        Public ProjectdataLoaded As Boolean = False
        Public ViewItemInfonumber() As clsViewItemInfonumber

        ''' <summary>
        ''' Userdata of the first item with that info number, or 32768 when no item has it, so an
        ''' absent number reads like an unread one. CheckIdentdata relies on 32768 for 4009.
        ''' </summary>
        Public Function GetValue(ByVal aInfoNr As UInt16) As Double
            Dim ndx As Integer
            Dim result As Double = 32768

            For ndx = 0 To ViewItemInfonumber.Length - 1
                If ViewItemInfonumber(ndx).InfoNumber = aInfoNr Then
                    result = ViewItemInfonumber(ndx).Userdata
                    Exit For

                End If
            Next

            Return result


        End Function
        ''' <summary>
        ''' -1 when the info number is not in the list.
        ''' </summary>
        Public Function GetIndex(ByVal aInfoNr As UInt16) As Integer
            Dim ndx As Integer
            Dim result As Integer = -1

            For ndx = 0 To ViewItemInfonumber.Length - 1
                If ViewItemInfonumber(ndx).InfoNumber = aInfoNr Then
                    result = ndx
                    Exit For

                End If
            Next

            Return result


        End Function
        ''' <summary>
        ''' Inverse of the display conversion: (value - Offset) / Gain goes to Writedata of the
        ''' first match, so gain 0.1 and 273.1 give 2731. Results outside 0 to 65535, such as -10,
        ''' throw; the catch shows a message, and Writedata keeps its old value.
        ''' </summary>
        Public Sub ConvertToWritedata(ByVal aInfoNr As UInt16, ByVal value As Double)
            Dim ndx As Integer
            Dim WriteData As UInt16
            For ndx = 0 To ViewItemInfonumber.Length - 1
                If ViewItemInfonumber(ndx).InfoNumber = aInfoNr Then
                    Try
                        WriteData = (value - ViewItemInfonumber(ndx).Offset) / ViewItemInfonumber(ndx).Gain
                        ViewItemInfonumber(ndx).Writedata = WriteData

                    Catch
                        MessageBox.Show("Error ConvertToWritedata: " & aInfoNr.ToString)
                    End Try

                    Exit For

                End If
            Next


        End Sub

        ''' <summary>
        ''' Type 0 keeps only the low byte, so &amp;H1234 gives 52. Type 1 reads the low byte and
        ''' type 3 the word as signed, so &amp;HFFF6 gives -10. Type 2 and unknown types keep the
        ''' unsigned value 0..65535.
        ''' </summary>
        Public Function ConvertDataType(ByVal aContent As UInt16, ByVal aDataType As Byte) As Integer
            Dim ConvData As Integer

            Select Case aDataType
                Case 0
                    aContent = aContent And &HFF
                    ConvData = CType(aContent, Byte)

                Case 1
                    aContent = aContent And &HFF
                    ConvData = If(aContent > 127, aContent - 256, aContent)

                Case 2
                    ConvData = CType(aContent, Integer)

                Case 3
                    ConvData = If(aContent > 32767, aContent - 65536, aContent)

                Case Else
                    ConvData = aContent

            End Select

            Return ConvData

        End Function


        ''' <summary>
        ''' Placement goes by info number, not by ndx. An item with aInfoNr gets the new settings
        ''' and, when valid, a Userdata recomputed from its Busdata, so calling this again keeps
        ''' read values. Otherwise the first free slot (info number 0) takes it with all values
        ''' reset to 32768; a full list takes nothing. Nothing slots met in the search are created.
        ''' </summary>
        Public Sub InitViewItem(ByVal ndx As Integer,
                                            ByVal aInfoNr As UInt16,
                                                                                                        ByVal aDataType As Byte,
                                                                                                                    ByVal aGain As Double,
                                                                                                                    ByVal aOffset As Double,
                                                                                                                    ByVal aMinlimit As Double,
                                                                                                                    ByVal aMaxlimit As Double,
                                                                                                                    ByVal aVisuPara1 As UInt16,
                                                                                                                    ByVal aVisuPara2 As UInt16)
            Dim ndx1 As Integer
            Dim bFound As Boolean = False
            Dim ConvData As Integer

            For ndx1 = 0 To ViewItemInfonumber.Length - 1
                If IsNothing(ViewItemInfonumber(ndx1)) Then ViewItemInfonumber(ndx1) = New clsViewItemInfonumber

                If ViewItemInfonumber(ndx1).InfoNumber = aInfoNr Then
                    bFound = True
                    ViewItemInfonumber(ndx1).DataType = aDataType
                    ViewItemInfonumber(ndx1).Gain = aGain
                    ViewItemInfonumber(ndx1).Offset = aOffset
                    ViewItemInfonumber(ndx1).Minlimit = aMinlimit
                    ViewItemInfonumber(ndx1).Maxlimit = aMaxlimit
                    ViewItemInfonumber(ndx1).VisuPara1 = aVisuPara1
                    ViewItemInfonumber(ndx1).VisuPara2 = aVisuPara2

                    If ViewItemInfonumber(ndx1).DataValid Then
                        ConvData = ConvertDataType(ViewItemInfonumber(ndx1).Busdata, aDataType)
                        ViewItemInfonumber(ndx1).Userdata = CType(ConvData * aGain + aOffset, Double)

                    End If
                    Exit For

                End If

            Next

            If Not bFound Then
                For ndx1 = 0 To ViewItemInfonumber.Length - 1
                    If ViewItemInfonumber(ndx1).InfoNumber = 0 Then
                        ViewItemInfonumber(ndx1).InfoNumber = aInfoNr
                        ViewItemInfonumber(ndx1).DataType = aDataType
                        ViewItemInfonumber(ndx1).Gain = aGain
                        ViewItemInfonumber(ndx1).Offset = aOffset
                        ViewItemInfonumber(ndx1).Minlimit = aMinlimit
                        ViewItemInfonumber(ndx1).Maxlimit = aMaxlimit
                        ViewItemInfonumber(ndx1).VisuPara1 = aVisuPara1
                        ViewItemInfonumber(ndx1).VisuPara2 = aVisuPara2
                        ViewItemInfonumber(ndx1).Userdata = 32768
                        ViewItemInfonumber(ndx1).DataValid = False
                        ViewItemInfonumber(ndx1).Writedata = 32768
                        ViewItemInfonumber(ndx1).Busdata = 32768
                        Exit For

                    End If

                Next

            End If


        End Sub
        ''' <summary>
        ''' Like InitViewItem, but an unknown info number is appended by growing the array by one,
        ''' so the stream-built lists need no size in advance.
        ''' </summary>
        Public Sub AddViewItem(ByVal aInfoNr As UInt16,
                                                        ByVal aDataType As Byte,
                                                        ByVal aGain As Double,
                                                        ByVal aOffset As Double,
                                                        ByVal aMinlimit As Double,
                                                        ByVal aMaxlimit As Double,
                                                        ByVal aVisuPara1 As UInt16,
                                                        ByVal aVisuPara2 As UInt16)
            Dim bFound As Boolean = False
            Dim ndx As Integer
            Dim ConvData As Integer

            For ndx = 0 To ViewItemInfonumber.Length - 1
                If ViewItemInfonumber(ndx).InfoNumber = aInfoNr Then
                    bFound = True
                    ViewItemInfonumber(ndx).DataType = aDataType
                    ViewItemInfonumber(ndx).Gain = aGain
                    ViewItemInfonumber(ndx).Offset = aOffset
                    ViewItemInfonumber(ndx).Minlimit = aMinlimit
                    ViewItemInfonumber(ndx).Maxlimit = aMaxlimit
                    ViewItemInfonumber(ndx).VisuPara1 = aVisuPara1
                    ViewItemInfonumber(ndx).VisuPara2 = aVisuPara2

                    If ViewItemInfonumber(ndx).DataValid Then
                        ConvData = ConvertDataType(ViewItemInfonumber(ndx).Busdata, aDataType)
                        ViewItemInfonumber(ndx).Userdata = CType(ConvData * aGain + aOffset, Double)

                    End If
                    Exit For

                End If
            Next

            If Not bFound Then
                ndx = ViewItemInfonumber.Length
                ReDim Preserve ViewItemInfonumber(ndx)
                ViewItemInfonumber(ndx) = New clsViewItemInfonumber

                ViewItemInfonumber(ndx).InfoNumber = aInfoNr
                ViewItemInfonumber(ndx).DataType = aDataType
                ViewItemInfonumber(ndx).Gain = aGain
                ViewItemInfonumber(ndx).Offset = aOffset
                ViewItemInfonumber(ndx).Minlimit = aMinlimit
                ViewItemInfonumber(ndx).Maxlimit = aMaxlimit
                ViewItemInfonumber(ndx).VisuPara1 = aVisuPara1
                ViewItemInfonumber(ndx).VisuPara2 = aVisuPara2
                ViewItemInfonumber(ndx).Userdata = 32768
                ViewItemInfonumber(ndx).DataValid = False
                ViewItemInfonumber(ndx).Writedata = 32768
                ViewItemInfonumber(ndx).Busdata = 32768

            End If

        End Sub
        ''' <summary>
        ''' Sets slot ndx directly from a file value: ProjectData becomes busdata, and the slot is
        ''' valid unless busdata is 32768. Userdata and Writedata go to 32768, and Busdata is kept.
        ''' An ndx beyond the array does nothing.
        ''' </summary>
        Public Sub InitViewItem1(ByVal ndx As Integer,
                                                                   ByVal aInfoNr As UInt16,
                                                                                                               ByVal busdata As UInt16)

            If ndx <= ViewItemInfonumber.Length - 1 Then
                If IsNothing(ViewItemInfonumber(ndx)) Then
                    ViewItemInfonumber(ndx) = New clsViewItemInfonumber
                    ViewItemInfonumber(ndx).Busdata = 32768
                End If

                ViewItemInfonumber(ndx).InfoNumber = aInfoNr
                ViewItemInfonumber(ndx).ProjectData = busdata
                ViewItemInfonumber(ndx).Userdata = 32768
                ViewItemInfonumber(ndx).Writedata = 32768
                ViewItemInfonumber(ndx).DataValid = If(busdata = 32768, False, True)

            End If

        End Sub
        ''' <summary>
        ''' Leaves a zero-length array, ready for AddViewItem.
        ''' </summary>
        Public Sub ClearViewItems()
            If ViewItemInfonumber.Length = 0 Then
                Exit Sub
            End If


            For i As Integer = 0 To ViewItemInfonumber.Length - 1
                ViewItemInfonumber(i) = Nothing

            Next

            ReDim ViewItemInfonumber(-1)


        End Sub
        Public Function getanz() As Integer
            Dim anz As Integer = ViewItemInfonumber.Length

            Return anz

        End Function
        ''' <summary>
        ''' Share of valid items in percent, rounded by CInt, which rounds halves to even: 7 of 49
        ''' gives 14, and 1 of 8 (12.5) gives 12.
        ''' </summary>
        Public Function GetProgressStatus() As Integer
            Dim ValuableData As Integer


            For ndx As Integer = 0 To ViewItemInfonumber.Length - 1
                If ViewItemInfonumber(ndx).DataValid Then

                    ValuableData += 1

                End If
            Next

            If ValuableData <> 0 Then
                ValuableData = CInt((ValuableData / ViewItemInfonumber.Length) * 100)
            End If

            Return ValuableData

        End Function

    End Class


End Class
