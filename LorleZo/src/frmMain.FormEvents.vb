' Starts up, logs in and manages the child windows of the main MDI form. Loading first prepares
' the key object and INI settings, writing defaults and asking for a language on the first run. It
' then applies the language, view and temperature settings, blocks a second instance, enforces a
' login and loads the device tools. Finally it either reopens the most recent project or inserts a
' default PLC device. OpenNewForm creates or refocuses child windows, keyed in frmCollection and
' mirrored as tabs in TabControl1. UserLogin derives the user role from HL_Type and, when Key_Type
' is above -1, re-enables CyclicTimer.
Imports System.IO
Imports LorleZo.Types
Imports TalriZo
Imports TalriZo.Types
Imports Microsoft.VisualBasic.ApplicationServices
Imports LorleZo.ClsIni.clsUserManagement

Partial Public Class frmMain
    Inherits Form
    Implements iFrameworkCallback
    Implements iSetLanguage
    Implements iConnectionMonitorEvent

#Region "Member-Variables"
#End Region

#Region "Form-Specific Functions"

    ''' <summary>
    ''' Returns the key state to "no key": the type fields become -1 and the user and access fields
    ''' become 0. With Key_Type at -1, UserLogin leaves CyclicTimer disabled afterwards.
    ''' </summary>
    Public Sub ResetKeys() Implements iFrameworkCallback.ResetKeys
        Key_Type = -1
        Key_UserID = 0
        HaspAccess = 0
        HL_Type = -1
        HL_Access = 0
    End Sub

#End Region

#Region "Form-Events"
    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Whether the form may close is decided by Beenden; a False result cancels the close and
        ' keeps the form open.
        e.Cancel = Not Beenden()
    End Sub


    ''' <summary>
    ''' Maps a two-letter code from the INI to the language enum, for example "fr" to Französisch
    ''' and "gr" to Griechisch. Any other value, including an empty one, shows a notice and falls
    ''' back to Englisch, so the caller always gets a valid enum.
    ''' </summary>
    Private Function GeteLanguage(sLang As String) As clsDLLMLSupport.eLanguage
        Dim lng As clsDLLMLSupport.eLanguage
        Select Case sLang
            Case "de"
                lng = clsDLLMLSupport.eLanguage.Deutsch
            Case "en"
                lng = clsDLLMLSupport.eLanguage.Englisch
            Case "fr"
                lng = clsDLLMLSupport.eLanguage.Französisch
            Case "it"
                lng = clsDLLMLSupport.eLanguage.Italienisch
            Case "es"
                lng = clsDLLMLSupport.eLanguage.Spanisch
            Case "pt"
                lng = clsDLLMLSupport.eLanguage.Portugiesisch
            Case "gr"
                lng = clsDLLMLSupport.eLanguage.Griechisch
            Case "tr"
                lng = clsDLLMLSupport.eLanguage.Türkisch
            Case Else
                MessageBox.Show("Language: " & sLang & " ? Switch to language English!")
                lng = clsDLLMLSupport.eLanguage.Englisch
        End Select
        Return lng
    End Function

    ''' <summary>
    ''' True only when each of the five DLLs exists either in the startup folder or in the fixed
    ''' package folder; one file missing in both places gives False. Because non-short-circuit
    ''' And/Or are used, every File.Exists call runs even after the result is settled.
    ''' </summary>
    Public Function HASP_Files_OK() As Boolean
        Dim sWin86 As Boolean = False
        sWin86 = (File.Exists(Application.StartupPath & "\hasp_net_windows.dll") Or File.Exists("C:\projects\Tools\BCSoft4\packages\Dongle\hasp_net_windows.dll")) _
                And (File.Exists(Application.StartupPath & "\apidsp_windows.dll") Or File.Exists("C:\projects\Tools\BCSoft4\packages\Dongle\apidsp_windows.dll")) _
                And (File.Exists(Application.StartupPath & "\apidsp_windows_x64.dll") Or File.Exists("C:\projects\Tools\BCSoft4\packages\Dongle\apidsp_windows_x64.dll")) _
                And (File.Exists(Application.StartupPath & "\hasp_windows_109160.dll") Or File.Exists("C:\projects\Tools\BCSoft4\packages\Dongle\hasp_windows_109160.dll")) _
                And (File.Exists(Application.StartupPath & "\hasp_windows_x64_109160.dll") Or File.Exists("C:\projects\Tools\BCSoft4\packages\Dongle\hasp_windows_x64_109160.dll"))

        Return sWin86
    End Function

    Public Function HL_Files_OK() As Boolean
        ' Same two-location rule as HASP_Files_OK, but for a single DLL.
        Return File.Exists(Application.StartupPath & "\HL_DLL.dll") Or File.Exists("C:\projects\Tools\BCSoft4\packages\Dongle\HL_DLL.dll")
    End Function


    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The device id string and a fresh clsHaspKey are set before Find_Device_By_VID_PID runs.
        VID_PID_device = "VID_0529&PID_0001"
        HaspKey = New clsHaspKey
        Find_Device_By_VID_PID()

        ' INI must be initialized before any INI(...) read below; the rest of this method depends
        ' on the keys it provides.
        INI.Init(False)

        ' No INI file found means a first run: the language dialog decides the language, and every
        ' key read later in this method gets a default, so those reads find a value. Only an
        ' English choice gives "en"; any other choice is stored as "de".
        If INI.Variables.bIniFound = False Then
            Dim Dlg As New frmLangDlg
            Dlg.ShowDialog()
            If Dlg.iLang = clsDLLMLSupport.eLanguage.Englisch Then
                INI("Language") = "en"
            Else
                INI("Language") = "de"
            End If
            INI("Topology_Pos") = "Left"
            INI("Topology_Visible") = "Yes"
            INI("Catalog_Visible") = "No"
            INI("TelegramMoni_Visible") = "Yes"

            INI("ProjectDialog_Visible") = "Yes"

            INI("Unit_Temp") = "C"
            INI("ComInterface") = "Serial"
            INI("WindowState") = "Maximized"
            INI("PanelLeftWidth") = "199"

            INI("WSOrderCBFF") = ""

            ' A first run starts with the Project-Manager user and role; the login check further
            ' down compares this user against the developer user name.
            INI.UserManagement.CurrentUser.Name = "Project-Manager"
            INI.UserManagement.CurrentUser.Role = e_UserRole.ProjectManager

        End If

        ' The stored language becomes CurrentLanguageMain, which OpenNewForm later passes to
        ' device forms. The main form itself is passed Englisch here, whatever the stored language
        ' is.
        Trans.CurrentLanguageMain = GeteLanguage(INI("Language"))
        SetLanguage(clsDLLMLSupport.eLanguage.Englisch)
        Me.Text = "BCSoft4"
        SetLanguageItem()
        ' These menu entries are hidden even though GeteLanguage accepts the matching codes.
        TSM_Options_Language_FR.Visible = False
        TSM_Options_Language_IT.Visible = False
        TSM_Options_Language_ES.Visible = False

        SetToolStripPanels()

        ' TopoLeft is only ever set to checked here, never cleared. The three checked states are
        ' then passed to ViewTopologyAndCatalog, so the menu and the layout agree.
        If INI("Topology_Pos") = "Left" Then TSM_View_TopoLeft.Checked = True
        If INI("Topology_Visible") = "Yes" Then
            TSM_View_Topology.Checked = True
        Else
            TSM_View_Topology.Checked = False
        End If
        If INI("Catalog_Visible") = "Yes" Then
            TSM_View_Catalog.Checked = True
        Else
            TSM_View_Catalog.Checked = False
        End If
        ViewTopologyAndCatalog(TSM_View_Topology.Checked, TSM_View_Catalog.Checked, TSM_View_TopoLeft.Checked)

        ToolStrip1.Refresh()

        ToolStrip2.Refresh()

        ' The open array has to be built before TSM_open_Array(0) is read further down.
        Init_Open_Array()

        ' A second running instance shows a notice, and End terminates the application at once
        ' instead of closing the form.
        If modCommon.AppPrevInstance(False, False) Then
            MsgBox(msg("NoMultipleInstances"), MsgBoxStyle.Information)
            End
        End If

        ' The Timer opcode is used for the startup display; the Help/Info menu shows the same
        ' dialog with the Click opcode.
        frmStart.Opcode = frmStart.eOpcode.Timer
        frmStart.ShowDialog()

        ' A user other than the developer name must log in, and any result other than ok ends the
        ' program. The developer name only has to log in when its stored role differs from the
        ' current role. Only the developer branch sets the label here; on success UserLogin sets
        ' it itself.
        If INI.UserManagement.CurrentUser.Name <> INI.UserManagement.GetUserName(e_UserRole.Developer) Then
            If UserLogin() <> ClsIni.clsUserManagement.e_CheckPassword.ok Then
                End
            End If
        Else
            If INI.UserManagement.GetUserRole(INI.UserManagement.CurrentUser.Name) <> INI.UserManagement.CurrentUser.Role Then
                If UserLogin() <> ClsIni.clsUserManagement.e_CheckPassword.ok Then
                    End
                End If
            End If
            TSB_UserName.Text = "Login: " & INI.UserManagement.CurrentUser.Name
        End If


        ' Device tools are loaded before the catalog is shown and before GetDeviceToolByName is
        ' used for the default PLC below.
        DeviceTools.LoadDeviceTools()
        UcCatalog1.ShowCatalog(ucCatalog.e_CatalogView.NC)

        GetWindowSettings()

        MenuControl()

        ' When the monitor setting is "Yes", both view items are checked and the monitor window is
        ' opened at startup through OpenNewForm.
        If INI("TelegramMoni_Visible") = "Yes" Then
            TSM_View_AutoTerminal.Checked = True
            TSM_View_Terminal.Checked = True
            OpenNewForm(e_frmType.Monitor, "frmFrameTracing")
        Else
            TSM_View_AutoTerminal.Checked = False
            TSM_View_Terminal.Checked = False
        End If


        ShowPrinters()

        ' "C" selects Celsius and "F" selects Fahrenheit; any other value, including "K" or an
        ' empty string, falls through to Kelvin. Exactly one of the three menu items ends up
        ' checked. TempAnz is later handed to every device instance.
        If INI("Unit_Temp") = "C" Then
            TSM_options_UnitTemperature_C.Checked = True
            TSM_options_UnitTemperature_F.Checked = False
            TSM_options_UnitTemperature_K.Checked = False
            TempAnz.Unit = clsTempAnz.e_TemperatureUnit.Celsius
            TempAnz.UnitText = "°C"
        Else
            If INI("Unit_Temp") = "F" Then
                TSM_options_UnitTemperature_C.Checked = False
                TSM_options_UnitTemperature_F.Checked = True
                TSM_options_UnitTemperature_K.Checked = False
                TempAnz.Unit = clsTempAnz.e_TemperatureUnit.Fahrenheit
                TempAnz.UnitText = "°F"
            Else
                TSM_options_UnitTemperature_C.Checked = False
                TSM_options_UnitTemperature_F.Checked = False
                TSM_options_UnitTemperature_K.Checked = True
                TempAnz.Unit = clsTempAnz.e_TemperatureUnit.Kelvin
                TempAnz.UnitText = "K"
            End If
        End If

        Me.Refresh()                'Status-Info aktualisieren

        SetComInterface()

        ' This setting decides whether reopening the last project below asks the user first.
        If INI("ProjectDialog_Visible") = "Yes" Then
            DlgProjektabfrageTSM.Checked = True
        Else
            DlgProjektabfrageTSM.Checked = False
        End If

        ' A non-empty first recent entry that is not "MyFirst" (compared case-insensitively) is
        ' reopened by clicking TSM_File_1, either directly or after a Yes answer when the dialog
        ' option is checked. Otherwise, with the Serial interface, a default PLC device of variant
        ' 3 is created.
        If TSM_open_Array(0).Text <> "" And TSM_open_Array(0).Text.ToUpper <> "MyFirst".ToUpper Then
            If Not DlgProjektabfrageTSM.Checked Then
                TSM_File_1.PerformClick()
            Else
                If MessageBox.Show(msg("questionDiag"), msg("captionDiag"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    TSM_File_1.PerformClick()
                End If
            End If
        Else
            If INI("ComInterface") = "Serial" Then
                ' The wiring order matters. First the instance is created from the tool, then a
                ' ChipCom data interface takes its CommInterface from Monitor for that instance's
                ' identification. The instance is linked to it and it is registered as a client
                ' before the device is inserted and the topology is redrawn. If no "PLC" tool is
                ' found, nothing is inserted and the save items stay as they are.
                Dim dev As New clsDevice
                dev.DeviceTool = DeviceTools.GetDeviceToolByName("PLC", 3)
                If Not IsNothing(dev.DeviceTool) Then
                    dev.Instance = dev.DeviceTool.GetNewDevice(3)
                    dev.DataInterface = New clsDataInterfaceChipCom
                    dev.DataInterface.CommInterface = Monitor(dev.Instance.Identification)
                    dev.Instance.ConnectedDataInterface = dev.DataInterface
                    dev.DataInterface.CommInterface.AddClient(dev.DataInterface)
                    dev.VariantNumber = 3
                    dev.Key = "PLC"
                    dev.ParentKey = ""
                    dev.Position = e_CommStructure.ToLeft
                    Project.InsertDevice(dev, True)

                    ucTopology1.ShowTopology()
                    TSM_File_Save.Enabled = True
                    TSM_File_SaveAs.Enabled = True
                End If


            End If
        End If


        ' Every non-null project device, whether reopened above or the default PLC, receives the
        ' current role, the shared TempAnz and the WSOrderPath.
        For Each dev As clsDevice In Project.Devices
            If Not IsNothing(dev) Then
                dev.Instance.CurrentUserRole = INI.UserManagement.CurrentUser.Role
                dev.Instance.TempAnz = TempAnz
                dev.Instance.WSOrderPath = INI.Variables.WSOrderPath
            End If
        Next
    End Sub


    Private Sub TSM_Options_Login_Click(sender As Object, e As EventArgs) Handles TSM_Options_Login.Click
        ' The login result is ignored here; MenuControl refreshes the menus in case the role
        ' changed.
        UserLogin()
        MenuControl()
    End Sub


    Private Function UserLogin() As ClsIni.clsUserManagement.e_CheckPassword
        ' The timer is stopped while the modal login dialog is open and restarted at the end only
        ' when Key_Type is above -1.
        CyclicTimer.Enabled = False
        frmLogin.ShowDialog()
        ' Only an ok match changes the current user; any other result leaves the previous user in
        ' place.
        Select Case frmLogin.Match
            Case e_CheckPassword.ok

                'Benutzerrolle aus HASP auslesen
                If HL_Type = 3 Then
                    INI.UserManagement.CurrentUser = INI.UserManagement.GetUser(frmLogin.UserName, e_UserRole.serviceTechnican)
                ElseIf HL_Type = 2 Then
                    INI.UserManagement.CurrentUser = INI.UserManagement.GetUser(frmLogin.UserName, e_UserRole.developerGroup)
                Else
                    INI.UserManagement.CurrentUser = INI.UserManagement.GetUser(frmLogin.UserName, e_UserRole.OperatingEngineer)
                End If
                ' The new user is persisted to the INI before the devices are told about it.
                INI.Write_Ini()
                TSB_UserName.Text = "Login: " & INI.UserManagement.CurrentUser.Name

                For Each dev As clsDevice In Project.Devices
                    If Not IsNothing(dev) Then
                        dev.Instance.CurrentUserRole = INI.UserManagement.CurrentUser.Role
                        ' Each device gets the new role plus the current Key_UserID and Key_Type
                        ' through a device message.
                        dev.Instance.SendMessage2Device(0, 2, Key_UserID, Key_Type, Nothing)
                    End If
                Next
        End Select
        ' Runs whatever the login result was: an open topology scan window refreshes its
        ' role-dependent display.
        For Each fr As Form In frmCollection
            If fr.Name = "frmTopologyScan" Then
                CType(fr, frmTopologyScan).Refresh_userrole()
                Exit For
            End If
        Next

        CyclicTimer.Enabled = (Key_Type > -1)
        If Not CyclicTimer.Enabled Then
            StatusLblInfo.Text = ""
        End If

        ' frmMain_Load ends the program when this result is not ok.
        Return frmLogin.Match
    End Function


    Private Sub TSM_Options_ChangePassword_Click(sender As Object, e As EventArgs) Handles TSM_Options_ChangePassword.Click
        frmChangePassword.ShowDialog()
    End Sub

    Private Sub TSM_Options_UserManagement_Click(sender As Object, e As EventArgs) Handles TSM_Options_UserManagement.Click
        frmUserManagement.ShowDialog()
    End Sub

    Private Sub TSM_File_ProjectProperties_Click(sender As Object, e As EventArgs) Handles TSM_File_ProjectProperties.Click
        ' OpenNewForm brings an existing properties window to the front instead of creating a
        ' second one.
        OpenNewForm(e_frmType.ProjectProperties, "frmProjectProperties")
    End Sub

    Private Sub TSM_Options_Simulation_Click(sender As Object, e As EventArgs) Handles TSM_Options_Simulation.Click
        OpenNewForm(e_frmType.Simulation, "frmEthernetSimulation")
    End Sub

    ''' <summary>
    ''' Serves two menu items. The check is toggled first; OpenNewForm then creates the monitor
    ''' window or brings the existing one forward. When unchecked, the active MDI child of the
    ''' active form is closed, and a failure only shows a message.
    ''' </summary>
    Private Sub TelegrammmonitorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TelegrammmonitorToolStripMenuItem.Click, TSM_View_Terminal.Click
        TSM_View_Terminal.Checked = Not TSM_View_Terminal.Checked

        OpenNewForm(e_frmType.Monitor, "frmFrameTracing")

        If TSM_View_Terminal.Checked = True Then
        Else
            Dim currentForm As Form = Form.ActiveForm
            Try
                If Not IsNothing(currentForm) Then currentForm.ActiveMdiChild.Close()
            Catch ex As Exception
                MessageBox.Show("TelegrammmonitorToolStripMenuItem_Click::currentForm.ActiveMdiChild.Close() failed")
            End Try
        End If
    End Sub

    Private Sub TSM_Help_Info_Click(sender As Object, e As EventArgs) Handles TSM_Help_Info.Click
        Me.Refresh()
        frmStart.Opcode = frmStart.eOpcode.Click
        ' The same start dialog as at startup, shown here with the Click opcode.
        frmStart.ShowDialog()
    End Sub


    ''' <summary>
    ''' Name is the key for both frmCollection and the tab. Device forms (DT) use it unchanged,
    ''' Logger and DEV add a prefix, and the fixed windows replace it with their form name. Each
    ''' case either returns early, after focusing an existing window or reporting an unusable
    ''' device, or leaves frame set for the shared show-and-register steps after the Select.
    ''' </summary>
    Public Sub OpenNewForm(ByVal frmType As e_frmType, ByVal Name As String, Optional ByRef unkdev As clsDevice = Nothing)
        'Liste-Für-Untermenu-TabControl-Begins
        Dim frame As Form = Nothing
        Dim FullName As String = ""
        Select Case frmType
            Case e_frmType.DT
                ' An already-open device window is focused rather than duplicated. The device
                ' comes from unkdev when given, otherwise from a project lookup by key.
                If frmCollection.Contains(Name) Then
                    frmGotFocus(Name)
                    Return
                End If
                Dim dev As clsDevice
                If IsNothing(unkdev) Then
                    dev = Project.SearchDeviceByKey(Name)
                Else
                    dev = unkdev
                End If

                If Not IsNothing(dev) Then
                    ' For this one device tool, firmware strings containing either marker are
                    ' rejected before any form is built.
                    If dev.DeviceTool.Info.Name = "FCU500" Then
                        If dev.Instance.Identification.FWString.Contains("KS01") Or dev.Instance.Identification.FWString.Contains("KS02") Then
                            MessageBox.Show("Device not supported")
                            Return
                        End If
                    End If

                    dev.Instance.Identification.sDeviceKey = Name
                    ' With both project path and name set, the device folder is the project's
                    ' directory joined with the project file name. Content is loaded from
                    ' <Key>.dev in that folder, or from <Key>.devt when the .dev file does not
                    ' exist.
                    If Project.Info.ProjectPath <> "" And Project.Info.ProjectName <> "" Then
                        dev.Instance.Identification.sProjectFolder = GetPath(Project.Info.ProjectPath) & "\" & GetFileName(Project.Info.ProjectName)
                        Dim dir As New DirectoryInfo(dev.Instance.Identification.sProjectFolder)
                        If dir.Exists Then
                            Dim file_ As New FileInfo(dev.Instance.Identification.sProjectFolder & "\" & dev.Key & ".dev")
                            If Not file_.Exists Then
                                file_.Delete()
                                file_ = New FileInfo(dev.Instance.Identification.sProjectFolder & "\" & dev.Key & ".devt")
                            End If
                            If file_.Exists Then dev.Instance.LoadContent(file_.FullName)
                        End If
                    End If
                    ' The instance receives the role, units, key values, interface type (2 for
                    ' Serial, 1 otherwise) and monitor, and the tool gets this form as framework.
                    ' All of this happens before GetNewForm builds the window.
                    dev.Instance.CurrentUserRole = INI.UserManagement.CurrentUser.Role
                    dev.Instance.TempAnz = TempAnz
                    dev.Instance.Key_Type = Key_Type
                    dev.Instance.Key_UserID = Key_UserID
                    If INI("ComInterface") = "Serial" Then
                        dev.Instance.InterfaceTyp = 2
                    Else
                        dev.Instance.InterfaceTyp = 1
                    End If
                    dev.Instance.DeviceMonitor = Monitor
                    dev.DeviceTool.ConnectedFramework = Me
                    frame = dev.DeviceTool.GetNewForm(Name, dev.Instance)
                    frame.Name = Name
                    FullName = Name
                Else
                    MessageBox.Show("Device not supported")
                    Return
                End If
            Case e_frmType.ProjectProperties
                For Each fr As Form In frmCollection
                    ' The fixed windows are looked up by their form name; the passed Name becomes
                    ' the form's Id and is then replaced by that form name for the collection key
                    ' and the tab.
                    If fr.Name = "frmProjectProperties" Then
                        fr.BringToFront()
                        Return
                    End If
                Next
                frame = New frmProjectProperties
                CType(frame, frmProjectProperties).Id = Name
                FullName = CType(frame, frmProjectProperties).Text()
                Name = "frmProjectProperties"
            Case e_frmType.NetworkScan
                For Each fr As Form In frmCollection
                    If fr.Name = "frmTopologyScan" Then
                        fr.BringToFront()
                        Return
                    End If
                Next
                frame = New frmTopologyScan
                CType(frame, frmTopologyScan).Id = Name
                CType(frame, frmTopologyScan).myFramework = Me
                FullName = CType(frame, frmTopologyScan).Text
                Name = "frmTopologyScan"
            Case e_frmType.Simulation
                For Each fr As Form In frmCollection
                    If fr.Name = "frmEthernetSimulation" Then
                        fr.BringToFront()
                        Return
                    End If
                Next
                frame = New frmEthernetSimulation
                CType(frame, frmEthernetSimulation).Id = Name
                CType(frame, frmEthernetSimulation).myFramework = Me
                FullName = "frmEthernetSimulation"
                Name = "frmEthernetSimulation"
            Case e_frmType.Monitor
                For Each fr As Form In frmCollection
                    If fr.Name = "frmFrameTracing" Then
                        fr.BringToFront()
                        Return
                    End If
                Next
                frame = New frmFrameTracing
                CType(frame, frmFrameTracing).Id = Name
                CType(frame, frmFrameTracing).myFramework = Me
                FullName = CType(frame, frmFrameTracing).Text
                Name = "frmFrameTracing"
            Case e_frmType.Logger
                ' Logger windows use a prefixed key, so a device "PLC" gets "LOGGER_PLC" and
                ' cannot clash with its DT window keyed "PLC".
                Dim lname As String = "LOGGER_" & Name
                If frmCollection.Contains(lname) Then
                    frmGotFocus(lname)
                    Return
                End If

                Dim dev As clsDevice
                dev = Project.SearchDeviceByKey(Name)
                If Not IsNothing(dev) Then
                    dev = Project.SearchDeviceByKey(Name)
                    frame = New frmK1Logger(dev)
                    CType(frame, frmK1Logger).Id = lname
                    CType(frame, frmK1Logger).myFramework = Me
                    frame.Name = lname
                    Name = lname
                    frame.Text = "Logger " & dev.Instance.Identification.Geraetename
                Else
                    MessageBox.Show("Device not supported")
                    Return
                End If

            Case e_frmType.DEV
                ' The DEV view builds a separate clsDevice rather than reusing the project device.
                ' It copies key, position, name and ComParam, and creates the instance from the
                ' DEVxxx tool with variant &HFF.
                Dim dname As String = "DEV_" & Name
                If frmCollection.Contains(dname) Then
                    frmGotFocus(dname)
                    Return
                End If

                Dim dev As clsDevice
                dev = Project.SearchDeviceByKey(Name)
                If Not IsNothing(dev) Then
                    Dim tool As iDeviceTool = DeviceTools.GetDeviceToolByName("DEVxxx", -1)
                    If Not IsNothing(tool) Then
                        Dim devNew As New clsDevice
                        devNew.Key = dev.Key
                        devNew.VariantNumber = 0
                        devNew.DeviceTool = tool
                        Dim [variant] As iDeviceTool.s_Variant
                        [variant] = New iDeviceTool.s_Variant
                        [variant].VariantNumber = &HFF
                        devNew.Instance = tool.GetNewDeviceByIdent(dev.Instance.Identification, [variant])
                        devNew.Position = dev.Position
                        devNew.Name = dev.Name
                        devNew.ComParam = dev.ComParam
                        ' Wired in the same order as the default PLC in frmMain_Load: data
                        ' interface, CommInterface from Monitor, instance link, then client
                        ' registration.
                        devNew.DataInterface = New clsDataInterfaceChipCom
                        devNew.DataInterface.CommInterface = Monitor(devNew.Instance.Identification)
                        devNew.Instance.ConnectedDataInterface = devNew.DataInterface
                        devNew.DataInterface.CommInterface.AddClient(devNew.DataInterface)

                        devNew.DeviceTool.ConnectedFramework = Me
                        frame = devNew.DeviceTool.GetNewForm(dname, devNew.Instance)
                        frame.Name = dname
                        frame.Text = "DEV " & devNew.Instance.Identification.Geraetename
                        Name = dname
                        ' The copy is kept in developeDevices under the prefixed key, added once,
                        ' and is not inserted into Project.
                        If Not developeDevices.ContainsKey(Name) Then
                            developeDevices.Add(Name, devNew)
                        End If
                    Else
                        MessageBox.Show("Device-Dll(DEVxxx) is missing")
                        Return
                    End If
                Else
                    MessageBox.Show("Device not supported")
                    Return
                End If
        End Select
        ' Every path that reaches this point has created a frame; it is shown as an MDI child at a
        ' manual position.
        frame.StartPosition = FormStartPosition.Manual
        frame.MdiParent = Me
        frame.Show()
        ' Device forms are switched to the main language after Show; this cast needs the DT form
        ' to implement iSetLanguage.
        If frmType = e_frmType.DT Then
            Dim iFrame As iSetLanguage = frame
            iFrame.SetLanguage(Trans.CurrentLanguageMain)
        End If
        ' The tab text is taken from the final frame title, so titles set in the cases above show
        ' up on the tab.
        FullName = frame.Text

        ' This key is the one the Contains checks at the start of the DT, Logger and DEV cases
        ' look for.
        frmCollection.Add(frame, Name)

        ' The tab gets the same key as the collection entry, is selected as the last page, and the
        ' menus are refreshed for the new window.
        TabControl1.TabPages.Add(Name, Name)
        TabControl1.TabPages(TabControl1.TabPages.Count - 1).Name = Name
        TabControl1.TabPages(TabControl1.TabPages.Count - 1).Text = FullName
        TabControl1.SelectedIndex = TabControl1.TabPages.Count - 1
        TabControl1.Visible = True
        MenuControl()
    End Sub


    Private Sub TSM_View_TopoLeft_Click(sender As Object, e As EventArgs) Handles TSM_View_TopoLeft.Click
        Me.Refresh()
        ' Switching the topology side also forces the topology view on.
        TSM_View_TopoLeft.Checked = Not TSM_View_TopoLeft.Checked

        TSM_View_Topology.Checked = True
        ViewTopologyAndCatalog(True, TSM_View_Catalog.Checked, TSM_View_TopoLeft.Checked)
    End Sub


    Private Sub TSM_View_Topology_Click(sender As Object, e As EventArgs) Handles TSM_View_Topology.Click
        Me.Refresh()
        ' Hiding or showing the topology keeps the current catalog and side choices.
        TSM_View_Topology.Checked = Not TSM_View_Topology.Checked

        ViewTopologyAndCatalog(TSM_View_Topology.Checked, TSM_View_Catalog.Checked, TSM_View_TopoLeft.Checked)

    End Sub

    Private Sub TSM_View_Catalog_Click(sender As Object, e As EventArgs) Handles TSM_View_Catalog.Click
        Me.Refresh()
        ' Hiding or showing the catalog keeps the current topology and side choices.
        TSM_View_Catalog.Checked = Not TSM_View_Catalog.Checked
        ViewTopologyAndCatalog(TSM_View_Topology.Checked, TSM_View_Catalog.Checked, TSM_View_TopoLeft.Checked)

    End Sub

    Private Sub TSM_View_AutoTerminal_Click(sender As Object, e As EventArgs) Handles TSM_View_AutoTerminal.Click
        Me.Refresh()
        ' Only the check mark is toggled here; at startup frmMain_Load sets it from
        ' TelegramMoni_Visible.
        TSM_View_AutoTerminal.Checked = Not TSM_View_AutoTerminal.Checked

    End Sub

#End Region

End Class
