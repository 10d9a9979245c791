' Handles the main window's menu and toolbar commands and its two timers: printing, temperature
' units, device and logger windows, help links, the work-order folder, the support archive, and
' the periodic key-login check. Settings are read and written through INI, and devices come from
' Project.Devices. Many handlers end by pushing a new value to every non-null device's Instance,
' through a property and then SendMessage2Device. frmCollection holds the open child forms, which
' are found by name to be closed or refreshed. CyclicTimer compares the key login held in
' Key_Type, HL_Type, Key_UserID and HL_Access, and OnlineTimer drops a vanished serial port to
' Offline.
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports MSXML.DOMDocument
Imports TalriZo
Imports TalriZo.Types
Imports LorleZo.Device
Imports System.Deployment.Application
Imports Newtonsoft.Json.Linq
Imports System.ComponentModel.Design
Imports System.IO.Ports
Imports LorleZo.frmTopologyScan
Imports LorleZo.modCommon
Imports Microsoft.Win32
Imports System.Net.Mail

Partial Class frmMain
    Inherits System.Windows.Forms.Form
    Implements iFrameworkCallback, iSetLanguage, iConnectionMonitorEvent

    ''' <summary>
    ''' Child forms, looked up by name: DeviceWasDeleted indexes it with tab page names, and the
    ''' timers search it for the form named frmTopologyScan.
    ''' </summary>
    Private frmCollection As New Collection
    Public bProjectChanged As Boolean = False
    ''' <summary>
    ''' Declared with upper bound 2, so it holds three slots, indices 0 to 2.
    ''' </summary>
    Private TSM_open_Array(2) As ToolStripMenuItem
    ''' <summary>
    ''' One settings object whose Unit and UnitText ChangeTemperatureUnit sets before it assigns the
    ''' object to every device.
    ''' </summary>
    Private TempAnz As New TalriZo.Types.clsTempAnz

    ''' <summary>
    ''' Chooses the check in CyclicTimer_Tick: 1 uses HaspKey.XCryptTraffic and 2 uses
    ''' HardLock.Key_FindLogin. Any other value, including the initial -1, leaves the login
    ''' unsuccessful, so the first tick resets the user.
    ''' </summary>
    Public Key_Type As Integer = -1
    ''' <summary>
    ''' Expected user id; for Key_Type 2 it must equal the value re-read by Key_FindLogin, and it is
    ''' sent to every device after a failed check.
    ''' </summary>
    Public Key_UserID As UShort = 0
    Public HaspAccess As Integer = 0

    Public HardLock As New TalriZo.clsHardLock
    ''' <summary>
    ''' Expected type and access values from the earlier login; CyclicTimer_Tick compares the values
    ''' re-read by Key_FindLogin against them.
    ''' </summary>
    Public HL_Type As Integer = -1
    Public HL_Access As Integer = 0

    ''' <summary>
    ''' When True, a failed key check skips the msgNoDongle message box but still downgrades the
    ''' user.
    ''' </summary>
    Public SupDongMsg As Boolean = False


    Private bIgnoreMonitoringEvents As Boolean = False

    Private PanelLeftSizing As Boolean = False
    Private SCSizing As Boolean = False

    Private tspTop As New ToolStripPanel()
    Private tspLeft As New ToolStripPanel()


    ''' <summary>
    ''' Topology list control that AddTopologyMember fills.
    ''' </summary>
    Private WithEvents ucTopology1 As New ucTopology

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Created after InitializeComponent, so the dictionary starts empty for each new main
        ' form.
        developeDevices = New Dictionary(Of String, clsDevice)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Private methods"

    Public Sub MonitorDeviceBlinkON(bBlink As Boolean, identification As TalriZo.clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceBlinkON
        ' Monitoring events can arrive on a non-UI thread. BeginInvoke posts the call to the UI
        ' thread and returns without waiting, and the object array must keep the parameter order
        ' of MonitorEventBlinkON.
        If InvokeRequired = True Then
            Dim d As New MonitorEventDelegate(AddressOf MonitorEventBlinkON)
            Me.BeginInvoke(d, New Object() {bBlink, identification})
        Else
            MonitorEventBlinkON(bBlink, identification)
        End If
    End Sub
#End Region

    Public Sub GlobalException(ex As System.Exception) Implements TalriZo.iFrameworkCallback.GlobalException
        ' Framework-wide exceptions all go to the common GlobalCatch handler.
        GlobalCatch(ex)
    End Sub

    Public Sub AddTopologyMember(ByRef Item As System.Windows.Forms.ListViewItem) Implements iFrameworkCallback.AddTopologyMember
        ' Adding a member brings up the topology view if it is hidden, keeping the current catalog
        ' and left-panel choices.
        If Not (TSM_View_Topology.Checked = True) Then
            ViewTopologyAndCatalog(True, TSM_View_Catalog.Checked, TSM_View_TopoLeft.Checked)
        End If
        ucTopology1.addMember(Item)
        Me.MenuControl()
        ' After the member is added and the menus are updated, the current user's role is set
        ' again on every non-null project device.
        For Each d As clsDevice In Project.Devices
            If Not IsNothing(d) Then
                d.Instance.CurrentUserRole = INI.UserManagement.CurrentUser.Role
            End If
        Next
    End Sub


    ''' <summary>
    ''' Example: Unit_F sets UnitText to "°F" and checks only the F menu item, then gives each
    ''' device TempAnz and sends it message (0, 8, unit, 0). A value outside the three cases leaves
    ''' UnitText unchanged and unchecks all three items.
    ''' </summary>
    Private Sub ChangeTemperatureUnit(Unit As TalriZo.Types.e_Temp_Unit)
        'Set unit
        TempAnz.Unit = Unit
        Select Case Unit
            Case TalriZo.Types.e_Temp_Unit.Unit_C
                TempAnz.UnitText = "°C"
            Case TalriZo.Types.e_Temp_Unit.Unit_F
                TempAnz.UnitText = "°F"
            Case TalriZo.Types.e_Temp_Unit.Unit_K
                TempAnz.UnitText = "K"
        End Select

        'Reset check marks
        TSM_options_UnitTemperature_C.Checked = (Unit = TalriZo.Types.e_Temp_Unit.Unit_C)
        TSM_options_UnitTemperature_F.Checked = (Unit = TalriZo.Types.e_Temp_Unit.Unit_F)
        TSM_options_UnitTemperature_K.Checked = (Unit = TalriZo.Types.e_Temp_Unit.Unit_K)

        'Set all devices
        For Each projectDevice As clsDevice In Project.Devices
            If Not IsNothing(projectDevice) Then
                projectDevice.Instance.TempAnz = TempAnz
                projectDevice.Instance.SendMessage2Device(0, 8, TempAnz.Unit, 0, vbNullString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each tab page name must be a key in frmCollection. The first child form whose Name equals
    ''' Bezeichnung is closed and Exit For stops the loop, so at most one form closes. With the
    ''' default empty Bezeichnung, only a form with an empty name would match.
    ''' </summary>
    Public Sub DeviceWasDeleted(Optional codierNr As Integer = 0, Optional Bezeichnung As String = "")
        With TabControl1
            For i As Integer = 0 To .TabPages.Count - 1
                Dim child As Form
                child = frmCollection(.TabPages.Item(i).Name)
                If child.Name = Bezeichnung Then
                    child.Close()
                    Exit For
                End If
            Next
        End With
    End Sub


#Region "Eventhandler"
    Private Sub TSM_File_Print_Click(sender As Object, e As EventArgs) Handles TSM_File_Print.Click
        'Print the current window
        If Not (ActiveMdiChild Is Nothing) Then
            With PrintForm1
                .PrinterSettings.DefaultPageSettings.Landscape = True
                .Form = ActiveMdiChild
                .PrintAction = Drawing.Printing.PrintAction.PrintToPreview
                .DocumentName = ActiveMdiChild.Text
                Try
                    .Print()
                Catch ex As Exception
                    MsgBox("A window must be displayed to print")
                End Try
            End With
        End If
    End Sub

    Private Sub TSM_File_PrinterSetup_Click(sender As Object, e As EventArgs) Handles TSM_File_PrinterSetup.Click
    End Sub

    ''' <summary>
    ''' Builds one check item per installed printer in InstalledPrinters order, so item i matches
    ''' printer i. It then points PrintForm1 at each printer in turn until the default is found and
    ''' checks its item. PrintForm1 ends on the default printer, or on the last printer if none is
    ''' the default.
    ''' </summary>
    Private Sub ShowPrinters()
        Dim i As Integer = 0
        Dim siPrinterMenu As ToolStripMenuItem

        TSM_File_PrinterSetup.DropDownItems.Clear()

        For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            siPrinterMenu = New ToolStripMenuItem()
            siPrinterMenu.Text = System.Drawing.Printing.PrinterSettings.InstalledPrinters(i)
            siPrinterMenu.CheckOnClick = True
            TSM_File_PrinterSetup.DropDownItems.Add(siPrinterMenu)
        Next

        ' Item i can be addressed by the same index because the first loop added the items in this
        ' order.
        For i = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            PrintForm1.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters(i)
            If PrintForm1.PrinterSettings.IsDefaultPrinter Then
                Dim d As New ToolStripMenuItem
                d = TSM_File_PrinterSetup.DropDownItems.Item(i)
                d.Checked = True
                Exit For
            End If
        Next
    End Sub

    Private Sub Setprinter(aPrinterName As String)
        ' An empty name is ignored and the current printer stays selected.
        If Not aPrinterName = "" Then
            PrintForm1.PrinterSettings.PrinterName = aPrinterName
        End If
    End Sub

    Private Sub TestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestToolStripMenuItem.Click

    End Sub

    Private Sub TSM_File_PrinterSetup_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TSM_File_PrinterSetup.DropDownItemClicked
        ' Both placeholder items are replaced below; sender is the printer drop-down itself.
        Dim printerMenu As New ToolStripMenuItem("test")  ' Parent Menu
        Dim item As New ToolStripMenuItem("test")         ' Child MenuItem

        printerMenu = CType(sender, ToolStripMenuItem)
        For i As Integer = 0 To printerMenu.DropDownItems.Count - 1        ' Iterate through all
            item = CType(printerMenu.DropDownItems.Item(i), ToolStripMenuItem)
            ' CheckOnClick toggles the pressed item. Its printer is applied only when it was not
            ' already checked, and every other item is unchecked, so at most one printer stays
            ' marked.
            If item.Pressed Then
                If Not item.Checked Then
                    Setprinter(item.Text)
                End If
            Else
                item.Checked = False
            End If
        Next

    End Sub

    Private Sub TSM_options_UnitTemperature_C_Click(sender As Object, e As EventArgs) Handles TSM_options_UnitTemperature_C.Click
        ChangeTemperatureUnit(TalriZo.Types.e_Temp_Unit.Unit_C)
    End Sub

    Private Sub TSM_options_UnitTemperature_F_Click(sender As Object, e As EventArgs) Handles TSM_options_UnitTemperature_F.Click
        ChangeTemperatureUnit(TalriZo.Types.e_Temp_Unit.Unit_F)
    End Sub

    Private Sub TSM_options_UnitTemperature_K_Click(sender As Object, e As EventArgs) Handles TSM_options_UnitTemperature_K.Click
        ChangeTemperatureUnit(TalriZo.Types.e_Temp_Unit.Unit_K)
    End Sub

    Private Sub TSM_Help_Homepage_Click(sender As Object, e As EventArgs) Handles TSM_Help_Homepage.Click
        ' UseShellExecute lets the shell open the web address with the default browser; if that
        ' fails, the target and the error are shown.
        With New Process
            With .StartInfo
                .UseShellExecute = True
                .FileName = "http://www.vendor.example"
            End With
            Try
                .Start()
            Catch ex As Exception
                MessageBox.Show(.StartInfo.FileName & ": " & ex.Message)
            End Try
        End With
    End Sub

    Private Sub TSM_Help_Email_Click(sender As Object, e As EventArgs) Handles TSM_Help_Email.Click
        ' The mailto target opens the default mail client with the subject filled in; if that
        ' fails, the target and the error are shown.
        With New Process
            With .StartInfo
                .UseShellExecute = True
                .FileName = "MAILTO:support@vendor.example?subject=Info BCSoft4"
            End With
            Try
                .Start()
            Catch ex As Exception
                MessageBox.Show(.StartInfo.FileName & ": " & ex.Message)
            End Try
        End With
    End Sub

    Private Sub OnlineTimer_Tick(sender As Object, e As EventArgs) Handles OnlineTimer.Tick
        ' The check applies only while the interface is Serial. Setting ComInterface to Offline
        ' below therefore stops later ticks from repeating it.
        If INI("ComInterface") = "Serial" Then


            If Not ComAvail(INI("SerialPort")) Then
                StatusLblConnection.Text = "⊘"
                StatusLblConnection.ForeColor = Color.Red
                ' Only the first entry of the online list is reported lost.
                If Not IsNothing(Monitor.GetOnlineDevices()) Then
                    MonitorDeviceLost(Monitor.GetOnlineDevices()(0))
                End If
                ' INI is changed before SetComInterface so that the interface is applied from the
                ' Offline setting.
                INI("ComInterface") = "Offline"
                SetComInterface()
                StatusLblConnection.Text = "Offline"
                StatusLblConnection.ForeColor = Color.Red

                MessageBox.Show("Selected COM " & INI("SerialPort") & " Not available")

                ' Only the first form named frmTopologyScan is closed and replaced by a new scan
                ' form.
                If Not IsNothing(frmTopologyScan) Then
                    For Each SearchForm As Form In frmCollection
                        If SearchForm.Name = "frmTopologyScan" Then
                            SearchForm.Close()
                            'Open new topology-frame
                            OpenNewForm(e_frmType.Scan, "frmTopologyScan")
                            Exit For
                        End If
                    Next
                End If

            End If
        End If
    End Sub

    Private Sub TSM_Options_Options_Interface_Click(sender As Object, e As EventArgs) Handles TSM_Options_Options_Interface.Click
        ' The interface is applied again only when the settings dialog closes with iCloseResult 0.
        frmSettings.ShowDialog()
        If frmSettings.iCloseResult = 0 Then
            SetComInterface()
        End If
    End Sub

    ''' <summary>
    ''' Finds the project device whose sDeviceKey equals the active child's Name, and requires both
    ''' parameters and statistics to be read out before it opens the header dialog. Exit For keeps
    ''' iDeviceNr at the match, so a match at position 2 passes iProjectIndex 2. Without an active
    ''' child nothing matches, and the not-found message is shown.
    ''' </summary>
    Private Sub TSB_SaveProtocoleFile_Click(sender As Object, e As EventArgs) Handles TSB_SaveProtocoleFile.Click
        Dim bFound As Boolean = False
        Dim iDeviceNr As Integer = 0
        For iDeviceNr = 0 To Project.Devices.Count - 1
            If ActiveMdiChild IsNot Nothing AndAlso Project.Devices(iDeviceNr).Instance.Identification.sDeviceKey = ActiveMdiChild.Name Then
                bFound = True
                If IsNothing(Project.Devices.Item(iDeviceNr).Instance.ParameterContent) Then
                    MessageBox.Show("Please read out parameters.")
                    Exit Sub
                ElseIf IsNothing(Project.Devices.Item(iDeviceNr).Instance.StatisticsContent) Then
                    MessageBox.Show("Please read out statistics.")
                    Exit Sub
                End If
                Exit For
            End If
        Next
        If bFound = False Then
            MessageBox.Show("Selected device not found!")
            Exit Sub
        End If
        Dim aDlg As New frmProtocolFileHeaderDlg
        aDlg.sMdiChildname = ActiveMdiChild.Name
        aDlg.sDeviceText = ActiveMdiChild.Text
        aDlg.iProjectIndex = iDeviceNr
        aDlg.ShowDialog()
        ' ShowDialog does not dispose the dialog, so it is disposed here after it closes.
        aDlg.Dispose()
    End Sub

    Private Sub TSB_CreateZip_Click(sender As Object, e As EventArgs) Handles TSB_CreateZip.Click
    End Sub

    ''' <summary>
    ''' Builds a text report in a non-modal window. Each project device contributes its name, its
    ''' identification data and a blank line to TxtBxPrint. Online devices from Monitor go to
    ''' TxtBxDebug, which becomes visible only when Monitor returns a list.
    ''' </summary>
    Private Sub TSM_Develope_ScanProject_Click(sender As Object, e As EventArgs) Handles TSM_Develope_ScanProject.Click
        Dim frmDummy As New frmPrintProtocolFile
        Dim textLine As String
        Dim l As New List(Of String)
        Dim devicesList As clsIdentifikation()
        l.Add("Project-devices")
        For i As Integer = 0 To Project.Devices.Count - 1
            l.Add(Project.Devices(i).Name)
            l.AddRange(Project.Devices(i).Instance.Identification.GetData())
            l.Add("")
        Next
        For i As Integer = 0 To l.Count - 1
            textLine = l(i).ToString() & vbCrLf
            frmDummy.TxtBxPrint.Text += textLine
        Next

        devicesList = Monitor.GetOnlineDevices()
        If Not IsNothing(devicesList) Then
            ' The same list is reused for the online section, so it is cleared first.
            l.Clear()
            l.Add("Found-devices")
            frmDummy.TxtBxDebug.Visible = True
            frmDummy.TxtBxPrint.Height = 250
            For i As Integer = 0 To devicesList.Length - 1
                l.Add(devicesList(i).FWString)
                l.AddRange(devicesList(i).GetData())
                l.Add("")
            Next
            For i As Integer = 0 To l.Count - 1
                textLine = l(i).ToString() & vbCrLf
                frmDummy.TxtBxDebug.Text += textLine
            Next
        End If

        frmDummy.Text = "Scan<>Project"
        frmDummy.BtnPrint.Visible = False
        frmDummy.TxtBxPrint.Enabled = True
        frmDummy.Show()
    End Sub

    ''' <summary>
    ''' Writes a minimal IC40.xml into the current working directory. It then builds a test device
    ''' from the "UD" tool, keyed "UD" under parent "PLC" at position 6, and opens it as a DT form.
    ''' If no such tool exists, only the XML file is written.
    ''' </summary>
    Private Sub tsbGenerate_Click(sender As Object, e As EventArgs)
        Dim dummy As New clsDevice
        Dim xmlDoc As New MSXML.DOMDocument

        xmlDoc.loadXML("<?xml version=""1.0"" encoding=""ISO-8859-1""?><IC40/>")
        xmlDoc.save("IC40.xml")

        dummy.DeviceTool = DeviceTools.GetDeviceToolByName("UD", 0)

        If Not IsNothing(dummy.DeviceTool) Then
            dummy.Instance = dummy.DeviceTool.GetNewDevice(0)
            dummy.DataInterface = New clsDataInterfaceChipCom
            ' Monitor is indexed with the instance's identification, so the instance must exist
            ' first. The data interface and the instance are then linked to each other, and the
            ' interface is added as a client of the monitor connection.
            dummy.DataInterface.CommInterface = Monitor(dummy.Instance.Identification)
            dummy.Instance.ConnectedDataInterface = dummy.DataInterface
            dummy.DataInterface.CommInterface.AddClient(dummy.DataInterface)
            dummy.Key = "UD"
            dummy.ParentKey = "PLC"
            dummy.Position = 6
            dummy.Instance.Identification.BeOnline = True
            OpenNewForm(e_frmType.DT, dummy.Key, dummy)
        End If

    End Sub

    ''' <summary>
    ''' Shared Click handler for the dynamic DEV items. The menu text is matched against each
    ''' project device's Geraetename, and only the first match opens. The clsDevice created in the
    ''' Dim is replaced by the loop.
    ''' </summary>
    Private Sub OpenDEVWindow(sender As Object, e As EventArgs)
        Dim dummy As New clsDevice
        Dim senderMenuItem As ToolStripMenuItem = sender
        Dim deviceName As String = senderMenuItem.Text

        For Each dummy In Project.Devices
            If dummy.Instance.Identification.Geraetename = deviceName Then
                OpenNewForm(e_frmType.DEV, dummy.Key, dummy)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same matching as OpenDEVWindow, but it opens a Logger form. A name that is not in
    ''' Project.Devices opens nothing.
    ''' </summary>
    Private Sub OpenLoggerWindow(sender As Object, e As EventArgs)
        Dim dummy As New clsDevice
        Dim senderMenuItem As ToolStripMenuItem = sender
        Dim deviceName As String = senderMenuItem.Text

        For Each dummy In Project.Devices
            If dummy.Instance.Identification.Geraetename = deviceName Then
                OpenNewForm(e_frmType.Logger, dummy.Key, dummy)
                Exit For
            End If
        Next
    End Sub

    Private Sub DevelopedeviceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DevelopedeviceToolStripMenuItem.Click
        ' Opens the DEV form without a device object.
        OpenNewForm(e_frmType.DEV, "frmDeviceDEV")
    End Sub

    ''' <summary>
    ''' Rebuilds the list each time it opens, with one item per project device that is online right
    ''' now. Clearing first drops the items built for the previous opening.
    ''' </summary>
    Private Sub DevelopedeviceToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles DevelopedeviceToolStripMenuItem.DropDownOpening
        Dim devicesList() As TalriZo.clsIdentifikation = Monitor.GetOnlineDevices
        Dim dummy As New clsDevice
        Dim DevItem As ToolStripMenuItem

        DevelopedeviceToolStripMenuItem.DropDownItems.Clear()

        For Each dummy In Project.Devices
            If dummy.isOnline Then
                DevItem = New ToolStripMenuItem
                DevItem.Text = dummy.Instance.Identification.Geraetename
                AddHandler DevItem.Click, AddressOf OpenDEVWindow
                DevelopedeviceToolStripMenuItem.DropDownItems.AddRange({DevItem})
            End If
        Next
    End Sub

    ''' <summary>
    ''' The timer is stopped during the check so a tick cannot start again while message boxes are
    ''' open. It is restarted only on success, so a failed check stops the periodic checks.
    ''' </summary>
    Private Sub CyclicTimer_Tick(sender As Object, e As EventArgs) Handles CyclicTimer.Tick
        Dim haspLoginSuccess As Boolean = False

        CyclicTimer.Enabled = False

        'Check key login initialized by haspKey_LogginResult
        If Key_Type = 1 Then
            haspLoginSuccess = HaspKey.XCryptTraffic()
        End If

        'Check key login initialized by HL_FindLogin
        If Key_Type = 2 Then
            ' HL_Type1 starts with the stored type. Success then needs all three values to equal
            ' the stored HL_Type, Key_UserID and HL_Access after the call.
            Dim HL_Type1 As Integer = HL_Type
            Dim Key_UserID1 As UShort
            Dim HL_Access1 As Integer
            haspLoginSuccess = HardLock.Key_FindLogin(HL_Type1, Key_UserID1, HL_Access1)
            If haspLoginSuccess Then
                haspLoginSuccess = (HL_Type = HL_Type1)
                haspLoginSuccess = haspLoginSuccess And (Key_UserID = Key_UserID1)
                haspLoginSuccess = haspLoginSuccess And (HL_Access = HL_Access1)
            Else
                ' When Key_FindLogin fails, the result still counts as success if HL_Type1 equals
                ' HL_Type. For example, a call that returns False and leaves HL_Type1 untouched
                ' keeps the timer running.
                haspLoginSuccess = (HL_Type = HL_Type1)
            End If
        End If

        CyclicTimer.Enabled = haspLoginSuccess

        ' On failure: ResetKeys runs, the user falls back to Project-Manager with the Expert role,
        ' and the INI file is saved. Each device then gets the new role and message (0, 2,
        ' Key_UserID, Key_Type), with the key values as ResetKeys leaves them.
        If haspLoginSuccess = False Then
            ResetKeys()
            INI.UserManagement.CurrentUser = INI.UserManagement.GetUser("Project-Manager", TalriZo.Types.e_UserRole.Expert)
            INI.Write_Ini()
            TSB_UserName.Text = "Login: " & INI.UserManagement.CurrentUser.Name

            For Each d As clsDevice In Project.Devices
                If Not IsNothing(d) Then
                    d.Instance.CurrentUserRole = INI.UserManagement.CurrentUser.Role
                    d.Instance.SendMessage2Device(0, 2, Key_UserID, Key_Type, vbNullString)
                End If
            Next

            ' An open topology scan form must refresh its controls for the new role.
            For Each UsedForm As Form In frmCollection
                If UsedForm.Name = "frmTopologyScan" Then
                    CType(UsedForm, frmTopologyScan).Refresh_userrole()
                    Exit For
                End If
            Next

            If SupDongMsg = False Then
                MessageBox.Show(msg("msgNoDongle"))
            End If
            MenuControl()
        End If

    End Sub

    Private Sub TSM_Options_Options_WSOrderPath_Click(sender As Object, e As EventArgs) Handles TSM_Options_Options_WSOrderPath.Click
        Dim WSOrderPath As String = ""

        Dim myBrowser As FolderBrowserDialog = New FolderBrowserDialog
        ' Write access is tested by creating and deleting dummy.bcs in the chosen folder. On
        ' failure, or if the dialog is cancelled, nothing is changed.
        With myBrowser
            'this optional codition will only execute when user press the OK button
            If .ShowDialog = DialogResult.OK Then
                WSOrderPath = .SelectedPath
                'try to open a stream to a nonexisting file
                Try
                    ' SelectedPath ends in a backslash only for a drive root. For example, "D:\"
                    ' gives "D:\dummy.bcs", while "D:\Orders" gives "D:\Orders\dummy.bcs".
                    If WSOrderPath(WSOrderPath.Length - 1) = "\" Then
                        File.Create(WSOrderPath + "dummy.bcs").Close()
                        File.Delete(WSOrderPath + "dummy.bcs")
                    Else
                        File.Create(WSOrderPath + "\dummy.bcs").Close()
                        File.Delete(WSOrderPath + "\dummy.bcs")
                    End If
                Catch ex As Exception
                    'we do not have the access right on this drive, so invalidate the path
                    MessageBox.Show(msg("msgNoAccessRight"))
                    Exit Sub
                End Try
                INI.Variables.WSOrderPath = WSOrderPath
                TSL_WSOrderPath.Text = WSOrderPath
            Else
                Exit Sub
            End If
        End With

        ' Each device receives the new folder as a property and as the text of message (0, 12).
        For Each d As clsDevice In Project.Devices
            If Not IsNothing(d) Then
                d.Instance.WSOrderPath = INI.Variables.WSOrderPath
                d.Instance.SendMessage2Device(0, 12, 0, 0, WSOrderPath)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The WndProc function processes messages sent to the form. WM_DEVICECHANGE
    ''' is the message used by Windows to indicate that a device is added or removed.
    ''' </summary>
    ''' <param name="msg">The message</param>
    ''' <remarks></remarks>
    Protected Overrides Sub WndProc(ByRef msg As System.Windows.Forms.Message)
        ' The base handler runs first so normal processing is kept; WM_DEVICECHANGE is only
        ' written to the debug output.
        MyBase.WndProc(msg)
        If msg.Msg = WM_DEVICECHANGE Then
            System.Diagnostics.Debug.Print("wm_devicechange message has arrived")
        End If
    End Sub

    ''' <summary>
    ''' Reads the Count value under the service's Enum registry key and shows the Login menu when it
    ''' is above zero. A missing key leaves the menu as it is. A missing Count value makes CInt("")
    ''' throw, and the exception is swallowed with the same result.
    ''' </summary>
    Private Sub Find_Device_By_VID_PID()
        Dim regkey As RegistryKey
        Dim count As Integer = 0

        Try
            'Geräte mit akshasp.sys-Treiber
            regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\services\akshasp\Enum")
            If Not IsNothing(regkey) Then
                count = CInt(regkey.GetValue("Count", ""))
                If count > 0 Then
                    TSM_Options_Login.Visible = True
                End If
                regkey.Close()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists the devices Monitor reports as online, not the project devices. If GetOnlineDevices
    ''' returns Nothing, the loop throws, the exception is swallowed, and the menu stays empty.
    ''' </summary>
    Private Sub DatenloggerToolStripMenuItem1_DropDownOpening(sender As Object, e As EventArgs)
        Try
            Dim dummy As New clsDevice
            Dim LoggerItem As ToolStripMenuItem
            Dim devicesList() As TalriZo.clsIdentifikation = Monitor.GetOnlineDevices
            DatenloggerToolStripMenuItem1.DropDownItems.Clear()

            For Each device In devicesList
                LoggerItem = New ToolStripMenuItem
                LoggerItem.Text = device.Geraetename
                AddHandler LoggerItem.Click, AddressOf OpenLoggerWindow
                DatenloggerToolStripMenuItem1.DropDownItems.AddRange({LoggerItem})
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The clicked item's Name and the current language form a JSONPath query into DocIds.json in
    ''' the working directory, and each id in the resulting array opens a document link in the
    ''' browser. For item BCU480 the query is $.devices[?(@.name == 'BCU480')].&lt;language&gt;.
    ''' </summary>
    Private Sub TechHelp_Click(sender As Object, e As EventArgs) Handles IC40.Click, UVC.Click, FDU5.Click, BCU46x.Click, BCU480.Click, BCM400B1.Click, BCM400B2.Click, BCU56x.Click, BCU570.Click, BCU580.Click, FCU50x.Click, BCM500.Click
        Dim ToolStripMenuItemSender As ToolStripMenuItem
        ToolStripMenuItemSender = sender

        Try
            Dim jsonStr As String = File.ReadAllText("DocIds.json")
            If jsonStr Is Nothing Or jsonStr.Equals("") Then
                Return
            End If

            Dim objJsonChars As JObject = JObject.Parse(jsonStr)
            Dim dtQuery As String = "$.devices[?(@.name == '" & ToolStripMenuItemSender.Name & "')]." & Trans.CurrentLanguageMain.ToString()
            Dim DeviceToken As Newtonsoft.Json.Linq.JToken = objJsonChars.SelectToken(dtQuery)

            ' When nothing matches, DeviceToken is Nothing and ToString throws, which ends in the
            ' message in the Catch block.
            Dim jarray As JArray = Newtonsoft.Json.Linq.JArray.Parse(DeviceToken.ToString())

            For Each val As JValue In jarray.Children
                Process.Start("https://docs.vendor.example/documents/abolink.php?latest=" + val.ToString())
            Next

        Catch ex As Exception
            MessageBox.Show("Optional feature not implemented yet.")
        End Try
    End Sub

    ''' <summary>
    ''' Needs a saved project. For a project file C:\P\Plant.xml, it copies the folder C:\P\Plant
    ''' and Plant.xml into C:\P\support, zips that folder's contents to C:\P\support.zip, deletes
    ''' the temporary folder and selects the zip in Explorer. Exceptions are not caught here.
    ''' </summary>
    Private Sub TSM_Help_Support_Click(sender As Object, e As EventArgs) Handles TSM_Help_Support.Click
        If Project.Info.ProjectPath.Equals("") Then
            MessageBox.Show(modCommon.msg("projectRequiredMsg"))
            Return
        End If

        Dim projectFileName As String = Path.GetFileName(Project.Info.ProjectPath)
        ' Replace removes every ".xml" in the path, not just the extension, to get the project's
        ' data folder.
        Dim projectPath As String = Project.Info.ProjectPath.Replace(".xml", "")
        Dim directoryPath As String = Directory.GetParent(Project.Info.ProjectPath).FullName
        Dim supportFolderPath As String = directoryPath & "\support"

        If Directory.Exists(supportFolderPath) Then
            ' Any leftover support folder from an earlier run is removed first so that the archive
            ' contains only this project's files.
            Directory.Delete(supportFolderPath, True)
        End If

        'Delete a previously zipped file if it exists
        File.Delete(directoryPath & "\support.zip")

        'create temporary folder
        Dim di As DirectoryInfo = Directory.CreateDirectory(supportFolderPath & "\" & GetFileName(Project.Info.ProjectName))

        'copy all files in project folder to the support folder
        My.Computer.FileSystem.CopyDirectory(projectPath, supportFolderPath & "\" & GetFileName(Project.Info.ProjectName), True)

        'copy the project.xml file to the temporary support folder
        My.Computer.FileSystem.CopyFile(Project.Info.ProjectPath, supportFolderPath & "\" & projectFileName)

        Dim zipPath As String = directoryPath & "\support.zip"
        ' CreateFromDirectory throws if the zip already exists, which is why any old support.zip
        ' is deleted first. With includeBaseDirectory False, the entries are relative to the
        ' support folder.
        System.IO.Compression.ZipFile.CreateFromDirectory(supportFolderPath, zipPath, IO.Compression.CompressionLevel.Optimal, False)

        'clean the temporary support folder
        If Directory.Exists(supportFolderPath) Then
            Directory.Delete(supportFolderPath, True)
        End If

        MessageBox.Show(modCommon.msg("supportMsg"))
        Process.Start("explorer.exe", "/select," + zipPath)
    End Sub

#End Region

End Class
