''' <summary>
''' Interface für den Callback vom DataInterface.
''' </summary>
''' <remarks></remarks>
Public Interface iCallbackDataInterface

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn das Ergebnis der langsamen Datenübergabe vorliegt. 
    ''' Wird der Zugriff wiederholt hinterein
    ''' ausgeführt, wird das Ergebnis nur geliefert, wenn 2 hintereinander stehende Telegramme
    ''' identisches Ergebnis haben. Immer wenn verschiedene Ergebnisse zurückgegeben wurden
    ''' muß das Resultat wiederholt erfragt werden!Nur immer einen @DirectDataContent verwenden.
    ''' @parameter Result - das Ergebnis des Zugriffs siehe: @e_ErrorType.
    ''' @parameter Data -  die Ergebniswerte für die Komponenten, die 
    ''' </summary>
    ''' <param name="Result"></param>
    ''' <param name="Data"></param>
    ''' <remarks></remarks>
    Sub DirectReadResult(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn das Ergebnis der langsamen Datenübergabe vorliegt.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @e_ErrorType</param>
    ''' <remarks>Das Gerät muß sofort auf einen zweiten Auftrag reagieren, daher genügt hier 
    ''' eine Bestätigung des Ergebnisses in 'Result'</remarks>
    Sub DirectWriteResult(ByVal Result As Types.e_ErrorType)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn das Ergebnis der Infonummern vorliegt.
    ''' Wird der Zugriff wiederholt hintereinander ausgeführt, wird die Antwort nur geliefert,
    ''' wenn 2 hintereinander stehende Telegramme identisches Ergebnis haben.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Contents">@InfoNumberContent 
    ''' Es können auch mehrere Infonummern geliefert werden! Nur immer einen @InfoNumberContent verwenden.</param>
    ''' <remarks></remarks>
    Sub ReadInfoNumbersResult(ByVal Result As Types.e_ErrorType, ByRef Contents() As Types.clsInfoNumberContent)

    ''' <summary>
    ''' Die Funktion wird aufgerufen, wenn das Resultat des Schreibzugriffs auf die Infonummern vorliegt.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Contents">@InfoNumberContent 
    ''' Es können auch mehrere Infonummern geliefert werden! Nur immer einen @InfoNumberContent verwenden.</param>
    ''' <remarks></remarks>
    Sub WriteInfoNumbersResult(ByVal Result As Types.e_ErrorType, ByRef Contents() As Types.clsInfoNumberContent)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn das Ergebnis der "Daten austauschen " vorliegt.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Data">die Daten vom Gerät für uns.</param>
    ''' <remarks>Nur Geräte, die gerade am Lesen sind liefern ein Ergebnis. </remarks>
    Sub DataExchangeResult(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn der Programmiermodus ein/aus geschaltet wurde.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Data">das Echo, was das Gerät gesendet hat: 1 bedeutet es ist eingeschaltet, 0 aus.</param>
    ''' <remarks></remarks>
    Sub SetProgrammingModeResult(ByVal Result As Types.e_ErrorType, ByVal Data As Byte)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn das Resultat von der Statusabfrage des Programmiermodus vorliegt.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Progmode">True: eingeschaltet, False: ausgeschaltet</param>
    ''' <param name="AccessLevel">der eingestellte Zugriffslevel vom Gerät</param>
    ''' <param name="Testmode">1 = falls Inbetriebnahmemodus eingeschaltet, 0 = Aus</param>
    ''' <param name="Timeout">Die momentan verbleibende Zeit bis das Programmieren des Gerätes vom Gerät wieder beendet wird</param>
    ''' <remarks></remarks>
    Sub GetModeResult(ByVal Result As Types.e_ErrorType, ByVal Progmode As Boolean, ByVal AccessLevel As Byte, ByVal Testmode As Byte, ByVal Timeout As Byte)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn das Resultat von der Anforderung vom Ack/Nack vorliegt.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="ShortAck">1 = Überlange Ack wird geschickt, 2 = Ack wird geschickt,</param>
    ''' <param name="RandomValue">der Zufallswert als Anforderung für die zu bestätigende Zahl</param>
    ''' <remarks></remarks>
    Sub RequestModeResult(ByVal Result As Types.e_ErrorType, ByVal ShortAck As Boolean, ByVal RandomValue As UInt16)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn der Programmiermodus bestätigt  wurde.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Data">das Echo, was das Gerät gesendet hat: 1 bedeutet es ist eingeschaltet, 0 aus.</param>
    ''' <remarks></remarks>
    Sub ConfirmModeResult(ByVal Result As Types.e_ErrorType, ByVal Data As Byte)

    ''' <summary>
    ''' Die Funktion wird aufgerufen, wenn die Anforderung des Resultat des K8-Telegramm vorliegt.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Data1"></param>
    ''' <param name="Data2"></param>
    ''' <remarks>Je nach Kommando gibt es unterschiedliche Anworten.</remarks>
    Sub ServiceRequestResult(ByVal Result As Types.e_ErrorType, ByVal Data1 As Byte, ByVal Data2 As Byte)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn Sequenz-Daten vom Gerät empfangen wurden.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Data">die Daten vom Gerät für uns.</param>
    ''' <remarks>Nur Geräte, die gerade am Lesen sind liefern ein Ergebnis. </remarks>
    Sub RX(ByVal Result As Types.e_ErrorType, ByVal Data() As Byte)

    ''' <summary>
    ''' Die Funktion wird aufgerufen, wenn die Identifikationsdaten verfügbar sind.
    ''' </summary>
    ''' <param name="Result">Das Ergebnis der Datenabfrage</param>
    ''' <param name="IdentData">Das Objekt mit den Identifikationsdaten</param>
    ''' <remarks></remarks>
    Sub IdentResult(ByVal Result As Types.e_ErrorType, ByVal IdentData As clsIdentifikation)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn die Resultate des K8-Telegramm vorliegt.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Data1"></param>
    ''' <param name="Data2"></param>
    ''' <remarks>Je nach Kommando gibt es unterschiedliche Antworten.</remarks>
    Sub ServiceRequestResponseResult(ByVal Result As Types.e_ErrorType, ByVal TelType As Byte, ByVal Cmd As UInt16, ByVal Para1 As Byte, ByVal Para2 As Byte, ByVal Data1 As Byte, ByVal Data2 As Byte, ByVal Data3 As Byte)

    ''' <summary>
    ''' Die Funktion wird aufgerufen, wenn die Daten vom K9_1 verfügbar sind.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="ID">Die Gruppen-ID für die Kennung des Streamsisgnals</param>
    ''' <param name="Data">der gelesene Inhalt</param>
    ''' <remarks></remarks>
    Sub ReadK9_1_ResponseResult(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Data() As Byte)

    ''' <summary>
    ''' Die Funktion wird aufgerufen, wenn die Daten vom K9_0_ID verfügbar sind.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Contents">der gelesene Inhalt</param>
    ''' <remarks></remarks>
    Sub ReadInfoNumbers_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Contents() As Types.clsInfoNumberContent)

    ''' <summary>
    ''' Die Funktion wird aufgerufen, wenn die Daten vom K10_0_ID verfügbar sind.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Contents">der gelesene Inhalt</param>
    ''' <remarks></remarks>
    Sub WriteInfoNumbers_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Contents() As Types.clsInfoNumberContent)

    ''' <summary>
    ''' Die Funktion wird aufgerufen, wenn die Daten vom K11_0_ID verfügbar sind.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Data"></param>
    ''' <remarks></remarks>
    Sub DirectRead_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Data() As Types.clsDirectDataContent)

    ''' <summary>
    ''' Die Funktion wird aufgerufen, wenn die Daten vom K12_1_ID verfügbar sind.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Data">der gelesene Inhalt</param>
    ''' <remarks></remarks>
    Sub DirectWrite_ID_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByRef Data() As Types.clsDirectDataContent)

    ''' <summary>
    ''' Die Funktion wird aufgerufen,wenn das Resultat von der Statusabfrage des Programmiermodus vorliegt.
    ''' </summary>
    ''' <param name="Result">das Ergebnis des Zugriffs siehe: @ErrorType</param>
    ''' <param name="Progmode">True: eingeschaltet, False: ausgeschaltet</param>
    ''' <param name="AccessLevel">der eingestellte Zugriffslevel vom Gerät</param>
    ''' <param name="Testmode">1 = falls Inbetriebnahmemodus eingeschaltet, 0 = Aus</param>
    ''' <param name="Timeout">Die momentan verbleibende Zeit bis das Programmieren des Gerätes vom Gerät wieder beendet wird</param>
    ''' <remarks></remarks>
    Sub GetIdleServiceResult(ByVal Result As Types.e_ErrorType, ByVal Progmode As Boolean, ByVal AccessLevel As Byte, ByVal Testmode As Byte, ByVal Timeout As Byte)

    ''' <summary>
    ''' Reports a UInt16 Len and the bytes nn and access for the ID, but no payload; payload bytes
    ''' arrive through ReadK9_1_FSOE_Result together with their offset.
    ''' </summary>
    Sub ReadK9_0_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal Len As UInt16, ByVal nn As Byte, ByVal access As Byte)
    ''' <summary>
    ''' Same signature as ReadK9_1_ResponseResult. offset gives the position of Data within the
    ''' stream for ID, so the receiver can place each chunk by its offset.
    ''' </summary>
    Sub ReadK9_1_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Data() As Byte)
    ''' <summary>
    ''' Same shape as ReadK9_0_FSOE_Result, for the K10 side.
    ''' </summary>
    Sub ReadK10_0_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal Len As UInt16, ByVal nn As Byte, ByVal access As Byte)
    ''' <summary>
    ''' Acknowledges a K10_1 write with offset and Anz instead of returning data. Anz is a Byte, so
    ''' one acknowledgement covers at most 255.
    ''' </summary>
    Sub WriteK10_1_FSOE_Result(ByVal Result As Types.e_ErrorType, ByVal ID As UInt16, ByVal offset As UInt16, ByVal Anz As Byte)

End Interface

''' <summary>
''' Interface für den Zugriff auf die Geräte allgemein.
''' </summary>
''' <remarks></remarks>
Public Interface iDataInterface

    ''' <summary>
    ''' Die Funktion wird benötigt, um Datenwerte, die in die Bereiche K0-K6 (XRAM) und K13-K14 (EEPROM)
    ''' eingelagert sind, auszulesen. Da der Zugriff auf diesen Datenbereich sehr langsam geht, sind diese
    ''' Datenbereiche für andere Daten (Statistik, Parameter, ...) der Software vorgesehen. Die Kommunikation
    ''' muß in einen anderen Gerätezustand auf RX umschalten und die Antwort empfangen und mit mehr Protokoll
    ''' ausstatten, als wir benötigen.
    ''' </summary>
    ''' <param name="client">der Client, der Daten anfordert.</param>
    ''' <param name="Command">das Kommando: Wert ist größer oder gleich 20h</param>
    ''' <param name="Address">die Anfangsadresse zum Lesen bzw. Schreiben.</param>
    ''' <param name="Length">die Anzahl der Datenbytes.</param>
    ''' <returns>Das Ergebnis der Funktion, siehe: @ErrorType.
    ''' Anschliessend wird im Client angefordert, ob das Ergebnis vorliegt.</returns>
    ''' <remarks></remarks>
    Function DirectReadRequest(ByVal client As iCallbackDataInterface, ByVal Command As Byte, ByVal Address As UInt16, ByVal Length As Byte) As Types.e_ErrorType

    ''' <summary>
    ''' Die Funktion wird benötigt, um Datenwerte, die in die Bereiche K0-K6 (XRAM) und K13-K14 (EEPROM)
    ''' zu schreiben sind. Da der Zugriff auf diesen Datenbereich sehr langsam geht, sind diese
    ''' Datenbereiche für andere Daten (Statistik, Parameter, ...) der Software vorgesehen. Die Kommunikation
    ''' muß in einen anderen Gerätezustand gewechselt werden (Basis ist hier immer der Zustand RX)
    ''' und darin umschalten, um die Daten zu senden, die Antwort empfangen und mit mehr Protokoll
    ''' ausstatten, als wir benötigen.
    ''' Achtung: Das Format muß vor der Übergabe in Rohdaten umgewandelt werden.
    ''' Bei Eintellzeiger von 79 (Dezimal) handelt es sich um ein UInteger und deshalb ist der höherwertige 
    ''' Teil in der zweiten Adresse 80 abzulegen. 
    ''' </summary>
    ''' <param name="client">der Client, der Daten anfordert.</param>
    ''' <param name="Command">das Kommando: Wert ist größer oder gleich 20h</param>
    ''' <param name="Address">die Anfangsadresse zum Lesen bzw. Schreiben.</param>
    ''' <param name="Data">die Datenbytes.</param>
    ''' <returns>Das Ergebnis der Funktion, siehe: @ErrorType.
    ''' Anschliessend wird im Client angefordert, ob das Ergebnis vorliegt.</returns>
    ''' <remarks></remarks>
    Function DirectWriteRequest(ByVal client As iCallbackDataInterface, ByVal Command As Byte, ByVal Address As UInt16, ByVal Data() As Byte) As Types.e_ErrorType

    ''' <summary>
    ''' The result arrives later in ReadInfoNumbersResult. Because the array is ByRef, the
    ''' implementation may replace the caller's array reference, and the clsInfoNumberContent items
    ''' are objects shared with it.
    ''' </summary>
    Function ReadInfoNumbers(ByVal client As iCallbackDataInterface, ByRef ListOfInfonumbers() As Types.clsInfoNumberContent) As Types.e_ErrorType

    ''' <summary>
    ''' Same as ReadInfoNumbers but for one group ID. ReadInfoNumbers_ID_Result echoes the ID, so a
    ''' reply can be matched to the group that was requested.
    ''' </summary>
    Function ReadInfoNumbers_ID(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByRef ListOfInfonumbers() As Types.clsInfoNumberContent) As Types.e_ErrorType

    ''' <summary>
    ''' Write counterpart of ReadInfoNumbers. The outcome arrives in WriteInfoNumbersResult, which
    ''' takes the same ByRef array type.
    ''' </summary>
    Function WriteInfoNumbers(ByVal client As iCallbackDataInterface, ByRef ListOfInfonumbers() As Types.clsInfoNumberContent) As Types.e_ErrorType

    ''' <summary>
    ''' ID variant of WriteInfoNumbers; WriteInfoNumbers_ID_Result hands the same ID back.
    ''' </summary>
    Function WriteInfoNumbers_ID(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByRef ListOfInfonumbers() As Types.clsInfoNumberContent) As Types.e_ErrorType

    ''' <summary>
    ''' Command and Data go out in one request. According to that callback's remark,
    ''' DataExchangeResult only answers from a device that is currently reading.
    ''' </summary>
    Function DataExchangeRequest(ByVal client As iCallbackDataInterface, ByVal Command As Byte, ByVal Data() As Byte) As Types.e_ErrorType

    ''' <summary>
    ''' The return value only reports the request. The device state comes later as the echo in
    ''' SetProgrammingModeResult: 1 for on, 0 for off.
    ''' </summary>
    Function SetProgrammingMode(ByVal client As iCallbackDataInterface, ByVal OnOff As Boolean) As Types.e_ErrorType

    ''' <summary>
    ''' The answer arrives in GetModeResult with programming mode, access level, test mode and the
    ''' Timeout that remains before the device ends programming on its own.
    ''' </summary>
    Function GetMode(ByVal client As iCallbackDataInterface) As Types.e_ErrorType

    ''' <summary>
    ''' The reply, RequestModeResult, carries the UInt16 RandomValue that the following ConfirmMode
    ''' refers to. ConfirmMode cannot complete a mode that was never requested here.
    ''' </summary>
    Function RequestMode(ByVal client As iCallbackDataInterface, ByVal AccessLevel As Byte, ByVal TestMode As Byte, ByVal Password As UInt16) As Types.e_ErrorType

    ''' <summary>
    ''' Completes the RequestMode step. ConfirmModeResult echoes 1 when the mode is on and 0 when it
    ''' is off.
    ''' </summary>
    Function ConfirmMode(ByVal client As iCallbackDataInterface, ByVal Password As UInt16) As Types.e_ErrorType

    ''' <summary>
    ''' Diese Funktion benötigen wir für die Kompatibilität und sie ist Stand der S50-8 Schnittstelle.
    ''' </summary>
    ''' <param name="client"></param>
    ''' <param name="TelegramType">Telegramm-Typ: 1 - langsamer Zugriff, 2 - schneller Zugriff.</param>
    ''' <param name="CommandCode"></param>
    ''' <param name="Para1"></param>
    ''' <param name="Para2"></param>
    ''' <returns>Das Ergebnis der Funktion, siehe: @ErrorType.
    ''' Anschliessend wird im Client angefordert, ob das Resultat vorliegt.</returns>
    ''' <remarks>Das Ergebnis des ServiceRequests wird dann im CallbackInterface 
    ''' (iCallbackDataInterface.ServicerequestResponse()) geliefert.</remarks>
    Function ServiceK8Request(ByVal client As iCallbackDataInterface, ByVal TelegramType As Byte, ByVal CommandCode As UInt16, ByVal Para1 As Byte, ByVal Para2 As Byte) As Types.e_ErrorType

    ''' <summary>
    ''' Extends ServiceK8Request to up to eleven parameter bytes. Para7 to Para11 are optional, so
    ''' omitted ones reach the implementation as 0 and cannot be told apart from an explicit 0.
    ''' </summary>
    Function ServiceK8EnhancedRequest(ByVal client As iCallbackDataInterface, ByVal TelegramType As Byte, ByVal CommandCode As UInt16, ByVal Para1 As Byte, ByVal Para2 As Byte, ByVal Para3 As Byte, ByVal Para4 As Byte, ByVal Para5 As Byte, ByVal Para6 As Byte, Optional ByVal Para7 As Byte = 0, Optional ByVal Para8 As Byte = 0, Optional ByVal Para9 As Byte = 0, Optional ByVal Para10 As Byte = 0, Optional ByVal Para11 As Byte = 0) As Types.e_ErrorType

    ''' <summary>
    ''' The result arrives in ReadK9_1_ResponseResult with the same ID and the offset, which lets
    ''' the caller place each chunk. Offset, nn and nMax are UInt16, so each is limited to 65535.
    ''' </summary>
    Function ReadK9_1(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByVal Offset As UInt16, ByVal nn As UInt16, ByVal nMax As UInt16) As Types.e_ErrorType

    ''' <summary>
    ''' Takes no offset or length; only the ID selects what is read.
    ''' </summary>
    Function ReadK9_0(ByVal client As iCallbackDataInterface, ByVal ID As UInt16) As Types.e_ErrorType
    ''' <summary>
    ''' Same form as ReadK9_0, for the K10 side.
    ''' </summary>
    Function ReadK10_0(ByVal client As iCallbackDataInterface, ByVal ID As UInt16) As Types.e_ErrorType
    ''' <summary>
    ''' orgText is ByRef, so an implementation may replace the caller's string. Offset, nn and nMax
    ''' have the same UInt16 types as in ReadK9_1.
    ''' </summary>
    Function WriteK10_1(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByVal Offset As UInt16, ByVal nn As UInt16, ByRef orgText As String, ByVal nMax As UInt16) As Types.e_ErrorType
    ''' <summary>
    ''' Byte-array form of WriteK10_1. The array is passed ByVal, so the implementation cannot
    ''' replace the caller's variable, but changes to its elements are visible to the caller.
    ''' </summary>
    Function WriteK10_1_bytes(ByVal client As iCallbackDataInterface, ByVal ID As UInt16, ByVal Offset As UInt16, ByVal nn As UInt16, ByVal orgText() As Byte, ByVal nMax As UInt16) As Types.e_ErrorType

    ''' <summary>
    ''' Returns its UInt16 directly instead of through a callback, and no client is passed.
    ''' </summary>
    Function GetPWForAccessLevel(ByVal iPW As UInt16, ByVal iLevel As Byte) As UInt16

    ''' <summary>
    ''' Received sequence data arrives in RX; according to its remark, only a device that is
    ''' currently reading delivers it.
    ''' </summary>
    Function TX(ByVal client As iCallbackDataInterface, ByVal data() As Byte) As Types.e_ErrorType

    ''' <summary>
    ''' Fragt die Identifikationsdaten ab. Das Ergebnis kommt im iCallbackDataInterface 
    ''' in der Funktion 'IdentResult' an.
    ''' </summary>
    ''' <param name="client">Der DataInterfaceclient</param>
    ''' <returns>Das Ergebnis zum Senden (siehe: @e_ErrorType).</returns>
    ''' <remarks></remarks>
    Function GetIdentData(client As iCallbackDataInterface) As Types.e_ErrorType

    ''' <summary>
    ''' Fragt die Übergang in den Zustand des Statusabruf. Das Ergebnis kommt im 
    ''' iCallbackDataInterface 
    ''' in der Funktion 'GetIdleServiceResult' an. In diesen Zustand gelangt nach einem Reset automatisch bekommen.
    ''' </summary>
    ''' <param name="client">Der DataInterfaceclient</param>
    ''' <returns>Das Ergebnis zum Senden (siehe: @e_ErrorType).</returns>
    ''' <remarks></remarks>
    Function StartIdleService(ByVal client As iCallbackDataInterface) As Types.e_ErrorType

    ''' <summary>
    ''' Liefert die Protokolltyp von der Kommunikation zum Gerät./>
    ''' </summary>
    ''' <returns>Das Ergebnis (siehe: @e_ComType).</returns>
    ''' <remarks></remarks>
    Function GetInterfaceType() As Integer

    ''' <summary>
    ''' Setzt die Seite im EEPROM- bzw XRAM je nach Typ.
    ''' </summary>
    ''' <param name="Page">Die gewünschte Seite</param>
    ''' <returns>Das Ergebnis (siehe: @ResultType).</returns>
    ''' <remarks></remarks>
    Function SetXRAMPageDefault(ByVal client As iCallbackDataInterface, ByVal Page As UInt16, ByVal type As Types.e_CComPageType) As Types.e_ErrorType

    ''' <summary>
    ''' The framework's request queue (serializer) this interface sends through; typed Object
    ''' because the queue type belongs to the main program.
    ''' </summary>
    Property CommInterface() As Object
    ''' <summary>
    ''' The same queue as CommInterface.
    ''' </summary>
    Function GetSerializer() As Object
    ''' <summary>
    ''' Drops the requests still waiting in the queue.
    ''' </summary>
    Sub ClearQueue()
    ''' <summary>
    ''' How many info numbers / direct data bytes one telegram may read or write.
    ''' </summary>
    Property MaxReadInfonumbers() As Integer
    Property MaxWriteInfonumbers() As Integer
    Property MaxReadDirectData() As Integer
    Property MaxWriteDirectData() As Integer


End Interface
