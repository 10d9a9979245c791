' Keeps the main window tied to its saved settings and to the communication monitor. Window layout
' and view options are written to and read back from INI. Beenden decides whether the program may
' close, MenuControl sets menus by user role, and SetComInterface builds, restarts or replaces the
' monitor chosen by INI("ComInterface"). The monitor then reports devices through
' MonitorDeviceFound, MonitorDeviceLost and MonitorRenamed, and all three end in MonitorEvent,
' which updates each device's online state and the topology views. The shared flag
' bIgnoreMonitoringEvents makes MonitorEvent and MonitorEventBlinkON drop reports while a monitor
' is being stopped.
Imports TalriZo

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    Implements TalriZo.iFrameworkCallback, TalriZo.iSetLanguage, iConnectionMonitorEvent

    ''' <summary>
    ''' Writes the current layout and view options into INI and then flushes the file. Only the keys
    ''' of the current window state are updated, so the geometry of the other state keeps its last
    ''' saved value.
    ''' </summary>
    Private Sub PutWindowSettings()

        Dim myIni As ClsIni
        myIni = INI


        Select Case Me.WindowState
            Case FormWindowState.Normal
                myIni("WindowState", "") = FormWindowState.Normal.ToString()

                myIni("MainWidth_normal", "") = Me.Width.ToString()
                myIni("MainHeight_normal", "") = Me.Height.ToString()
                myIni("SplitContainer1_Panel1_normal", "") = SC.SplitterDistance.ToString()
                myIni("MainTop_normal", "") = Me.Top.ToString()
                myIni("MainLeft_normal", "") = Me.Left.ToString()

            ' A minimized window is stored as Normal and its size is not written.
            ' GetWindowSettings then restores it as a normal window with the last normal geometry
            ' instead of opening minimized.
            Case FormWindowState.Minimized
                myIni("WindowState", "") = FormWindowState.Normal.ToString()
            Case FormWindowState.Maximized
                myIni("WindowState", "") = (Me.WindowState.ToString)
                myIni("MainWidth_max", "") = Me.Width.ToString()
                myIni("MainHeight_max", "") = Me.Height.ToString()
                myIni("SplitContainer1_Panel1_max", "") = SC.SplitterDistance.ToString()
        End Select

        If TSM_View_TopoLeft.Checked Then
            INI("Topology_Pos", "") = "Left"
        Else
            INI("Topology_Pos", "") = "Right"
        End If

        If TSM_View_Topology.Checked Then
            INI("Topology_Visible", "") = "Yes"
        Else
            INI("Topology_Visible", "") = "No"
        End If

        If TSM_View_Catalog.Checked Then
            INI("Catalog_Visible", "") = "Yes"
        Else
            INI("Catalog_Visible", "") = "No"
        End If


        If TSM_View_AutoTerminal.Checked Then
            INI("TelegramMoni_Visible", "") = "Yes"
        Else
            INI("TelegramMoni_Visible", "") = "No"
        End If

        'Project Dialog
        If DlgProjektabfrageTSM.Checked Then
            INI("ProjectDialog_Visible", "") = "Yes"
        Else
            INI("ProjectDialog_Visible", "") = "No"
        End If


        ' Celsius wins if checked, then Fahrenheit; with neither checked the unit is stored as
        ' "K".
        If TSM_options_UnitTemperature_C.Checked Then
            INI("Unit_Temp", "") = "C"
        Else
            If TSM_options_UnitTemperature_F.Checked Then
                INI("Unit_Temp", "") = "F"
            Else
                INI("Unit_Temp", "") = "K"
            End If
        End If

        ' Stored as the code GeteLanguage reads back (the enum's own name for a value is not one).
        INI("Language", "") = {"de", "en", "fr", "it", "es", "pt", "gr", "tr"}.FirstOrDefault(Function(c) GeteLanguage(c) = Trans.CurrentLanguageMain())
        myIni = Nothing
        ' Without this call the values set above stay only in the in-memory settings object.
        modCommon.INI.Write_Ini()
    End Sub
    ''' <summary>
    ''' Reads back what PutWindowSettings stored. Each INI call passes the current value or a fixed
    ''' default as its fallback.
    ''' </summary>
    Private Sub GetWindowSettings()
        PanelLeft.Width = CInt(INI("PanelLeftWidth", c_MinSizeTopoCat.ToString()))
        Panel2.Width = CInt(INI("PanelRightWidth", c_MinSizeTopoCat.ToString()))

        Dim myini As ClsIni
        myini = INI

        ' The normal geometry is applied while the form is Normal, so it becomes the restore size
        ' when the saved state is Maximized.
        Me.WindowState = FormWindowState.Normal
        Me.Width = INI("MainWidth_normal", Me.Width.ToString())
        Me.Height = INI("MainHeight_normal", Me.Height.ToString())
        Me.Top = INI("MainTop_normal", Me.Top.ToString())
        Me.Left = INI("MainLeft_normal", Me.Left.ToString())

        ' Enum.Parse needs a FormWindowState name here; PutWindowSettings writes only "Normal" or
        ' "Maximized".
        Me.WindowState = CInt(System.Enum.Parse(GetType(FormWindowState), myini("WindowState", FormWindowState.Normal.ToString())))

        Select Case Me.WindowState
            Case FormWindowState.Normal
                Me.Width = myini("MainWidth_normal", "500")
                Me.Height = myini("MainHeight_normal", "500")
                Me.Top = myini("MainTop_normal", Me.Top.ToString())
                Me.Left = myini("MainLeft_normal", Me.Left.ToString())
                ' The splitter position is kept separately per state, because the same distance
                ' would look different in a maximized window.
                SC.SplitterDistance = CInt(myini("SplitContainer1_Panel1_normal", c_MinSizeTopoCat.ToString()))
            Case FormWindowState.Maximized
                SC.SplitterDistance = CInt(myini("SplitContainer1_Panel1_max", c_MinSizeTopoCat.ToString()))
        End Select

        myini = Nothing
    End Sub
    ''' <summary>
    ''' Returns True when the program may close. It stops monitoring and closes the child windows
    ''' first, then saves or asks the user. Window settings are written whether or not the close
    ''' goes ahead.
    ''' </summary>
    Private Function Beenden() As Boolean
        Dim Iloop As Integer
        Dim dev As clsDevice

        ' Any device whose window content differs from its stored content marks the project
        ' edited; one difference is enough, so the loop stops there.
        For Iloop = 0 To Project.Devices.Count - 1
            dev = Project.Devices(Iloop)
            If (IsNothing(dev.Instance) = False) Then
                If dev.Instance.CompareContent() = False Then
                    Project.FlagEdited = True
                    Exit For
                End If
            End If
        Next

        ' Set before StopMonitor so that device reports arriving during shutdown are dropped by
        ' MonitorEvent.
        bIgnoreMonitoringEvents = True

        If IsNothing(Monitor) = False Then
            Monitor.StopMonitor()
        End If
        CMS_CloseALL()

        ' For the OPERATOR role, edits are discarded with a notice instead of saved, so such a
        ' user is never asked to save.
        If INI.UserManagement.CurrentUser.Role = Types.e_UserRole.OPERATOR Then
            If Project.FlagEdited Then
                Project.FlagEdited = False
                MsgBox("Operator: " + msg("ExitWithoutSave"))
            End If
        End If

        If Project.FlagEdited Then
            ' The result of Save decides the close. If it returns False, the user can still choose
            ' to exit without saving.
            Beenden = Save(True)
        Else
            Beenden = True
        End If

        PutWindowSettings()
        If Beenden = False Then
            If MsgBox(msg("ExitWithoutSave"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Beenden = True
            End If
        End If
    End Function
    ''' <summary>
    ''' Sets the edited flag so Save runs even when nothing changed. For OPERATOR the flag is
    ''' cleared again before Save is called.
    ''' </summary>
    Private Sub TSB_Save_Click(sender As System.Object, e As EventArgs) Handles TSB_Save.Click
        Project.FlagEdited = True
        If INI.UserManagement.CurrentUser.Role = Types.e_UserRole.OPERATOR Then Project.FlagEdited = False
        Save(False)
    End Sub
    Private Sub TSB_Open_Click(sender As System.Object, e As EventArgs) Handles TSB_Open.Click
        TSM_File_Open_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Checks the terminal view menu item only while a window named "frmFrameTracing" is in
    ''' frmCollection.
    ''' </summary>
    Private Sub FrameTraceControl()
        If IsNothing(frmCollection) = False Then
            TSM_View_Terminal.Checked = False
            If frmCollection.Contains("frmFrameTracing") Then
                TSM_View_Terminal.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets menu and toolbar items from the current user's role, the open windows, the project
    ''' state and the recent-projects list. The &gt;= comparisons depend on the numeric order of
    ''' e_UserRole.
    ''' </summary>
    Private Sub MenuControl()
        TSM_Develope.Visible = INI.UserManagement.CurrentUser.Role >= Types.e_UserRole.OWNER

        TSM_Options_Options_WSOrderPath.Visible = INI.UserManagement.CurrentUser.Role = Types.e_UserRole.WS_CLEAR Or INI.UserManagement.CurrentUser.Role = Types.e_UserRole.OWNER

        ToolStripSeparator2.Visible = INI.UserManagement.CurrentUser.Role >= Types.e_UserRole.ENGINEER

        TSL_WSOrderPath.Visible = INI.UserManagement.CurrentUser.Role = Types.e_UserRole.WS_CLEAR Or INI.UserManagement.CurrentUser.Role = Types.e_UserRole.OWNER
        TSL_WSOrderPath.Text = msg("msgWSOrderStore") + INI.Variables.WSOrderPath

        TSM_Options_UserManagement.Visible = INI.UserManagement.CurrentUser.Role = Types.e_UserRole.ADMIN

        ' Side-by-side layout needs at least two open child windows.
        If frmCollection.Count < 2 Then
            TSM_View_SideBySide.Enabled = False
            CMS_SideBySide.Enabled = False
        Else
            TSM_View_SideBySide.Enabled = True
            CMS_SideBySide.Enabled = True
        End If
        ' Saving needs a project path or unsaved edits, and a role above OPERATOR.
        TSM_File_Save.Enabled = (Project.Info.ProjectPath <> "" Or Project.FlagEdited) And (INI.UserManagement.CurrentUser.Role > Types.e_UserRole.OPERATOR)
        TSM_File_SaveAs.Enabled = (Project.Info.ProjectPath <> "" Or Project.FlagEdited) And (INI.UserManagement.CurrentUser.Role > Types.e_UserRole.OPERATOR)

        ' Fills the fixed recent-projects menu slots. A missing or empty list hides every slot and
        ' the separator.
        If IsNothing(INI.Variables.ProjectsLastOpen) = False Then

            If INI.Variables.ProjectsLastOpen.Length = 0 Then
                Dim I As Integer
                For I = 0 To TSM_open_Array.Length - 1
                    With TSM_open_Array(I)
                        .Visible = False
                        .Enabled = True
                    End With
                Next
                TSM_File_Separator.Visible = False
            Else
                Dim I As Integer
                For I = 0 To TSM_open_Array.Length - 1
                    With TSM_open_Array(I)
                        ' With three stored paths, slots 0 to 2 show "1 name", "2 name", "3 name"
                        ' (file name only, numbered from one), and every later slot is hidden and
                        ' cleared.
                        If I < INI.Variables.ProjectsLastOpen.Length Then
                            .Text = I + 1 & " " & GetFile(INI.Variables.ProjectsLastOpen(I))
                            .Visible = True
                        Else
                            .Visible = False
                            .Enabled = True
                            .Text = ""
                        End If
                    End With
                Next
                TSM_File_Separator.Visible = True
            End If
        Else
            Dim I As Integer
            For I = 0 To TSM_open_Array.Length - 1
                With TSM_open_Array(I)
                    .Visible = False
                    .Enabled = True
                End With
            Next
            TSM_File_Separator.Visible = False
        End If


        ' Hidden on every call, after the role checks above, so no role shows these items.
        TSM_Target_UploadAll.Visible = False
        TSM_Target_Upload.Visible = False
        TSM_Target_DownloadAll.Visible = False
        TSM_Target_Download.Visible = False
        TSM_Target_Separator2.Visible = False
        ToolStripMenuItem3.Visible = False

        TSM_Options_ChangePassword.Visible = False

        TSM_Options_UserManagement.Visible = False
        TSM_Options_Separator1.Visible = False
        TSM_Options_InstallDeviceTool.Visible = False
        TSM_Options_Separator2.Visible = False
        TSM_Options_Simulation.Visible = False

        TSB_Save.Visible = False
        TSB_Upload.Visible = False
        TSB_UploadAll.Visible = False
        TSB_Download.Visible = False
        TSB_DownloadAll.Visible = False

        TSM_Help_Content.Visible = False
        TSM_Help_Separator.Visible = False

        TSM_View_SideBySide.Visible = False
    End Sub
    ''' <summary>
    ''' The topology control passes a device key; the device window is opened under that key.
    ''' </summary>
    Private Sub ucTopology1_FormOpen(ByVal key As String) Handles ucTopology1.FormOpen
        OpenNewForm(e_frmType.frmDevice, key, Nothing)
    End Sub
    Private Sub TSM_Options_Options_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Options_Options.Click


    End Sub
    ''' <summary>
    ''' Returns whether the configured serial port exists now. Both the configured name and each
    ''' name the system reports are cut down to the "COM&lt;number&gt;" form before being compared.
    ''' </summary>
    Private Function ComAvail(sCom As String) As Boolean
        ComAvail = False
        ' A device path (Unix, e.g. /dev/ttyUSB0 or a pseudo-terminal link) is there while it exists.
        If sCom.StartsWith("/") Then Return IO.File.Exists(sCom)
        Dim i As Integer
        i = sCom.IndexOf("COM")
        ' Text before "COM" is dropped only when "COM" is not already at the start; a name without
        ' "COM" stays as it is.
        If i > 0 Then
            sCom = sCom.Remove(0, i)
        End If

        ' Goes backwards from the end down to index 4, so removing a character never shifts one
        ' still to be checked. "COM1 (Bluetooth)" becomes "COM1", and "\\.\COM12x" becomes
        ' "COM12x" and then "COM12".
        For i = sCom.Length - 1 To 4 Step -1
            If Not (IsNumeric(sCom(i))) Then
                sCom = sCom.Remove(i, 1)
            End If
        Next

        Dim sPorts() As String
        sPorts = System.IO.Ports.SerialPort.GetPortNames()

        For i = 0 To sPorts.Length - 1
            Dim sFound As String = sPorts(i)
            Dim b As Integer = sFound.IndexOf("COM")
            If b > 0 Then
                sFound = sFound.Remove(0, b)
            End If

            For b = sFound.Length - 1 To 4 Step -1
                If Not (IsNumeric(sFound(b))) Then
                    sFound = sFound.Remove(b, 1)
                End If
            Next
            ' The first system port with the same normalized name ends the search with True; if
            ' none matches, the result stays False.
            If sCom = sFound Then
                ComAvail = True
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Calls StartMonitor on the current Monitor, which must already be set.
    ''' </summary>
    Private Sub StartMonitorIfOnline()
        Monitor.StartMonitor()
    End Sub
    ''' <summary>
    ''' Makes the monitor match the interface in INI, one of Ethernet, Serial or Offline. If the
    ''' type differs, or for Serial the port differs, the monitor and receiver are stopped and every
    ''' device is reported lost. Serial setup may open the settings dialog and call this method
    ''' again until a usable port is chosen or the user cancels.
    ''' </summary>
    Private Sub SetComInterface()
        Dim bIgnoreEvent As Boolean = False
        ' The online timer is turned on again further down only for an available serial port.
        OnlineTimer.Enabled = False
        Dim bRestartMonitor As Boolean = False
        ' Any other stored value is replaced by "Offline", so the branches below always find
        ' exactly one match.
        If ((INI("ComInterface", "") <> "Ethernet") And (INI("ComInterface", "") <> "Serial") And (INI("ComInterface", "") <> "Offline")) Then
            INI("ComInterface", "") = "Offline"
        End If

        If IsNothing(Monitor) = False Then
            bRestartMonitor = (INI("ComInterface", "") = "Ethernet") And (Monitor.InterfaceType() <> iCommunication.e_Connector.ETHERNET)
            If bRestartMonitor = False Then bRestartMonitor = (INI("ComInterface", "") = "Serial") And (Monitor.InterfaceType <> iCommunication.e_Connector.SERIAL)
            If bRestartMonitor = False Then bRestartMonitor = (INI("ComInterface", "") = "Offline") And (Monitor.InterfaceType <> iCommunication.e_Connector.OFFLINE)

            If bRestartMonitor = False Then
                If INI("ComInterface", "") = "Serial" Then
                    bRestartMonitor = INI("SerialPort", "") <> Monitor.COMStr                   ' Entspricht aktueller Monitor den Einstellungen?
                End If
            End If
        End If

        If bRestartMonitor Then
            bIgnoreMonitoringEvents = True
            If IsNothing(Monitor) = False Then
                Monitor.StopMonitor()
                Monitor = Nothing
            End If
            If IsNothing(Receiver) = False Then
                Receiver.StopReceiver()
                Receiver = Nothing
            End If
            ' bIgnoreEvent marks a restart. When the new interface is Ethernet or Serial, the
            ' topology scan window is reopened at the end.
            bIgnoreEvent = True
            ' Events are enabled again before the loop so that the lost reports below are handled
            ' and every device shows offline.
            bIgnoreMonitoringEvents = False

            Project.DontCommunicate = True
            For Each d As clsDevice In Project.Devices
                If IsNothing(d) = False Then
                    ' The identification is read from d.Instance, so each non-null device in the
                    ' list needs an instance here.
                    MonitorDeviceLost(d.Instance.Identification)
                End If
            Next
            Project.DontCommunicate = False
        End If

        If INI("ComInterface", "") = "Ethernet" Then
            If IsNothing(Monitor) Then
                Monitor = New ClsMonitorEthernet
                Monitor.Framework = Me
            End If
            StartMonitorIfOnline()
            If IsNothing(Receiver) Then
                ' Ethernet also uses a UDP receiver, created and started only when none exists.
                Receiver = New ClsComUDPReceiver
                Receiver.StartReceiver()
            End If
        End If                     ' INI("ComInterface", "") = "Ethernet"
        If INI("ComInterface", "") = "Serial" Then
            ' With no port configured, the settings dialog is shown and this method starts over
            ' with whatever the user saved.
            If INI("SerialPort", "") = "" Then
                Cursor = Cursors.WaitCursor
                frmSettings.ShowDialog()
                SetComInterface()
                Cursor = Cursors.Default
                Exit Sub
            End If

            ' Check if configured Interface is available...
            If ComAvail(INI("SerialPort", "")) = False Then
                ' An iCloseResult of 1 from the last settings dialog means cancel, so the
                ' interface falls back to Offline instead of asking again.
                If frmSettings.iCloseResult = 1 Then                      ' cancel pressed
                    INI("ComInterface", "") = "Offline"
                    SetComInterface()
                    Cursor = Cursors.Default
                    Exit Sub
                Else
                    MessageBox.Show("Selected " & INI("SerialPort", "") & " Not available")
                    Cursor = Cursors.WaitCursor
                    frmSettings.ShowDialog()
                    SetComInterface()
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            Else
                If INI("isBluetooth", "") = "True" Then

                    Dim dr As DialogResult = MessageBox.Show("Connect with " & INI("SerialPort", "") & " ?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If dr = DialogResult.No Then
                        Cursor = Cursors.WaitCursor
                        frmSettings.ShowDialog()
                        SetComInterface()
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            End If

            ' An existing serial monitor is not started again; only a new one is started.
            If IsNothing(Monitor) Then
                Monitor = New ClsMonitorSerial
                Monitor.Framework = Me
                StartMonitorIfOnline()
            End If
            If Not (IsNothing(Monitor)) Then
                ' Gives each device with a data interface the monitor's connection for its
                ' identification, so later traffic goes through the current monitor.
                For Each d As clsDevice In Project.Devices
                    If Not (IsNothing(d.DataInterface)) Then
                        d.DataInterface.CommInterface = Monitor(d.Instance.Identification)
                    End If
                Next

                If INI("ComInterface", "") = "Serial" Then
                    OnlineTimer.Enabled = ComAvail(INI("SerialPort", ""))
                End If
            End If
        End If                     ' Serial
        If INI("ComInterface", "") = "Offline" Then
            If IsNothing(Monitor) Then
                Monitor = New ClsMonitorOffline
                Monitor.Framework = Me
            End If
            StartMonitorIfOnline()

            For Each d As clsDevice In Project.Devices
                If Not (IsNothing(d.DataInterface)) Then
                    d.DataInterface.CommInterface = Monitor(d.Instance.Identification)
                End If
            Next
            bIgnoreEvent = False
        End If

        ' The status shows the port name for Serial and the interface name otherwise; Offline is
        ' shown in red.
        StatusLblConnection.Text = "Communication: " & INI("ComInterface", "")
        StatusLblConnection.ForeColor = Color.Green
        If INI("ComInterface", "") = "Serial" Then StatusLblConnection.Text = "Communication: " & INI("SerialPort", "")
        If INI("ComInterface", "") = "Offline" Then StatusLblConnection.ForeColor = Color.Red

        If bIgnoreEvent Then
            ' The scan window is closed and opened again, so after a restart it works with the new
            ' monitor.
            If Not IsNothing(frmTopologyScan) Then
                For Each f As Form In frmCollection
                    If f.Name = "frmTopologyScan" Then
                        f.Close()
                        OpenNewForm(e_frmType.frmTopologyScan, "frmTopologyScan", Nothing)
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub
    Private Sub TSM_Target_SearchAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Target_SearchAll.Click
        OpenNewForm(e_frmType.frmTopologyScan, "frmTopologyScan", Nothing)
    End Sub
    ''' <summary>
    ''' Passes a change reported by the framework to the project's change log.
    ''' </summary>
    Public Sub LogbookEntry(Change As Types.clsProjectChanges) Implements TalriZo.iFrameworkCallback.LogbookEntry
        Project.InsertProjectChange(Change)
    End Sub
    Private Sub TSM_Help_Content_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Help_Content.Click

    End Sub
    ''' <summary>
    ''' Forces child windows to redraw by minimizing and restoring each one. The scan, frame-tracing
    ''' and project-properties windows are left alone. The window that was active is brought to the
    ''' front again at the end.
    ''' </summary>
    Private Sub repaintAllDevices()
        Dim ActiveFormStr As String = ""
        If IsNothing(ActiveMdiChild) = False Then ActiveFormStr = ActiveMdiChild.Name

        Dim pFrameTrace As New Point()
        For Each f As Form In frmCollection
            Dim l As Point = f.Location
            If f.Name <> "frmTopologyScan" And
                f.Name <> "frmFrameTracing" And
                f.Name <> "frmProjectProperties" Then
                If f.WindowState <> FormWindowState.Minimized Then
                    Dim wstate As FormWindowState = f.WindowState
                    ' Minimizing and restoring can move a window, so its location saved above is
                    ' set again afterwards.
                    f.WindowState = FormWindowState.Minimized
                    f.WindowState = wstate

                    f.Location = l
                End If
            Else
                If f.Name = "frmFrameTracing" Then
                    pFrameTrace = f.Location
                End If
            End If
        Next
        ' Runs after all other windows are redrawn, so the frame-tracing window ends where it was.
        For Each f As Form In frmCollection
            If f.Name = "frmFrameTracing" Then
                If f.WindowState <> FormWindowState.Minimized Then
                    f.Location = pFrameTrace
                End If
            End If
        Next
        If ActiveFormStr <> "" Then
            For Each f As Form In frmCollection
                If f.Name = ActiveFormStr Then
                    f.BringToFront()
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Applies one found or lost report to the project. It sets the device's online flag, interface
    ''' type and identification state, redraws the topology when the state changed, and refreshes or
    ''' opens the topology scan window. Always runs on the UI thread, through MonitorDeviceFound or
    ''' MonitorDeviceLost.
    ''' </summary>
    Private Sub MonitorEvent(bFound As Boolean, id As clsIdentifikation)
        If bIgnoreMonitoringEvents Then Exit Sub
        Dim bReFreshDisplay As Boolean = False
        Dim bFormFound As Boolean = False
        Dim dev As clsDevice
        If INI("ComInterface", "") = "Serial" Then
            If bFound Then
                ' On a serial link, a found device first clears the online flag of every device,
                ' so at most one device shows online at a time; a window whose device was online
                ' is told, as for a lost device.
                For Each d As clsDevice In Project.Devices
                    Dim bWasOnline As Boolean = d.isOnline
                    d.isOnline = False
                    d.Instance.Identification.BeOnline = False
                    If bWasOnline Then d.Instance.SendMessage2Device(0, 1, 0, 0, Nothing)
                Next
            End If
        End If

        ' bFound is passed to the search as well, so a found report and a lost report can match
        ' devices differently.
        dev = Project.SearchDeviceByIdent(id, bFound)
        If IsNothing(dev) = False Then
            Debug.Print("MonitorEvent: Device is " & bFound.ToString & "/" & dev.isOnline.ToString)
            bFormFound = True
            ' A device whose identification is incomplete is treated as offline, so a found report
            ' for it counts as a change.
            If dev.isOnline = True And (Not (dev.Instance.Identification.isComplete())) Then dev.isOnline = False
            ' Redraw only on a change. A known offline device reported found gives True; a second
            ' found report for it gives False.
            bReFreshDisplay = bFound <> dev.isOnline
            If bFound = False Then
                ' InterfaceTyp gets 0 when lost, 2 when found on Serial and 1 when found on any
                ' other interface.
                dev.Instance.InterfaceTyp = 0
            Else
                If INI("ComInterface", "") = "Serial" Then
                    dev.Instance.InterfaceTyp = 2
                Else
                    dev.Instance.InterfaceTyp = 1
                End If
            End If
            dev.isOnline = bFound
            If bFound Then Debug.Print("dev.isOnline = true")
            dev.Instance.Identification.BeOnline = bFound
            If bReFreshDisplay Then
                ucTopology1.ShowTopology()
            End If
        Else
            ' A report for a device not in the project always refreshes the scan window. If it was
            ' found and no scan window is open, one is opened to show it.
            bReFreshDisplay = True
            Debug.Print("MonitorEvent: Device is " & bFound.ToString & "/??")
        End If

        If bReFreshDisplay Then
            Dim bFound2 As Boolean = False
            For Each f As Form In frmCollection
                If f.Name = "frmTopologyScan" Then
                    bFound2 = True
                    CType(f, frmTopologyScan).Refresh_Display()
                    Exit For
                End If
            Next
            If bFound2 = False And bFound = True And IsNothing(dev) = True Then
                If bFormFound = False Then
                    OpenNewForm(e_frmType.frmTopologyScan, "frmTopologyScan", Nothing)
                End If
            End If
            Debug.Print("Refresh erfolgt???")
            ' The device's window is sent the same message as in the serial reset above, so it can
            ' follow the new state.
            If IsNothing(dev) = False Then dev.Instance.SendMessage2Device(0, 1, 0, 0, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Monitor callbacks may come from a worker thread. BeginInvoke queues MonitorEvent on the UI
    ''' thread and returns without waiting, so the report is handled after this method returns.
    ''' </summary>
    Public Sub MonitorDeviceFound(ByVal identification As TalriZo.clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceFound
        If Me.InvokeRequired Then
            Dim d As New MonitorEventDelegate(AddressOf MonitorEvent)
            Me.BeginInvoke(d, New Object() {True, identification})
        Else
            MonitorEvent(True, identification)
        End If
    End Sub
    ''' <summary>
    ''' Takes the new name from Geraetename_copy and then reports the device lost. On Serial it also
    ''' reports it found, so views show the renamed device. Both reports may be queued and handled
    ''' later.
    ''' </summary>
    Public Sub MonitorRenamed(ByVal identification As TalriZo.clsIdentifikation) Implements iConnectionMonitorEvent.MonitorRenamed
        Dim d As clsDevice = Project.SearchDeviceByIdent(identification, True)
        If IsNothing(d) = False Then
            d.Instance.Identification.Geraetename = identification.Geraetename_copy
            MonitorDeviceLost(d.Instance.Identification)
            If INI("ComInterface", "") = "Serial" Then MonitorDeviceFound(d.Instance.Identification)
        End If
    End Sub
    ''' <summary>
    ''' Same marshalling as MonitorDeviceFound, with bFound False.
    ''' </summary>
    Public Sub MonitorDeviceLost(ByVal identification As TalriZo.clsIdentifikation) Implements iConnectionMonitorEvent.MonitorDeviceLost
        If Me.InvokeRequired Then
            Dim d As New MonitorEventDelegate(AddressOf MonitorEvent)
            Me.BeginInvoke(d, New Object() {False, identification})
        Else
            MonitorEvent(False, identification)
        End If
    End Sub
    ''' <summary>
    ''' Sets the blink state of a known device and redraws the topology only when that state
    ''' changes. For an unknown identification, it makes sure the topology scan window is open and
    ''' lets that window show the blink.
    ''' </summary>
    Private Sub MonitorEventBlinkON(bBlink As Boolean, id As clsIdentifikation)
        If bIgnoreMonitoringEvents Then Exit Sub

        Dim dev As clsDevice
        dev = Project.SearchDeviceByIdent(id, True)
        If Not (IsNothing(dev)) Then
            If dev.isBlinking = bBlink Then Exit Sub
            dev.isBlinking = bBlink
            ucTopology1.ShowTopology()
        Else
            Dim FoundTopoFrm As Boolean = False
            For Each f As Form In frmCollection
                If f.Name = "frmTopologyScan" Then
                    FoundTopoFrm = True
                    Exit For
                End If
            Next
            If FoundTopoFrm = False Then OpenNewForm(e_frmType.frmTopologyScan, "frmTopologyScan", Nothing)
            For Each f As Form In frmCollection
                If f.Name = "frmTopologyScan" Then
                    CType(f, frmTopologyScan).Refresh_Blink(bBlink, id)
                    Exit For
                End If
            Next
        End If
    End Sub
End Class
