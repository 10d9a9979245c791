''' <summary>
''' Container for the shared enums and data classes; the interfaces in this library refer to each
''' nested type as Types.x.
''' </summary>
Public Class Types

    ''' <summary>
    ''' Carries the same four values as SendMessage2Device and SendMessage2Framework: a sender
    ''' handle, a message number and two Integer parameters.
    ''' </summary>
    Public Class messageEventArgs
        Inherits EventArgs

        Public hndle As Integer
        Public wMessage As Integer
        Public wParam As Integer
        Public lParam As Integer

    End Class

#Region "Enums"

    ''' <summary>
    ''' Varianten der Strukur der Module.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum e_CommStructure
        ''' <summary>
        ''' Das Modul hängt per RS485 an einem Pilz
        ''' </summary>
        ''' <remarks></remarks>
        PLC = 1
        ''' <summary>
        ''' Modul für den Systembus
        ''' </summary>
        ''' <remarks></remarks>
        Oven = 2
        ''' <summary>
        ''' Modul für den Heizzonenbus
        ''' </summary>
        ''' <remarks></remarks>
        Zone = 3
        ''' <summary>
        ''' Das Modul kann je nach Bedarf im Heizzonebus als Heizzone oder als Heizzone
        ''' eine Zone simulieren, da der Regelmodus nichts mit der Heizzonen-Funktion zu tun hat.
        ''' </summary>
        ''' <remarks></remarks>
        PsydoZone = 4
        ''' <summary>
        ''' Modul für den Zonebus
        ''' </summary>
        ''' <remarks></remarks>
        Burner = 5
        ''' <summary>
        ''' Modul für den Aktor-Sensor-Bus  218C (Cabinet-Control)
        ''' </summary>
        ''' <remarks></remarks>
        SensorActor = 6
        ' Names the plug-ins and the main program use for these levels: the root is PLC, a device
        ' directly under it sits at level 2 (the drop check tests the parent's level + 1).
        ToLeft = PLC
        V2_Major = PLC
        PLC_PaaS_GraphIO = PLC
        C0b = Oven
        M0b = Zone
        S0b = PsydoZone
        P = Burner
        CustomAsyncDriver = Oven
        CustomAsyncDriverViaEth = Oven
        Sick_FOPS_Tel = Oven
        Sick_New_FOPS_Tel = Oven
        Sick_FOPS_tel_over_RS232_BreakTerminated = SensorActor
    End Enum

    ''' <summary>
    ''' Each _OPT member is its base member plus 4: PB 2 gives PB_OPT 6, PN 3 gives 7, EIP 4 gives 8
    ''' and MB 5 gives 9.
    ''' </summary>
    Public Enum e_ComInterfaces
        OPT = 1
        PB = 2
        PN = 3
        EIP = 4
        MB = 5
        PB_OPT = 6
        PN_OPT = 7
        EIP_OPT = 8
        MB_OPT = 9
        PROFINET = PN
        EtherNetIP = EIP
        MODBUS_TCP = MB
        Com_PROFI = PB
        Com_ETHERNETIP = EIP
        PC_Ethernet_PN = PN
        PC_Ethernet_EIP = EIP
        Ethernet = 10
        ComInterface_ethernet = Ethernet
        RS232 = 11
        RS_232 = RS232
        PC_RS232 = RS232
        RS_422 = 12
        RS485 = 13
        RS_485 = RS485
        Com_IO = 14
        PLC_PLCSPS = 15
        USB_ComServer = 16
    End Enum

    Public Enum e_Interface_Typ
        Offline = 0
        Ethernet = 1
        Optisch = 2
    End Enum

    ''' <summary>
    ''' Die Fehlertypen als Status eines Elementes nach dem Lesen oder Schreiben.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum e_ErrorType
        ''' <summary>
        ''' Einträge ohne Funktion sind auf "NORESULT" gesetzt.
        ''' </summary>
        ''' <remarks></remarks>
        NORESULT = 0
        ''' <summary>
        ''' InfonumberContent2Item accepts only SUCCESS; every other value leaves the view item as
        ''' it was.
        ''' </summary>
        SUCCESS = 1
        PARAMFAULT = 2
        NOCOMMUNICATION = 3
        NOANSWER = 4
        DEFECTTELEGRAM = 5
        BUSY = 6
        INVERSCRC = 7
        NACK = 8
        ALTES_BUSMODUL = 9
        ' The names the callers use: every success name is SUCCESS, every "no result yet" name is
        ' NORESULT, and the link errors that mean the device is lost are 3, 4 and 5.
        None = NORESULT
        Err_uk = NORESULT
        OK = SUCCESS
        NoError = SUCCESS
        No_Error = SUCCESS
        et_NoErrorOccured = SUCCESS
        er_none = SUCCESS
        Ack = SUCCESS
        InvalidParameter = PARAMFAULT
        NoDeviceID = NOCOMMUNICATION
        Timeout = NOANSWER
        ErrTimeout = NOANSWER
        NoRespond = NOANSWER
        TXRX_Mismatch = DEFECTTELEGRAM
        NotOK = NACK
        WrongResult = 10
        ErrReferencing = 11
        ErrCollision = 12
        WriteError = 13
        WrongAddress = 14
        er_ComPortConfigAnswerTimeOut = 15
        er_ComPortConfigNotImplementedYet = 16
        er_ComPortIncorrectDeviceAddress = 17
        er_ComPortUnknownDefective = 18
    End Enum

    ''' <summary>
    ''' Datentyp (fest definiert)
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum e_BusDataType
        ''' <summary>
        ''' 8-Bit unsigned
        ''' </summary>
        ''' <remarks></remarks>
        dtUChar = 0
        ''' <summary>
        ''' 8-Bit signed
        ''' </summary>
        ''' <remarks></remarks>
        dtSChar = 1
        ''' <summary>
        ''' 16-Bit unsigned
        ''' </summary>
        ''' <remarks></remarks>
        dtUInt = 2
        ''' <summary>
        ''' 16-Bit signed
        ''' </summary>
        ''' <remarks></remarks>
        dtSInt = 3
    End Enum

    ''' <summary>
    ''' Kelvin is 0, so a clsTempAnz.Unit that was never assigned reads as Kelvin, not Celsius.
    ''' </summary>
    Public Enum e_Temp_Unit
        Kelvin = 0
        Celsius = 1
        Fahrenheit = 2
        Unit_K = Kelvin
        Unit_C = Celsius
        Unit_F = Fahrenheit
    End Enum

    ''' <summary>
    ''' Neither member is 0, so a default-initialised value of this type matches no page type.
    ''' </summary>
    Public Enum e_CComPageType
        XRAM = 1
        EEPROM = 2
    End Enum

    Public Enum e_ComType
        SCCOM = 0
        CHIPCOM = 1
    End Enum

    ''' <summary>
    ''' Only Netzwerkname has an explicit value and the rest count up from it, so Kundenextremwerte
    ''' is 26. Inserting a member in the middle shifts every later ID.
    ''' </summary>
    Public Enum e_StreamingIds
        Netzwerkname = 1
        RelSafetyParas
        RelevanteFehler
        Fehlerhistorie
        Geraetebezeichnung
        PruefdatenGeraet
        PruefdatenKomp2
        PruefdatenKomp3
        SafetyParas
        HardwareParas
        PruefParas
        Kromstat
        Kundenstat
        Powermodulstat
        Kromcounter
        Kundencounter
        Kromstati
        Kundenstati
        Kromoutputs
        Kundenoutputs
        FSOE_Master
        FSOE_Slave
        Ereignishist
        Ausgangshist
        Kromextremwerte
        Kundenextremwerte
    End Enum

    Public Enum e_InfoNumbers_ID
        ''' <summary>
        ''' The expression is evaluated at compile time, so the member's value is 427.
        ''' </summary>
        DongleNo = 527 - 100
    End Enum

    ''' <summary>
    ''' Each output member is its input counterpart plus 3, for example TERMINAL_IN 0 and
    ''' TERMINAL_OUT 3.
    ''' </summary>
    Public Enum e_ProcessDataType
        TERMINAL_IN = 0
        SAFETYLINK_IN = 1
        NFS_BUS_IN = 2
        TERMINAL_OUT = 3
        SAFETYLINK_OUT = 4
        NFS_BUS_OUT = 5
    End Enum

    ''' <summary>
    ''' There is no 0 member, so an Integer Key_Type that is still 0 matches none of these.
    ''' </summary>
    Public Enum e_Key_Typ
        none = -1
        Hasp = 1
        Hardlock = 2
    End Enum

    Public Enum e_UserRole
        NotAccepted = 0
        OperatorRole = 1
        MaintenanceRole = 2
        SpecialistRole = 3
        EK_Service = 4
        DeveloperRole = 5
        AdminRole = 6
        ' The names the main program uses. Its menus compare roles by value: Save needs more than
        ' OPERATOR, the Develop menu at least OWNER, user management exactly ADMIN.
        Reader = OperatorRole
        [OPERATOR] = OperatorRole
        OperatingEngineer = MaintenanceRole
        ENGINEER = MaintenanceRole
        serviceTechnican = SpecialistRole
        Expert = SpecialistRole
        ProjectManager = SpecialistRole
        WS_CLEAR = EK_Service
        OWNER = DeveloperRole
        Developer = DeveloperRole
        developerGroup = DeveloperRole
        ADMIN = AdminRole
    End Enum

    ''' <summary>
    ''' The device windows' role gate: writing needs a CurrentUserRole above normal.
    ''' </summary>
    Public Enum userrole
        normal = e_UserRole.[OPERATOR]
    End Enum

    ''' <summary>
    ''' codeswitch, networkname and ipadr take 2, 3 and 4 implicitly. A member added after ipadr
    ''' would become 5 and share its value with NoDevicename without any compiler error.
    ''' </summary>
    Public Enum e_replace_type
        none = 0
        devicename = 1
        codeswitch
        networkname
        ipadr
        NoDevicename = 5
        NoNetworkname = 6
        device = 99
    End Enum

    ''' <summary>
    ''' These are sparse levels, not indices. development is 255, the largest value the Byte
    ''' AccessLevel in GetModeResult can carry.
    ''' </summary>
    Public Enum e_Device_Access
        none = 0
        manualmode = 5
        fsoe = 7
        customer = 10
        service = 20
        ralravio_service = 40
        production = 100
        development = 255
    End Enum

    Public Enum e_MessageId
        [COMMON] = 0
        OFFLINE_ONLINE_STATUS = 1
        LOGIN_CHANGED = 2   'wParam: ID, lParam: state
        NAME_CHANGED = 3
        SAVE_PROTOCOL_FILE = 4
        HW_PARAS_CHANGED = 5
        START_K1 = 6
        IC40_STAT_COUNTER_UPD = 7
        TEMPERATURE_DISPLAY_CHANGED = 8
        DATA_MACADR_READY = 9
        DONGLE_USER_ID_CHANGED = 10

    End Enum

#End Region

    ''' <summary>
    ''' Starts as NORESULT with Content &amp;H8000 (32768).
    ''' </summary>
    Public Class clsInfoNumberContent
        ''' <summary>
        ''' Der Name des Elementes. Durch diese Zuordnung wird eine Kontinuität der
        ''' Elementneinträge erreicht.
        ''' </summary>
        ''' <remarks></remarks>
        Public InfoNumber As UInt16 = 0
        ''' <summary>
        ''' Das Resultat der Funktionen siehe @ErrorType
        ''' </summary>
        ''' <remarks></remarks>
        Public Result As e_ErrorType = e_ErrorType.NORESULT
        ''' <summary>
        ''' Das Ergebnis des Elementes, wie unter @DataFormat formatiert.
        ''' </summary>
        ''' <remarks></remarks>
        Public Content As UInt16 = &H8000

        Public Sub New()

        End Sub

        ''' <summary>
        ''' InfoNumber is kept, so one object can be reused for the same info number and looks
        ''' freshly constructed again.
        ''' </summary>
        Public Sub Reset()
            Result = e_ErrorType.NORESULT
            Content = &H8000
        End Sub
    End Class

    ''' <summary>
    ''' There are no initialisers: Result starts as NORESULT (0), and Adr and Content start as 0.
    ''' </summary>
    Public Class clsDirectDataContent
        Public Cmd As Char
        Public Adr As UInt16
        Public Result As e_ErrorType
        Public Content As Byte
    End Class

    Public Class clsViewItemInfonumber
        Public ProjectData As UInt16 = 0

#Region "Enthält alle Daten eines Infonumbers zur Anzeige"
        ''' <summary>
        ''' Die Arbeitsnummer des Element.
        ''' </summary>
        ''' <remarks></remarks>
        Public InfoNumber As UInt16 = 0
        ''' <summary>
        ''' Das auf dem Bus gelesene Ergebnis des Elementes, wie unter @DataFormat formatiert.
        ''' </summary>
        ''' <remarks></remarks>
        Public Busdata As UInt16 = &H8000
        ''' <summary>
        ''' Das Format des Elementes siehe: @e_BusDataType.
        ''' </summary>
        ''' <remarks></remarks>
        Public DataType As Byte = 0 'e_BusDataType.dtUChar
        ''' <summary>
        ''' Der Verstärkungsfaktor für die Darstellung des Elementes auf dem Display.
        ''' 
        ''' </summary>
        ''' <remarks></remarks>
        Public Gain As Double = 1.0
        ''' <summary>
        ''' Der Offset für die Darstellung des Elementes auf dem Display.
        ''' </summary>
        ''' <remarks></remarks>
        Public Offset As Double = 0.0
        ''' <summary>
        ''' Der Wert für die Darstellung des Elementes auf dem Display in Usereinheit.
        ''' </summary>
        ''' <remarks></remarks>
        Public Userdata As Double = &H8000

        ''' <summary>
        ''' Only a successful match in InfonumberContent2Item sets this; Reset clears it.
        ''' </summary>
        Public DataValid As Boolean = False
        ''' <summary>
        ''' Das zu schreibende Ergebnis des Elementes, wie unter @DataFormat formatiert.
        ''' </summary>
        ''' <remarks></remarks>
        Public Writedata As UInt16 = &H8000

        ''' <summary>
        ''' Der minimale Wert vor der Umrechnung des Elementes auf dem Display.
        ''' </summary>
        ''' <remarks></remarks>
        Public Minlimit As Double = 0.0
        ''' <summary>
        ''' Der maximale Wert des Elementes vor der Umrechnung auf dem Display
        ''' </summary>
        ''' <remarks></remarks>
        Public Maxlimit As Double = UInt16.MaxValue

        ''' <summary>
        ''' Darstellung 1. Bit=0: numerisch, 1: Zahlenumfänge
        ''' </summary>
        ''' <remarks></remarks>
        Public VisuPara1 As UInt16 = 4  '0100b: kein Water,Error oder Alarm = ROOT der Welt
        ''' <summary>
        ''' Nur interner Gebrauch vom Protokollobjekt!
        ''' </summary>
        ''' <remarks></remarks>
        Public VisuPara2 As UInt16 = 0

#End Region

        ''' <summary>
        ''' Copies only when the info number matches and Result is SUCCESS. A mismatch or a failed
        ''' read returns False and leaves Busdata and DataValid unchanged, so an earlier valid value
        ''' stays valid. Content itself is never modified despite ByRef.
        ''' </summary>
        Public Function InfonumberContent2Item(ByRef Content As clsInfoNumberContent) As Boolean
            Dim Result As Boolean = False
            If InfoNumber = Content.InfoNumber And Content.Result = e_ErrorType.SUCCESS Then
                Busdata = Content.Content
                DataValid = True
                Result = True
                ' Debug.Print is compiled only into debug builds.
                Debug.Print(InfoNumber.ToString & ": " & Busdata.ToString)
            End If
            Return Result
        End Function

        ''' <summary>
        ''' Busdata, Userdata and Writedata return to &amp;H8000 (32768). InfoNumber, DataType,
        ''' Gain, Offset, the limits and the VisuPara values are kept.
        ''' </summary>
        Public Sub Reset()
            Busdata = &H8000
            Userdata = &H8000
            DataValid = False
            Writedata = &H8000
            ProjectData = 0
        End Sub
    End Class

    Public Class clsTempAnz
        Public Unit As Integer
        Public UnitText As String

        Public Enum e_TemperatureUnit
            Kelvin = e_Temp_Unit.Kelvin
            Celsius = e_Temp_Unit.Celsius
            Fahrenheit = e_Temp_Unit.Fahrenheit
        End Enum
    End Class

    ''' <summary>
    ''' Every field starts as "", so a partly filled entry passed to LogbookEntry has no Nothing
    ''' fields.
    ''' </summary>
    Public Class clsProjectChanges
        Public Author As String = ""
        Public Company As String = ""
        Public Organization As String = ""
        Public Version As String = ""
        Public Created As String = ""
        Public Description As String = ""
        Public Changed As String = ""
    End Class

End Class
