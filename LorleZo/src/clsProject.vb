Imports System.IO
Imports System.Xml.Linq
Imports TalriZo
Imports TalriZo.Types

''' -----------------------------------------------------------------------------
''' Project	 : LorleZo
''' Class	 : clsProject
''' -----------------------------------------------------------------------------
''' <summary>
''' Das geöffnete Projekt: Projektdaten, Logbuch und die Geräte der Topologie.
''' Projektdatei (XML): &lt;Project&gt;&lt;Info .../&gt;&lt;Logbook&gt;&lt;Change .../&gt;&lt;/Logbook&gt;
''' &lt;Devices&gt;&lt;Device ...&gt;&lt;Identification .../&gt;&lt;/Device&gt;&lt;/Devices&gt;&lt;/Project&gt;.
''' Der Inhalt jedes Gerätes steht daneben im Ordner &lt;Projektname&gt;, Datei &lt;Key&gt;.dev.
''' </summary>
''' -----------------------------------------------------------------------------
Public Class clsProject

    ''' <summary>
    ''' Holds the project's header data and logbook. Clean replaces the whole object, which resets
    ''' ProjectPath to "" as well.
    ''' </summary>
    Public Class clsProjectInfo
        ''' <summary>Full name of the project file (…\name.xml); "" while not saved.</summary>
        Public ProjectPath As String = ""
        ''' <summary>The name chosen in the save dialog (with its folder).</summary>
        Public ProjectName As String = ""
        Public Author As String = ""
        Public Company As String = ""
        Public Organization As String = ""
        Public Version As String = ""
        Public Created As String = ""
        Public Description As String = ""
        Public Changed As String = ""
        ''' <summary>The logbook, oldest first.</summary>
        Public Changes As New List(Of clsProjectChanges)

        ''' <summary>The folder beside the project file that holds the device files.</summary>
        Public Function GetProjectDeviceDir() As String
            ' The folder is built from the folder of ProjectPath and the name that GetFileName
            ' gives for ProjectName. LoadProjectFile sets ProjectName to the loaded file's name
            ' for this reason.
            Return Path.Combine(GetPath(ProjectPath), GetFileName(ProjectName))
        End Function
    End Class

    ''' <summary>
    ''' The order of Devices is the order in the project file. Searches return the first match, so
    ''' that order decides between duplicates.
    ''' </summary>
    Public Info As New clsProjectInfo
    Public Devices As New List(Of clsDevice)
    ''' <summary>
    ''' Set by RemoveDeviceByKey and InsertProjectChange; cleared by a successful write or load and
    ''' by Clean.
    ''' </summary>
    Public FlagEdited As Boolean = False
    Public DontCommunicate As Boolean = False

    ''' <summary>
    ''' A linear search that returns the first device with the key, or Nothing. With duplicate keys
    ''' the later devices are never found.
    ''' </summary>
    Public Function SearchDeviceByKey(ByVal Key As String) As clsDevice
        For Each d As clsDevice In Devices
            If d.Key = Key Then Return d
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The project device the monitor reports (bFound: found or lost, both matched alike): the
    ''' same identification, or the same MAC address, or the same ident and serial number. The
    ''' root (PLC) is no device on the link and is never returned.
    ''' </summary>
    Public Function SearchDeviceByIdent(ByVal ident As clsIdentifikation, ByVal bFound As Boolean) As clsDevice
        If IsNothing(ident) Then Return Nothing
        For Each d As clsDevice In Devices
            ' Skipped are devices without an instance (their plug-in was missing) and the root,
            ' whose ParentKey is "".
            If IsNothing(d.Instance) OrElse d.ParentKey = "" Then Continue For
            Dim id As clsIdentifikation = d.Instance.Identification
            ' The checks run in order: the same object first, then an equal non-empty MAC address,
            ' then a non-zero serial number together with an equal ident number. The first device
            ' that passes any check is returned.
            If id Is ident Then Return d
            If GetMac(id) <> "" AndAlso GetMac(id) = GetMac(ident) Then Return d
            If id.SerialNr <> 0 AndAlso id.SerialNr = ident.SerialNr AndAlso id.IdentNr = ident.IdentNr Then Return d
        Next
        Return Nothing
    End Function

    Private Function GetMac(ByVal id As clsIdentifikation) As String
        ' Entry 3 of CommParameters is compared as the MAC address. A short array, a Nothing array
        ' or a Nothing entry gives "", and "" never matches because of the check in
        ' SearchDeviceByIdent.
        If IsNothing(id.CommParameters) OrElse id.CommParameters.Length < 4 OrElse IsNothing(id.CommParameters(3)) Then Return ""
        ' Upper case makes "0a:1b" and "0A:1B" compare equal.
        Return UCase(id.CommParameters(3))
    End Function

    ''' <summary>
    ''' Adds the device; bReplace = True puts it in the place of a device with the same key.
    ''' </summary>
    Public Sub InsertDevice(ByVal dev As clsDevice, ByVal bReplace As Boolean)
        ' Without bReplace, or when the key is new, the device is appended. A duplicate key then
        ' exists twice, and SearchDeviceByKey keeps finding the older one.
        Dim old As clsDevice = SearchDeviceByKey(dev.Key)
        If Not IsNothing(old) And bReplace Then
            ' The new device takes the old one's index, so the list order and the order in the
            ' file stay the same.
            Devices(Devices.IndexOf(old)) = dev
        Else
            Devices.Add(dev)
        End If
    End Sub

    ''' <summary>Removes the device and every device below it.</summary>
    Public Sub RemoveDeviceByKey(ByVal Key As String)
        Dim dev As clsDevice = SearchDeviceByKey(Key)
        If IsNothing(dev) Then Exit Sub
        ' FindAll returns a separate list, so removing from Devices during the loop is allowed.
        ' The recursion removes grandchildren before their parent.
        For Each child As clsDevice In Devices.FindAll(Function(d) d.ParentKey = Key)
            RemoveDeviceByKey(child.Key)
        Next
        ' A key that is not found leaves the list and FlagEdited untouched.
        Devices.Remove(dev)
        FlagEdited = True
    End Sub

    Public Sub InsertProjectChange(ByVal Change As clsProjectChanges)
        Info.Changes.Add(Change)
        FlagEdited = True
    End Sub

    ''' <summary>Closes the project: no devices, no path, not edited.</summary>
    Public Sub Clean()
        ' Only the list is cleared: the device objects and their data interfaces are not closed
        ' here.
        Devices.Clear()
        Info = New clsProjectInfo
        FlagEdited = False
    End Sub

    ''' <summary>
    ''' Writes the project file and each device's content into the project's device folder.
    ''' </summary>
    Public Function WriteProjectFile(ByVal FileName As String) As Boolean
        Try
            ' The file order is Info, Logbook, Devices. LoadProjectFile reads each section by
            ' element name, so that order is not required when reading.
            Dim root As New XElement("Project")
            root.Add(New XElement("Info",
                New XAttribute("ProjectName", Info.ProjectName),
                New XAttribute("Author", Info.Author),
                New XAttribute("Company", Info.Company),
                New XAttribute("Organization", Info.Organization),
                New XAttribute("Version", Info.Version),
                New XAttribute("Created", Info.Created),
                New XAttribute("Description", Info.Description),
                New XAttribute("Changed", Info.Changed)))
            Dim logbook As New XElement("Logbook")
            For Each c As clsProjectChanges In Info.Changes
                logbook.Add(New XElement("Change",
                    New XAttribute("Author", c.Author), New XAttribute("Company", c.Company),
                    New XAttribute("Organization", c.Organization), New XAttribute("Version", c.Version),
                    New XAttribute("Created", c.Created), New XAttribute("Description", c.Description),
                    New XAttribute("Changed", c.Changed)))
            Next
            root.Add(logbook)

            ' Built with the same expression as in LoadProjectFile, so the .dev files written here
            ' are found again on load. CreateDirectory does nothing if the folder already exists.
            Dim sDeviceDir As String = Path.Combine(GetPath(FileName), GetFileName(FileName))
            Directory.CreateDirectory(sDeviceDir)
            Dim xDevices As New XElement("Devices")
            For Each d As clsDevice In Devices
                ' Position is stored as its integer value and read back with CType. The name goes
                ' through XmlText, so padding characters are lost.
                Dim x As New XElement("Device",
                    New XAttribute("Key", d.Key),
                    New XAttribute("ParentKey", d.ParentKey),
                    New XAttribute("DeviceTool", d.DeviceTool.Info.Name),
                    New XAttribute("VariantNumber", d.VariantNumber),
                    New XAttribute("Position", CInt(d.Position)),
                    New XAttribute("Name", XmlText(d.Name)),
                    New XAttribute("ComParam", d.ComParam))
                If Not IsNothing(d.Instance) Then
                    ' A device without an instance is written without an Identification element;
                    ' on load XmlToIdent then leaves the new instance's identification as it is.
                    x.Add(IdentToXml(d.Instance.Identification))
                    ' Only devices below the root get a content file; the root is saved with its
                    ' identification only.
                    If d.ParentKey <> "" Then
                        ' A device whose values differ from its project data (CompareContent) keeps
                        ' the file its window's Save wrote; a save to another folder takes it along.
                        Dim sFile As String = Path.Combine(sDeviceDir, d.Key & ".dev")
                        Dim sSaved As String = Path.Combine(d.Instance.Identification.sProjectFolder, d.Key & ".dev")
                        ' The content is written anew when CompareContent returns True or when no
                        ' file exists at the saved path. Otherwise the saved file is copied, and
                        ' only if the target is missing. When both paths are the same, nothing is
                        ' copied.
                        If d.Instance.CompareContent() Or Not File.Exists(sSaved) Then
                            If d.Instance.SaveContent(sFile) <> e_ErrorType.NoError Then
                                ' A failed device save is only reported: the loop goes on, and the
                                ' project file is still written and True returned.
                                MessageBox.Show("Error saving: " & sFile)
                            End If
                        ElseIf Not File.Exists(sFile) Then
                            File.Copy(sSaved, sFile)
                        End If
                    End If
                End If
                xDevices.Add(x)
            Next
            root.Add(xDevices)
            ' FlagEdited is cleared only after the file has been saved. On an exception it keeps
            ' its value and False is returned.
            root.Save(FileName)
            FlagEdited = False
            Return True
        Catch ex As Exception
            GlobalCatch(ex)
            MessageBox.Show("Error saving project " & FileName & ": " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the project file: each device gets its plug-in, a new instance with the stored
    ''' identification, a data interface on the monitor and the content of its .dev file.
    ''' A file that is not a project leaves the project empty.
    ''' </summary>
    Public Function LoadProjectFile(ByVal FileName As String) As Boolean
        Dim doc As XDocument
        Try
            ' An unreadable or malformed file is not thrown to the caller; it is turned into a
            ' Nothing document.
            doc = XDocument.Load(FileName)
        Catch ex As Exception
            GlobalCatch(ex)
            doc = Nothing
        End Try
        ' On failure Clean runs, so the project is empty afterwards, not partly loaded.
        If IsNothing(doc) OrElse doc.Root.Name.LocalName <> "Project" Then
            MessageBox.Show(Trans.Msg("msgNoProjectFile", "Not a project file:") & " " & FileName)
            Clean()
            Return False
        End If

        ' Only the lists are cleared. The Info fields are overwritten from the file, and an
        ' attribute that is missing yields Nothing.
        Devices.Clear()
        Info.Changes.Clear()
        Dim xInfo As XElement = doc.Root.Element("Info")
        If Not IsNothing(xInfo) Then
            Info.ProjectName = xInfo.@ProjectName
            Info.Author = xInfo.@Author
            Info.Company = xInfo.@Company
            Info.Organization = xInfo.@Organization
            Info.Version = xInfo.@Version
            Info.Created = xInfo.@Created
            Info.Description = xInfo.@Description
            Info.Changed = xInfo.@Changed
        End If
        ' The device folder is named after the file as it is now, wherever it was saved.
        Info.ProjectName = FileName
        ' Elements over a sequence collects the Change elements of every Logbook element, in
        ' document order.
        For Each x As XElement In doc.Root.Elements("Logbook").Elements("Change")
            Dim c As New clsProjectChanges
            c.Author = x.@Author
            c.Company = x.@Company
            c.Organization = x.@Organization
            c.Version = x.@Version
            c.Created = x.@Created
            c.Description = x.@Description
            c.Changed = x.@Changed
            Info.Changes.Add(c)
        Next

        Dim sDeviceDir As String = Path.Combine(GetPath(FileName), GetFileName(FileName))
        For Each x As XElement In doc.Root.Elements("Devices").Elements("Device")
            Dim dev As New clsDevice
            dev.Key = x.@Key
            dev.ParentKey = x.@ParentKey
            ' The numeric attributes are converted with CInt, so a missing or non-numeric value
            ' throws here; that exception is not caught in this function.
            dev.VariantNumber = CInt(x.@VariantNumber)
            dev.Position = CType(CInt(x.@Position), e_CommStructure)
            dev.Name = x.@Name
            dev.ComParam = x.@ComParam
            ' The lookup with the variant number comes first. Only if it fails is the tool taken
            ' by name alone; if that fails too, the device is left out of the project.
            dev.DeviceTool = DeviceTools.GetDeviceToolByName(x.@DeviceTool, dev.VariantNumber)
            If IsNothing(dev.DeviceTool) Then dev.DeviceTool = DeviceTools.GetDeviceToolByName(x.@DeviceTool)
            If IsNothing(dev.DeviceTool) Then
                MessageBox.Show("Device-Dll(" & x.@DeviceTool & ") is missing: " & dev.Key)
                Continue For
            End If
            dev.Instance = dev.DeviceTool.GetNewDevice(dev.VariantNumber)
            XmlToIdent(x.Element("Identification"), dev.Instance.Identification)
            dev.Instance.Identification.sDeviceKey = dev.Key
            dev.Instance.Identification.sProjectFolder = sDeviceDir
            ' Only devices below the root get a data interface. With the serial monitor,
            ' Monitor.Item returns the one shared serializer whatever the identification. When no
            ' monitor exists, the interface stays without a serializer and is not registered as a
            ' client.
            If dev.ParentKey <> "" Then
                dev.DataInterface = New clsDataInterfaceChipCom
                If Not IsNothing(Monitor) Then dev.DataInterface.CommInterface = Monitor.Item(dev.Instance.Identification)
                dev.Instance.ConnectedDataInterface = dev.DataInterface
                If Not IsNothing(dev.DataInterface.CommInterface) Then dev.DataInterface.CommInterface.AddClient(dev.DataInterface)
                ' A .dev file takes precedence; a .devt file is loaded only when no .dev file
                ' exists. Without either file the instance keeps its default content.
                If File.Exists(Path.Combine(sDeviceDir, dev.Key & ".dev")) Then
                    dev.Instance.LoadContent(Path.Combine(sDeviceDir, dev.Key & ".dev"))
                ElseIf File.Exists(Path.Combine(sDeviceDir, dev.Key & ".devt")) Then
                    dev.Instance.LoadContent(Path.Combine(sDeviceDir, dev.Key & ".devt"))
                End If
            End If
            Devices.Add(dev)
        Next
        FlagEdited = False
        Return True
    End Function

    ''' <summary>
    ''' Baustand is stored as its character code, which ChrW in XmlToIdent turns back into the
    ''' character. Each CommParameter becomes its own child element, in array order, so entry 3 (the
    ''' MAC) keeps its index.
    ''' </summary>
    Private Function IdentToXml(ByVal id As clsIdentifikation) As XElement
        Dim x As New XElement("Identification",
            New XAttribute("FWString", XmlText(id.FWString)),
            New XAttribute("HWVariante", XmlText(id.HWVariante)),
            New XAttribute("IdentNr", id.IdentNr),
            New XAttribute("Baustand", AscW(id.Baustand)),
            New XAttribute("KW", id.KW),
            New XAttribute("Jahr", id.Jahr),
            New XAttribute("SerialNr", id.SerialNr),
            New XAttribute("Geraetetyp", id.Geraetetyp),
            New XAttribute("GeraeteSubtyp", id.GeraeteSubtyp),
            New XAttribute("KundenVariante", id.KundenVariante),
            New XAttribute("FSoE_active", id.FSoE_active),
            New XAttribute("Geraetename", XmlText(id.Geraetename)),
            New XAttribute("CodierschalterAdr", id.CodierschalterAdr),
            New XAttribute("InternalName", XmlText(id.InternalName)),
            New XAttribute("DefaultName", XmlText(id.DefaultName)),
            New XAttribute("NetzwerkName", XmlText(id.NetzwerkName)),
            New XAttribute("HWConfigStr", XmlText(id.HWConfigStr)))
        If Not IsNothing(id.CommParameters) Then
            For Each s As String In id.CommParameters
                x.Add(New XElement("CommParameter", XmlText(s)))
            Next
        End If
        Return x
    End Function

    ''' <summary>The text without the characters XML cannot hold (device names are padded with Chr(0)).</summary>
    Private Function XmlText(ByVal s As String) As String
        If IsNothing(s) Then Return ""
        ' Keeps characters from code 32 upwards plus tab, CR and LF. Example: "AB" followed by two
        ' Chr(0) becomes "AB". Nothing becomes "".
        Return New String(s.Where(Function(c) AscW(c) >= 32 Or c = vbTab Or c = vbCr Or c = vbLf).ToArray)
    End Function

    Private Sub XmlToIdent(ByVal x As XElement, ByVal id As clsIdentifikation)
        ' A device written without an instance has no Identification element; its identification
        ' then stays as the plug-in created it.
        If IsNothing(x) Then Exit Sub
        id.FWString = x.@FWString
        id.HWVariante = x.@HWVariante
        id.IdentNr = CUInt(x.@IdentNr)
        id.Baustand = ChrW(CInt(x.@Baustand))
        id.KW = CInt(x.@KW)
        id.Jahr = CInt(x.@Jahr)
        id.SerialNr = CUInt(x.@SerialNr)
        id.Geraetetyp = CInt(x.@Geraetetyp)
        id.GeraeteSubtyp = CInt(x.@GeraeteSubtyp)
        id.KundenVariante = CInt(x.@KundenVariante)
        id.FSoE_active = CInt(x.@FSoE_active)
        id.Geraetename = x.@Geraetename
        id.CodierschalterAdr = CUShort(x.@CodierschalterAdr)
        id.InternalName = x.@InternalName
        id.DefaultName = x.@DefaultName
        id.NetzwerkName = x.@NetzwerkName
        id.HWConfigStr = x.@HWConfigStr
        Dim l As New List(Of String)
        For Each c As XElement In x.Elements("CommParameter")
            l.Add(c.Value)
        Next
        ' CommParameters is replaced only when at least one element was read, so an empty list
        ' leaves the instance's own value in place.
        If l.Count > 0 Then id.CommParameters = l.ToArray
    End Sub

End Class
