''' <summary>
''' Interface für den Zugriff auf die Geräte allgemein.
''' </summary>
''' <remarks></remarks>
Public Interface iDevice

    ''' <summary>
    ''' Speichert den momentanen Gerätezustand unter dem Namen  'Filename
    ''' </summary>
    ''' <param name="Filename"></param>
    ''' <returns>Das Ergebnis der Funktion.
    ''' @ResultType </returns>
    ''' <remarks></remarks>
    Function SaveContent(ByVal Filename As String) As Types.e_ErrorType

    ''' <summary>
    ''' Lädt einen gespeicherten Gerätezustand für weitere Bearbeitung.
    ''' </summary>
    ''' <param name="Filename">Name der Geräte-Datei</param>
    ''' <returns>Das Ergebnis der Funktion.
    ''' @ResultType </returns>
    ''' <remarks></remarks>
    Function LoadContent(ByVal Filename As String) As Types.e_ErrorType

    ''' <summary>
    ''' Vergleicht die werte der Infonummern von der Liste "Device.ParameterContent" mit den 
    ''' Busdaten im Element "BusData".
    ''' </summary>
    ''' <returns>Das Ergebnis des Verglecihs: 
    '''          True == die Inhalte sind identisch
    '''          False == die Inhalte sind verschieden.
    ''' </returns>
    ''' <remarks></remarks>
    Function CompareContent() As Boolean

    ''' <summary>
    ''' Die Funktion lädt den Geräte Inhalt vom Gerät in die Liste<Device>.ParameterContent.
    ''' Diese Funktion triggert nicht die Anwendung bzgl. dem gelesenen Inhalt, sondern
    ''' aktiviert den prediodischen Lesezustand im Interface (es wird laufend gelesen) und setzt
    ''' die Schnittstelle, falls möglich in den langsamen Datenaustausch.
    ''' </summary>
    ''' <returns>Das Ergebnis der Funktion: True == die Daten wurden übertragen (Zustand)
    '''          False == die Interface Klasse war am arbeiten und konnte nicht wechseln.</returns>
    ''' <remarks></remarks>
    Function ReadMasterConfig() As Boolean
    ''' <summary>
    ''' Slave counterpart of ReadMasterConfig. Its Boolean is the only direct result; the content
    ''' that is read is not returned here.
    ''' </summary>
    Function ReadSlaveConfig() As Boolean
    ''' <summary>
    ''' The two flags choose independently what is written: True, False writes only the master
    ''' configuration, False, True only the slave configuration, and True, True both.
    ''' </summary>
    Function WriteMasterSlaveConfig(WrMaster As Boolean, WrSlave As Boolean) As Boolean

    ''' <summary>
    ''' Schickt 'wMessage' and das Gerät. Der Port und Zugriff wird dabei vom Gerät erledigt.
    ''' Das Gerät entscheidet, ob überhaupt und welcher Port angesrochen wird.
    ''' Mit 'hndle' kann der 'Client' unterschieden werden, der die Nachricht sendet. 
    ''' Dazu kann die Adresse des Forms benutzt werden.
    ''' Mit 'wPara' und 'lPara' können Inhalte für das Gerät generell geliefert werden.
    ''' </summary>
    ''' <param name="hndle"></param>
    ''' <param name="wMessage"></param>
    ''' <param name="wPara"></param>
    ''' <param name="lPara"></param>
    ''' <remarks></remarks>
    Sub SendMessage2Device(ByVal hndle As Integer, ByVal wMessage As Integer, ByVal wPara As Integer, ByVal lPara As Integer, Optional ByVal sPara As String = Nothing)

    ''' <summary>
    ''' Setzt den Busaccess von außen durch den Framework, da der Booter leicht anders funktioniert.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    WriteOnly Property ConnectedDataInterface() As iDataInterface

#Region "Gerät allgemein"
    ''' <summary>
    ''' Enthält die Identifikationsdaten des momentan connektierten Gerätes
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property Identification() As clsIdentifikation
    ''' <summary>
    ''' Die Temperatureinheit : Kelvin, Celsius, Fahrenheit
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property TempAnz() As Types.clsTempAnz
    ''' <summary>
    ''' Enthält den Typ des Softwareschutzsticks.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property Key_Type() As Integer
    ''' <summary>
    ''' Enthält die User-ID des momentan connektierten Softwareschutzsticks
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property Key_UserID() As UInt16
#End Region

#Region "Parameterdaten"
    ''' <summary>
    ''' Enthält die Parameter des momentan connektierten Gerätes
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property ParameterContent() As List(Of String)
#End Region

#Region "Statistikdaten"
    ''' <summary>
    ''' Enthält die Statistik zum Gerät
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property StatisticsContent() As List(Of String)
    ''' <summary>
    ''' Enthält den Typ der Schnittstelle zum Gerät: siehe @e_Interface_Typ
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property InterfaceTyp() As Integer
    ''' <summary>
    ''' Den Typ des eingeloggten Users
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property CurrentUserRole() As Integer
#End Region

#Region "LOGS"

#Region "K1"
    ''' <summary>
    ''' the key number read by the connected device: n; compare with K1Version
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property K1Typ() As Integer
    ''' <summary>
    ''' Flag that a timer is running fot interval read of K1 values
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property K1_Timer() As Boolean
    ''' <summary>
    ''' the key number from current K1 xml-file: n ; compare with K1Typ
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property K1Version() As Integer
    ''' <summary>
    ''' element K1Elements from the K1xmlFile fo current connected device  
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property K1Loggervalue() As clsK1Logger
    ''' <summary>
    ''' all relevants data from the last file loaded
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Property LogData() As clsLogData

    ''' <summary>
    ''' The folder for WS orders (message 12 carries it too).
    ''' </summary>
    Property WSOrderPath() As String

    ''' <summary>
    ''' The framework's connection monitor that watches this device.
    ''' </summary>
    Property DeviceMonitor() As Object

#End Region

#End Region

End Interface

''' <summary>
''' Interface für den Zugriff von den Geräten auf den Framework.
''' </summary>
''' <remarks></remarks>
Public Interface iFrameworkCallback

    ''' <summary>
    ''' Dieser Aufruf kommt aus dem MDI-Fenster, also einem Kindformular des Frameworks.
    ''' </summary>
    ''' <param name="ID">Der Index zur Identifikation (common.formlist_DEVICE)</param>
    ''' <remarks></remarks>
    Sub frmClosing(ByVal ID As String)

    ''' <summary>
    ''' Dieser Aufruf kommt aus dem MDI-Fenster, also einem Kindformular des Frameworks, wenn
    ''' es den Focus erhält.
    ''' </summary>
    ''' <param name="ID">Der Index zur Identifikation (common.formlist_DEVICE)</param>
    ''' <remarks></remarks>
    Sub frmGotFocus(ByVal ID As String)

    ''' <summary>
    ''' Receives a clsProjectChanges whose string fields default to "", so an entry with only
    ''' Description set still has no Nothing fields.
    ''' </summary>
    Sub LogbookEntry(ByVal Change As Types.clsProjectChanges)

    ''' <summary>
    ''' Die Funktion wird aufgerufen, wenn ein unbehandelte Exception abgefangen werden konnte.
    ''' </summary>
    ''' <param name="ex">Die Exception</param>
    ''' <remarks>Wenn die Framework-Exception im Class Propery "BeLoud" den Wert 'True' hat,
    ''' wird die Exception nach oben durchgereicht, was im Framework zum Debugger führt.</remarks>
    Sub GlobalException(ByVal ex As Exception)

    ''' <summary>
    ''' Schickt 'wMessage' and die 'Clients'. Der Port und Zugriff wird dabei vom Framework erledigt und
    ''' die 'Clients' entscheiden, ob der Port angesrochen wird.
    ''' Mit 'hndle' kann der 'Client' unterschieden werden, der die Nachricht sendet. 
    ''' Dazu kann die Adresse des Forms benutzt werden.
    ''' Mit 'wPara' und 'lPara' können Inhalte für die 'Clients' generell geliefert werden.
    ''' </summary>
    ''' <param name="hndle"></param>
    ''' <param name="wMessage"></param>
    ''' <param name="wPara"></param>
    ''' <param name="lPara"></param>
    ''' <remarks></remarks>
    Sub SendMessage2Framework(ByVal hndle As Integer, ByVal wMessage As Integer, ByVal wPara As Integer, ByVal lPara As Integer)

    ''' <summary>
    ''' Forgets the dongle key state (key type, user ID, HASP access) in the framework.
    ''' </summary>
    Sub ResetKeys()

    ''' <summary>
    ''' 0 stops the framework's connection monitor; any other value sets the interface up again.
    ''' </summary>
    Sub SendRestartInterface(ByVal startorstop As Integer)

    ''' <summary>
    ''' Adds a member to the framework's topology view.
    ''' </summary>
    Sub AddTopologyMember(ByRef Item As System.Windows.Forms.ListViewItem)

End Interface

''' <summary>
''' Interface zum Setzen der Sprache einer DLL.
''' </summary>
''' <remarks></remarks>
Public Interface iSetLanguage

    ''' <summary>
    ''' Defaults to English. clsDLLMLSupport turns en into the namespace "en-EN" and uses every
    ''' other member by its enum name, for example ptBR as "ptBR" and zhHans as "zhHans". Resource
    ''' file names must use these spellings.
    ''' </summary>
    Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en)

End Interface
