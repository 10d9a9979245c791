Imports TalriZo
Imports TalriZo.Types

''' <summary>
''' What the UVC adds to the shared device core: the max-value and time-counter lists and their
''' edits, the event and output (flame histogram) histories streamed as K9 streams 23 and 24, the
''' statistics reset and the K1 logger's temporary CSV.
''' </summary>
Partial Public Class clsDeviceUVC

    Public Const ID_K5_MaxValue As Integer = 12
    Public Const ID_K5_TimeCnt As Integer = 13
    Public Const ID_K5_UserMaxValue As Integer = 14
    Public Const ID_K5_UserTimeCnt As Integer = 15
    Public Const ID_K9_Event As Integer = 23
    Public Const ID_K9_Output As Integer = 24
    ''' <summary>Service command (K8) that resets the overall statistics.</summary>
    Public Const K8_ResetStat As Integer = 2899
    ''' <summary>Bins of the flame histogram (stream 24, four bytes a bin).</summary>
    Public Const AnzOutputBins As Integer = 80
    ''' <summary>Entries of the event history (stream 23, eight bytes an entry).</summary>
    Public Const AnzEvents As Integer = 50

    Public K5MaxValue As clsListInfonumbers
    Public K5TimeCnt As clsListInfonumbers
    Public K5UserMaxValue As clsListInfonumbers
    Public K5UserTimeCnt As clsListInfonumbers

    Public MaxValueEdit As clsListEditVisuItems
    Public TimeCntEdit As clsListEditVisuItems
    Public UserMaxValueEdit As clsListEditVisuItems
    Public UserTimeCntEdit As clsListEditVisuItems

    Public K9_Event_Stream(AnzEvents - 1) As clsK9_Event_Stream
    Public K9_Output_Stream(AnzOutputBins - 1) As UInt32

    Public StateEventRW As eStatePara = eStatePara.None
    Public MessageStateEventRW As String = ""
    Public StateOutputRW As eStatePara = eStatePara.None
    Public MessageStateOutputRW As String = ""

    ''' <summary>
    ''' The K1 logger's temporary CSV: created on the first start, deleted on stop and when the
    ''' window closes.
    ''' </summary>
    Public strTempFile As String
    Private vWriteToFile As Integer

    ''' <summary>
    ''' One event history entry: sEvent 1 device fault, 2 lock-out, 3 blocking, 4 warning,
    ''' 5 operation, 6 flame on, 7 flame off; Std the operating second it happened at.
    ''' </summary>
    Public Class clsK9_Event_Stream
        Public sEvent As Byte
        Public Code As Byte
        Public Std As UInt32
        Public valid As Boolean
    End Class

    ''' <summary>
    ''' Logger state: 1 log each K1 telegram to strTempFile (a header first), 4 pause, 3 stop
    ''' (the temporary file is dropped), 5 copy the temporary CSV to K1Data.Filename.
    ''' </summary>
    Public Property writeToFile() As Integer
        Get
            Return vWriteToFile
        End Get
        Set(ByVal value As Integer)
            vWriteToFile = value
            Select Case value
                Case 1
                    If IsNothing(strTempFile) Then
                        strTempFile = IO.Path.GetTempFileName()
                        IO.File.WriteAllText(strTempFile, "Time;Netzspannung;StatusGeraet;StatusBetrieb;Temperature;FCode;Inputs;Outputs;UV_Signal;UV_Strom;StatusCom;Reserve;Reserve;" & vbCrLf)
                    End If
                Case 3
                    If Not IsNothing(strTempFile) Then
                        Try
                            IO.File.Delete(strTempFile)
                        Catch ex As Exception
                        End Try
                        strTempFile = Nothing
                    End If
                Case 5
                    If Not IsNothing(strTempFile) And Not IsNothing(K1Data) Then
                        If Not String.IsNullOrEmpty(K1Data.Filename) Then IO.File.Copy(strTempFile, K1Data.Filename, True)
                    End If
            End Select
        End Set
    End Property

    ''' <summary>
    ''' One logger record: the time and twelve integers, each field closed by ";" (the logger's
    ''' load splits the whole file on ";").
    ''' </summary>
    Public Sub WriteK1Line()
        If IsNothing(strTempFile) Then Exit Sub
        With K1Data
            IO.File.AppendAllText(strTempFile, DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss.fff") & ";" &
                .Netzspannung & ";" & .StatusGeraet & ";" & .StatusBetrieb & ";" & .Temperature & ";" & .FCode & ";" &
                .Inputs & ";" & .Outputs & ";" & .UV_Signal & ";" & .UV_Strom & ";" & .StatusCom & ";0;0;" & vbCrLf)
        End With
    End Sub

    ''' <summary>
    ''' The fixed max-value and time-counter lists (info numbers as the window's text lists name
    ''' them); each is created once.
    ''' </summary>
    Public Sub InitUVCLists()
        If IsNothing(K1Data) Then K1Data = New clsK1Data
        If IsNothing(K5MaxValue) Then
            Init_ListInfonumbers(K5MaxValue, 3, Listtag.Stat)
            For i As Integer = 0 To 2
                K5MaxValue.InitViewItem(i, 4390 + i, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            Next
        End If
        If IsNothing(K5UserMaxValue) Then
            Init_ListInfonumbers(K5UserMaxValue, 3, Listtag.UserStat)
            For i As Integer = 0 To 2
                K5UserMaxValue.InitViewItem(i, 4393 + i, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            Next
        End If
        If IsNothing(K5TimeCnt) Then
            Init_ListInfonumbers(K5TimeCnt, 4, Listtag.Stat)
            K5TimeCnt.InitViewItem(0, 4370, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            K5TimeCnt.InitViewItem(1, 4371, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            K5TimeCnt.InitViewItem(2, 4386, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            K5TimeCnt.InitViewItem(3, 4387, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
        End If
        If IsNothing(K5UserTimeCnt) Then
            Init_ListInfonumbers(K5UserTimeCnt, 4, Listtag.UserStat)
            K5UserTimeCnt.InitViewItem(0, 4372, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            K5UserTimeCnt.InitViewItem(1, 4373, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            K5UserTimeCnt.InitViewItem(2, 4388, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
            K5UserTimeCnt.InitViewItem(3, 4389, 2, 1.0, 0.0, 0.0, 65535.0, 5, 0)
        End If
        For i As Integer = 0 To K9_Event_Stream.Length - 1
            If IsNothing(K9_Event_Stream(i)) Then K9_Event_Stream(i) = New clsK9_Event_Stream
        Next
    End Sub

    ''' <summary>The user max values and time counters, read beside the user statistics.</summary>
    Public Function StartReadUserMaxTime() As Boolean
        InitUVCLists()
        Return StartReadInfoNrList(K5UserMaxValue, ID_K5_UserMaxValue, "") And StartReadInfoNrList(K5UserTimeCnt, ID_K5_UserTimeCnt, "")
    End Function

    ''' <summary>The overall max values and time counters, read beside the statistics.</summary>
    Public Function StartReadMaxTime() As Boolean
        InitUVCLists()
        Return StartReadInfoNrList(K5MaxValue, ID_K5_MaxValue, "") And StartReadInfoNrList(K5TimeCnt, ID_K5_TimeCnt, "")
    End Function

    Public Function StartReadEvent() As Boolean
        Dim ret As Boolean
        InitUVCLists()
        For i As Integer = 0 To K9_Event_Stream.Length - 1
            K9_Event_Stream(i).valid = False
        Next
        ret = CBool(myDataInterface.ReadK9_1(Me, ID_K9_Event, 0, 8, AnzEvents * 8))
        If ret Then
            StateEventRW = eStatePara.Reading
        Else
            StateEventRW = eStatePara.Abort
            MessageStateEventRW = "Error in StartReadEvent"
        End If
        Return ret
    End Function

    Public Function StartReadOutputHistory() As Boolean
        Dim ret As Boolean
        ret = CBool(myDataInterface.ReadK9_1(Me, ID_K9_Output, 0, 4, AnzOutputBins * 4))
        If ret Then
            StateOutputRW = eStatePara.Reading
        Else
            StateOutputRW = eStatePara.Abort
            MessageStateOutputRW = "Error in StartReadOutputHistory"
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Same chain as the user statistics reset, with service command K8_ResetStat.
    ''' </summary>
    Public Function StartResetStat() As Boolean
        Need_ProgMode_ON = False
        Need_Accesslevel = 10

        myDataInterface.GetMode(Me)
        StateStatRW = eStatePara.Writing
        Return True
    End Function

    ''' <summary>
    ''' Answers of the UVC's own info-number lists; True when ID was one of them.
    ''' </summary>
    Private Function SetUVCListResult(ByVal ID As UInt16, ByVal C() As clsInfoNumberContent) As Boolean
        Select Case ID
            Case ID_K5_MaxValue
                SetInfoNumberToList(K5MaxValue, C)
            Case ID_K5_TimeCnt
                SetInfoNumberToList(K5TimeCnt, C)
            Case ID_K5_UserMaxValue
                SetInfoNumberToList(K5UserMaxValue, C)
            Case ID_K5_UserTimeCnt
                SetInfoNumberToList(K5UserTimeCnt, C)
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Stream 23: event entries of 8 bytes (event type, code, two reserve bytes, operating second
    ''' as little-endian UInt32); stream 24: histogram bins of 4 bytes (little-endian UInt32).
    ''' Each packet carries its own offset; the last one finishes the read.
    ''' </summary>
    Private Sub ReadUVCStreams(ByVal ID As UInt16, ByVal offset As UInt16, ByVal Data() As Byte)
        Dim ndx As Integer
        If ID = ID_K9_Event Then
            InitUVCLists()
            ndx = offset \ 8
            If Data.Length >= 8 And ndx < K9_Event_Stream.Length Then
                K9_Event_Stream(ndx).sEvent = Data(0)
                K9_Event_Stream(ndx).Code = Data(1)
                K9_Event_Stream(ndx).Std = clc4ByteToUINT32(Data(4), Data(5), Data(6), Data(7))
                K9_Event_Stream(ndx).valid = True
            End If
            If ndx >= K9_Event_Stream.Length - 1 Then StateEventRW = eStatePara.ReadingReady
        End If
        If ID = ID_K9_Output Then
            ndx = offset \ 4
            If Data.Length >= 4 And ndx < K9_Output_Stream.Length Then
                K9_Output_Stream(ndx) = clc4ByteToUINT32(Data(0), Data(1), Data(2), Data(3))
            End If
            If ndx >= K9_Output_Stream.Length - 1 Then StateOutputRW = eStatePara.ReadingReady
        End If
    End Sub

End Class
