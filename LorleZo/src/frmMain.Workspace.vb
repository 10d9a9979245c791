' Workspace half of the main form: it arranges the topology and catalog panes, mirrors the open
' child windows in a tab strip, answers callbacks from those windows, applies the UI language and
' runs the project file lifecycle (new, open, recent, save, save as, close). Tab page names are
' the keys into frmCollection, so tabs, child windows and the topology view are matched by that
' one string. Pane drags share the PanelLeftSizing, SCSizing and MeWidth fields between mouse
' handlers, and finished widths go to INI. Every path that loads or creates a project first calls
' CloseCurrentProject, then checks whether the old project is still there before going on.
Imports TalriZo
Imports TalriZo.clsDLLMLSupport
Imports System.Xml
Imports Microsoft.Win32
Imports ObveZo.AsyncReadWrite
Imports System.Threading
Imports System.IO
Imports TalriZo.clsBasicSupport.eMessageType
Imports TalriZo.Types
Imports System.Xml.XPath
Imports System.IO.Ports
Imports System.Net.Sockets

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations"
    Implements iFrameworkCallback
    Implements iSetLanguage

    Implements iConnectionMonitorEvent

#End Region

#Region "iConnectionMonitorEvents"
#End Region

#Region "Topology and Catalog"
    ''' <summary>
    ''' Moves ucTopology1 between PanelLeft and the first split panel, or removes it from both, then
    ''' collapses split panels to match. Anchoring on all four sides makes the control resize with
    ''' whichever host holds it.
    ''' </summary>
    Private Sub ViewTopologyAndCatalog(ShowTopology As Boolean, ShowCatalog As Boolean, TopologyLeft As Boolean)

        If ShowTopology Then

            If TopologyLeft Then
                SC.Panel1Collapsed = True
                SC.Panel1.Controls.Remove(ucTopology1)

                PanelLeft.Visible = True
                PanelLeft.Controls.Add(ucTopology1)

                ucTopology1.Visible = True
                ucTopology1.Left = 0
                ucTopology1.Top = 0
                ucTopology1.Height = PanelLeft.Height
                ' Six pixels narrower than the panel, so the panel's own right edge stays
                ' uncovered and can take the mouse events PanelLeft_MouseDown uses for its 8-pixel
                ' resize grip.
                ucTopology1.Width = PanelLeft.Width - 6
                ucTopology1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top

            Else
                PanelLeft.Visible = False
                PanelLeft.Controls.Remove(ucTopology1)
                SC.Panel1Collapsed = False
                SC.Panel1.Controls.Add(ucTopology1)
                ucTopology1.Parent = SC.Panel1

                ucTopology1.Visible = True
                ucTopology1.BringToFront()
                ucTopology1.Left = 2
                ucTopology1.Top = 0
                ucTopology1.Height = SC.Panel1.Height
                ucTopology1.Width = SC.Panel1.Width - 4
                ucTopology1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            End If
        Else
            PanelLeft.Visible = False
            PanelLeft.Controls.Remove(ucTopology1)
            SC.Panel1Collapsed = True
            SC.Panel1.Controls.Remove(ucTopology1)
        End If

        If ShowCatalog Then
            SC.Panel2Collapsed = False
        Else
            SC.Panel2Collapsed = True
        End If

        ' The split container is hidden only when it would be empty: no catalog and topology
        ' either hidden or docked left. Example: ShowCatalog False, ShowTopology True,
        ' TopologyLeft False keeps it visible for the topology alone.
        If (Not ShowCatalog) And ((Not ShowTopology) Or TopologyLeft) Then
            SC.Visible = False
        Else
            SC.Visible = True
        End If

        ' Re-applies the current main language to both panes after they have been moved or shown.
        If Not IsNothing(UcCatalog1) Then
            UcCatalog1.SetLanguage(Trans.CurrentLanguageMain)
        End If

        If Not IsNothing(ucTopology1) Then
            ucTopology1.SetLanguage(Trans.CurrentLanguageMain)
        End If

    End Sub

    ''' <summary>
    ''' Restores the window behind the selected tab if it is minimized; the tab page Name is its key
    ''' in frmCollection.
    ''' </summary>
    Private Sub FokusAndShowWindow()
        If TabControl1.SelectedIndex > -1 Then
            Dim theWindow As Form = frmCollection.Item(TabControl1.TabPages(TabControl1.SelectedIndex).Name)
            If theWindow.WindowState = FormWindowState.Minimized Then
                theWindow.WindowState = FormWindowState.Normal
            End If
        End If
    End Sub

    Private Sub TabControl1_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseDoubleClick
        FokusAndShowWindow()
    End Sub

    ''' <summary>
    ''' Selecting a tab brings its child window to the front. frmGotFocus also sets SelectedTab, so
    ''' selecting through a window ends up here as well.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex > -1 Then
            Dim theWindow As Form = frmCollection.Item(TabControl1.TabPages(TabControl1.SelectedIndex).Name)
            theWindow.BringToFront()
            Me.Refresh()

        End If
    End Sub

    ''' <summary>
    ''' A right click stores the tab under the pointer in TABAtMouseDown for the context menu
    ''' handlers. A right click off every tab leaves the previous value in place.
    ''' </summary>
    Private Sub TabControl1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TabControl1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Dim point As New Point(e.X, e.Y)
            With TabControl1
                For i As Integer = 0 To (.TabCount - 1)
                    If .GetTabRect(i).Contains(point) Then
                        TABAtMouseDown = .TabPages(i)
                        Exit Sub
                    End If
                Next
            End With

        End If
    End Sub

    Private Sub CMS_Save_Click(sender As Object, e As System.EventArgs) Handles CMS_Save.Click
        MsgBox("not implemented yet", MsgBoxStyle.Information)
    End Sub

    Private Sub CMS_Close_Click(sender As Object, e As System.EventArgs) Handles CMS_Close.Click
        Dim frm As Form = frmCollection.Item(TABAtMouseDown.Name)
        frm.Close()
    End Sub

    ''' <summary>
    ''' Closes one other window per pass and then rescans. The loop ends only if closing a window
    ''' removes its tab page, as frmClosing does, until only the clicked tab is left.
    ''' </summary>
    Private Sub CMS_CloseOthers_Click(sender As Object, e As System.EventArgs) Handles CMS_CloseOthers.Click
        With TabControl1
            While .TabPages.Count > 1
                Dim n As Integer = .TabPages.Count - 1
                For i As Integer = 0 To n
                    If .TabPages(i).Name <> TABAtMouseDown.Name Then
                        Dim frm As Form = frmCollection.Item(.TabPages(i).Name)
                        frm.Close()
                        Exit For
                    End If
                Next
            End While
        End With

    End Sub

    Private Sub CMS_CloseALL()
        With TabControl1
            Dim n As Integer = .TabPages.Count - 1
            For i As Integer = 0 To n
                Dim frm As Form = frmCollection.Item(.TabPages(i).Name)
                frm.Close()
                Exit For
            Next

        End With

    End Sub

    ''' <summary>
    ''' Walks backwards because each close removes a tab page and shifts the later indices. Windows
    ''' whose form Name is frmFrameTracing stay open.
    ''' </summary>
    Private Sub CMS_CloseALLProjectWin()
        With TabControl1
            Dim n As Integer = .TabPages.Count - 1
            For i As Integer = n To 0 Step -1
                Dim frm As Form = frmCollection.Item(.TabPages(i).Name)
                If frm.Name <> "frmFrameTracing" Then frm.Close()
            Next

        End With

    End Sub

    ''' <summary>
    ''' Lays the child windows out on a grid of cells the size of the largest window. Nothing
    ''' happens unless the first window in the 1-based collection is in Normal state.
    ''' </summary>
    Private Sub CMS_SideBySide_Click(sender As Object, e As System.EventArgs) Handles CMS_SideBySide.Click
        Dim theForm1 As Form = frmCollection.Item(1)
        If theForm1.WindowState <> FormWindowState.Normal Then Exit Sub
        Dim w, h As Integer
        w = 0 : h = 0 : Dim hNumber As Integer
        'Find the biggest form
        For Each currentFrmToPlace As Form In frmCollection

            If currentFrmToPlace.Width > w Then
                w = currentFrmToPlace.Width
            End If
            If currentFrmToPlace.Height > h Then
                h = currentFrmToPlace.Height
            End If

        Next
        ' Columns are the width left beside the side panes divided by the widest window. Example:
        ' 1200 - 200 - 300 = 700, \ 300 gives 2 columns, so window j = 3 goes to row 1, column 1.
        hNumber = (Me.Width - PanelLeft.Width - SC.Width) \ w
        If hNumber = 0 Then hNumber = 1
        For j As Integer = 0 To frmCollection.Count - 1

            Dim theForm As Form = frmCollection.Item(j + 1)
            theForm.Top = (j \ hNumber) * h
            theForm.Left = (j Mod hNumber) * w
        Next

        Application.DoEvents()
        Me.Refresh()

    End Sub

    Private Sub TSM_View_SideBySide_Click(sender As Object, e As System.EventArgs) Handles TSM_View_SideBySide.Click
        CMS_SideBySide_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Scrolls every child window vertically by a quarter of the wheel delta. One standard notch of
    ''' 120 moves them 30 pixels, downward when the wheel turns up.
    ''' </summary>
    Private Sub frmMain_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Support style Windows-Mode
        For i As Integer = 0 To frmCollection.Count - 1
            Dim theForm As Form = frmCollection.Item(i + 1)
            theForm.Top += CInt(e.Delta / 4)
        Next
        Refresh()
    End Sub

    ''' <summary>
    ''' A press within 8 pixels of the panel's right edge starts a width drag.
    ''' </summary>
    Private Sub PanelLeft_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelLeft.MouseDown
        If e.X > PanelLeft.Width - 8 Then
            Cursor = Cursors.VSplit
            PanelLeftSizing = True
        End If
    End Sub

    Private Sub PanelLeft_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelLeft.MouseMove
        If PanelLeftSizing = True Then
            Cursor = Cursors.VSplit
            ' The new width must stay above c_MinSizeTopoCat and leave at least that much before
            ' the split container's left edge; positions outside that range are ignored.
            If e.X > c_MinSizeTopoCat And e.X < SC.Left - c_MinSizeTopoCat Then
                PanelLeft.Width = e.X
            End If
        End If
        If e.X > PanelLeft.Width - 8 And e.X < PanelLeft.Width Then
            Cursor = Cursors.VSplit
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The width is saved when the button is released, and also when the pointer leaves the panel
    ''' mid-drag, because MouseUp may then never reach this panel.
    ''' </summary>
    Private Sub PanelLeft_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PanelLeft.MouseUp
        If PanelLeftSizing = True Then
            Cursor = Cursors.Default
            INI("PanelLeftWidth", "") = PanelLeft.Size.Width.ToString
            PanelLeftSizing = False
        End If
    End Sub

    Private Sub PanelLeft_MouseLeave(sender As Object, e As System.EventArgs) Handles PanelLeft.MouseLeave
        Cursor = Cursors.Default
        If PanelLeftSizing = True Then
            INI("PanelLeftWidth", "") = PanelLeft.Size.Width.ToString
            PanelLeftSizing = False
        End If
    End Sub

    ''' <summary>
    ''' Panel1 forwards all four mouse events to the Panel2 handlers, so both controls share one
    ''' drag state in SCSizing.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown
        Panel2_MouseDown(sender, e)
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        Panel2_MouseMove(sender, e)
    End Sub
    Private Sub Panel1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseUp
        Panel2_MouseUp(sender, e)
    End Sub
    Private Sub Panel1_MouseLeave(sender As Object, e As System.EventArgs) Handles Panel1.MouseLeave
        Panel2_MouseLeave(sender, e)
    End Sub
    ''' <summary>
    ''' A press in the leftmost 4 pixels starts resizing the split container. MeWidth keeps the form
    ''' width from that moment for the limit checks during the drag.
    ''' </summary>
    Private Sub Panel2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseDown
        If e.X < 4 Then
            Cursor = Cursors.VSplit
            SCSizing = True
            MeWidth = Me.Width
        Else
            Cursor = Cursors.Default
        End If
    End Sub
    Private Sub Panel2_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        If SCSizing Then
            If PanelLeft.Visible Then
                ' Dragging left gives a negative e.X, so the width grows. Example: SC.Width 300
                ' and e.X -20 give 320. The move is taken only if the right-hand width
                ' (Panel2.Width - e.X) and the remaining form width, less PanelLeft when it shows,
                ' both exceed c_MinSizeTopoCat.
                If ((Panel2.Width - e.X) > c_MinSizeTopoCat) And ((MeWidth - (Panel2.Width - e.X)) - PanelLeft.Width > c_MinSizeTopoCat) Then
                    SC.Width = SC.Width - e.X
                End If
            Else
                If ((Panel2.Width - e.X) > c_MinSizeTopoCat) And ((MeWidth - (Panel2.Width - e.X)) > c_MinSizeTopoCat) Then
                    SC.Width = SC.Width - e.X
                End If
            End If
        End If
        If e.X > 0 And e.X < 4 Then
            Cursor = Cursors.VSplit
        Else
            Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Panel2_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseUp
        If SCSizing = True Then
            Cursor = Cursors.Default
            INI("PanelRightWidth", "") = Panel2.Size.Width.ToString
            SCSizing = False
        End If

    End Sub
    Private Sub Panel2_MouseLeave(sender As Object, e As System.EventArgs) Handles Panel2.MouseLeave
        Cursor = Cursors.Default
        If SCSizing = True Then
            INI("PanelRightWidth", "") = Panel2.Size.Width.ToString
            SCSizing = False
        End If
    End Sub

#End Region

#Region "Frame"
    Private Sub SetToolStripPanels()
        Me.Controls.Remove(ToolStrip2)
    End Sub

#End Region

#Region "Context menu open last"

    ''' <summary>
    ''' The three recent-file menu items share one click handler, and their position in
    ''' TSM_open_Array is the index into INI.Variables.ProjectsLastOpen.
    ''' </summary>
    Private Sub Init_Open_Array()
        TSM_open_Array(0) = TSM_File_1
        AddHandler TSM_open_Array(0).Click, AddressOf TSM_OpenX_Click1
        TSM_open_Array(1) = TSM_File_2
        AddHandler TSM_open_Array(1).Click, AddressOf TSM_OpenX_Click1
        TSM_open_Array(2) = TSM_File_3
        AddHandler TSM_open_Array(2).Click, AddressOf TSM_OpenX_Click1
    End Sub

    Private Sub TSM_OpenX_Click1(sender As System.Object, e As System.EventArgs)

        CloseCurrentProject()

        ' A path or edit flag still set after closing means the user refused to let the old
        ' project go.
        If Project.Info.ProjectPath <> "" Or Project.FlagEdited Then Exit Sub

        Dim thisItem As ToolStripMenuItem = sender
        For i As Integer = 0 To UBound(TSM_open_Array)
            If TSM_open_Array(i) Is thisItem Then
                If Project.Info.ProjectPath <> "" Then
                    CloseCurrentProject()
                    If Project.Info.ProjectPath <> "" Then Exit Sub
                End If
                ' Dir returns an empty string for a missing file. In that case the entry is
                ' reported and removed from the recent list instead of being loaded.
                If Dir(INI.Variables.ProjectsLastOpen(i)) <> "" Then
                    INI.Variables.LastPathSaveAsOpen = GetPath(INI.Variables.ProjectsLastOpen(i))
                    Project.Info.ProjectPath = INI.Variables.ProjectsLastOpen(i)
                    Me.Text = "ObveZo : " & GetFile(Project.Info.ProjectPath)
                    INI.AddLastOpen(Project.Info.ProjectPath)
                    MenuControl()
                    ' The monitor is created once, on first load, as serial or Ethernet according
                    ' to the ComInterface INI value, and gets this form as its framework callback.
                    If IsNothing(Monitor) Then
                        If INI("ComInterface", "") = "Serial" Then
                            Monitor = New ClsMonitorSerial
                        Else
                            Monitor = New ClsMonitorEthernet
                        End If
                        Monitor.Framework = Me
                    End If
                    Project.LoadProjectFile(Project.Info.ProjectPath)
                    INI.AddLastOpen(Project.Info.ProjectPath)
                    Me.ucTopology1.ShowTopology()
                    StartMonitorIfOnline()
                Else
                    MsgBox("Error: " & INI.Variables.ProjectsLastOpen(i) & " not found!", MsgBoxStyle.Exclamation)
                    INI.DeleteLastOpen(i)
                    MenuControl()
                End If
            End If
        Next

    End Sub

#End Region

#Region "Implements via frmCollection"
    ''' <summary>
    ''' Called when a child window closes. It drops the tab, the frmCollection entry and any
    ''' developeDevices entry under that ID, hides the empty tab strip, then refreshes topology,
    ''' menus and frame tracing. The frmCollection entry is removed only while tabs exist.
    ''' </summary>
    Public Sub frmClosing(ID As String) Implements iFrameworkCallback.frmClosing
        If Me.TabControl1.TabPages.Count > 0 Then
            Me.TabControl1.TabPages.Remove(TabControl1.TabPages.Item(ID))
            If Me.TabControl1.TabPages.Count = 0 Then Me.TabControl1.Visible = False
            frmCollection.Remove(ID)
        End If
        If Not IsNothing(developeDevices) Then
            If developeDevices.ContainsKey(ID) Then developeDevices.Remove(ID)
        End If
        ucTopology1.ShowTopology()
        MenuControl()
        FrameTraceControl()
    End Sub

    ''' <summary>
    ''' Keeps the tab strip and the topology highlight in step with the child window that got focus.
    ''' </summary>
    Public Sub frmGotFocus(ID As String) Implements iFrameworkCallback.frmGotFocus

        If Me.TabControl1.TabPages.ContainsKey(ID) Then
            Me.TabControl1.SelectedTab = Me.TabControl1.TabPages.Item(ID)
            FokusAndShowWindow()
        End If

        If Not IsNothing(ucTopology1) Then
            ucTopology1.FocusActiveDevice(ID)
        End If
    End Sub

    ''' <summary>
    ''' Only messages 4 (save the protocol file) and 5 (show topology attributes) do anything; other
    ''' codes and the remaining parameters are ignored.
    ''' </summary>
    Public Sub SendMessage2Framework(ByVal hndle As Integer, ByVal wMessage As Integer, ByVal wPara As Integer, ByVal lPara As Integer) Implements iFrameworkCallback.SendMessage2Framework
        Select Case wMessage
            Case 4  ' save protocole
                TSB_SaveProtocoleFile_Click(Me, EventArgs.Empty)
            Case 5
                ucTopology1.showAttributes()
        End Select
    End Sub

    ''' <summary>
    ''' 0 stops the monitor if one exists, any other value rebuilds the communication interface.
    ''' Exceptions from either are swallowed.
    ''' </summary>
    Public Sub SendRestartInterface(startorstop As Integer) Implements iFrameworkCallback.SendRestartInterface
        Try
            If (startorstop = 0) Then
                If (Not IsNothing(Monitor)) Then Monitor.StopMonitor()
            Else
                SetComInterface()
            End If
        Catch
            ' No message Handling!!!
        End Try
    End Sub

    ''' <summary>
    ''' Sends MDI activation through frmGotFocus, so a child form's Name must equal its tab key for
    ''' the tab to be selected.
    ''' </summary>
    Private Sub frmMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        If ActiveMdiChild IsNot Nothing Then
            frmGotFocus(ActiveMdiChild.Name)
        End If

    End Sub
#End Region

#Region "Language"

#Region "Language event handling"

    ''' <summary>
    ''' Every language dropdown entry must be a ToolStripMenuItem, or DirectCast throws.
    ''' </summary>
    Private Sub ResetLanguageItems()
        Dim item As ToolStripMenuItem
        Dim numItems = TSM_Options_Language.DropDownItems.Count - 1
        For i As Integer = 0 To numItems
            item = DirectCast(TSM_Options_Language.DropDownItems(i), ToolStripMenuItem)
            item.Checked = False
        Next
    End Sub

    ''' <summary>
    ''' Clears all check marks, then checks the one entry matching the current main language; an
    ''' unlisted language leaves none checked.
    ''' </summary>
    Private Sub SetLanguageItem()
        ResetLanguageItems()
        If Trans.CurrentLanguageMain = eLanguage.English Then
            TSM_Options_Language_EN.Checked = True
        End If
        If Trans.CurrentLanguageMain = eLanguage.Deutsch Then
            TSM_Options_Language_DE.Checked = True
        End If
        If Trans.CurrentLanguageMain = eLanguage.Francais Then
            TSM_Options_Language_FR.Checked = True
        End If
        If Trans.CurrentLanguageMain = eLanguage.Italiano Then
            TSM_Options_Language_IT.Checked = True
        End If
        If Trans.CurrentLanguageMain = eLanguage.Espanol Then
            TSM_Options_Language_ES.Checked = True
        End If
        TSB_UserName.ToolTipText = msg("tooltipMsg")
    End Sub

    Private Sub TSM_Options_Language_DE_Click(sender As Object, e As System.EventArgs) Handles TSM_Options_Language_DE.Click
        Trans.CurrentLanguageMain = eLanguage.Deutsch
        SetLanguageItem()
    End Sub

    Private Sub TSM_Options_Language_EN_Click(sender As Object, e As System.EventArgs) Handles TSM_Options_Language_EN.Click
        Trans.CurrentLanguageMain = eLanguage.English
        SetLanguageItem()
    End Sub

    Private Sub TSM_Options_Language_FR_Click(sender As Object, e As System.EventArgs) Handles TSM_Options_Language_FR.Click
        Trans.CurrentLanguageMain = eLanguage.Francais
        SetLanguageItem()
    End Sub

    Private Sub TSM_Options_Language_IT_Click(sender As Object, e As System.EventArgs) Handles TSM_Options_Language_IT.Click
        Trans.CurrentLanguageMain = eLanguage.Italiano
        SetLanguageItem()
    End Sub

    Private Sub TSM_Options_Language_ES_Click(sender As Object, e As System.EventArgs) Handles TSM_Options_Language_ES.Click
        Trans.CurrentLanguageMain = eLanguage.Espanol
        SetLanguageItem()
    End Sub

#End Region

#Region "Language"
    ''' <summary>
    ''' A zero language falls back to the current main language. The title is saved and put back
    ''' because it carries the open project's file name, which translating the form would lose.
    ''' </summary>
    Public Sub SetLanguage(Optional ByVal lang As eLanguage = eLanguage.English) Implements iSetLanguage.SetLanguage
        If lang = 0 Then lang = Trans.CurrentLanguageMain
        Dim P() As Object = {}
        Dim savetext As String = Me.Text
        Trans.SetLanguage(Me, P, lang)

        Me.Text = savetext
        If Not IsNothing(UcCatalog1) Then
            UcCatalog1.SetLanguage(Trans.CurrentLanguageMain)
        End If

        If Not IsNothing(ucTopology1) Then
            ucTopology1.SetLanguage(Trans.CurrentLanguageMain)
        End If
        TSB_Open.ToolTipText = TSM_File_Open.Text
        TSB_SaveProtocoleFile.ToolTipText = msg("Save_ProtocolFile")
        CMS_Save.Text = msg("Save")
        CMS_Close.Text = msg("Close")
        CMS_CloseOthers.Text = msg("CloseAll")
        CMS_SideBySide.Text = msg("sidebyside")


    End Sub
#End Region

#End Region

#Region "File menu"

    ''' <summary>
    ''' Drops, renames and deletes in the topology mark the project edited without a MenuControl:
    ''' Save and Save As follow when the menu opens.
    ''' </summary>
    Private Sub TSM_File_DropDownOpening(sender As Object, e As System.EventArgs) Handles TSM_File.DropDownOpening
        MenuControl()
    End Sub

#Region "SaveAs"
    ''' <summary>
    ''' The chosen name gets .xml appended when it lacks it, compared case-insensitively.
    ''' ProjectName is set to the full path from the dialog, not a bare name.
    ''' </summary>
    Private Sub TSM_File_SaveAs_Click(sender As Object, e As System.EventArgs) Handles TSM_File_SaveAs.Click
        Dim pf As New SaveFileDialog

        With pf
            .Title = msg("SaveProject")
            .AddExtension = True
            .CheckPathExists = True
            .OverwritePrompt = True
            .RestoreDirectory = True
            .InitialDirectory = INI.Variables.LastPathSaveAsOpen
            .Filter = "Files (*.xml)|*.xml"
            If Project.Info.ProjectName = "" Then
                .FileName = "myProject"
            Else
                .FileName = Project.Info.ProjectName
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not (UCase(.FileName).EndsWith(UCase(".xml"))) Then
                    Project.Info.ProjectPath = .FileName & ".xml"
                Else
                    Project.Info.ProjectPath = .FileName
                End If

                Project.Info.ProjectName = .FileName

                Dim ProjectNamePHP As String = Project.Info.ProjectName
                ProjectNamePHP = ProjectNamePHP.Substring(0, ProjectNamePHP.Length - 4)

                ' Overwriting an existing project first deletes its file and its *.dev files. Here
                ' each failed delete is reported and skipped, so the save still goes on.
                If My.Computer.FileSystem.FileExists(Project.Info.ProjectName) Then

                    My.Computer.FileSystem.DeleteFile(Project.Info.ProjectName)
                    Dim theFilesToBeDeleted = My.Computer.FileSystem.GetFiles(ProjectNamePHP, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.dev")
                    For i As Integer = 0 To theFilesToBeDeleted.Count - 1
                        Try
                            My.Computer.FileSystem.DeleteFile(theFilesToBeDeleted(i))
                        Catch ex As Exception
                            MessageBox.Show("File " & theFilesToBeDeleted(i).ToString & " could not be deleted.")
                        End Try
                    Next
                End If

                Project.WriteProjectFile(Project.Info.ProjectPath)
                INI.Variables.LastPathSaveAsOpen = Project.Info.ProjectPath
                For i As Integer = 0 To Project.Devices.Count - 1
                    ' Every device is pointed at the new project folder, built from the project's
                    ' directory and file name.
                    Project.Devices.Item(i).Instance.Identification.sProjectFolder = GetPath(Project.Info.ProjectPath) & "\" & GetFileName(Project.Info.ProjectName)
                Next
                Me.Text = "ObveZo : " & GetFile(Project.Info.ProjectPath)

                INI.AddLastOpen(Project.Info.ProjectPath)
                MenuControl()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same steps as the Save As menu item, but it returns False when the dialog is cancelled, so
    ''' Save can report a failed save.
    ''' </summary>
    Private Function SaveAs() As Boolean
        'Ask user project name...
        Dim pf As New SaveFileDialog
        Dim Answer As Boolean = True

        With pf
            .Title = msg("SaveProject")
            .AddExtension = True
            .CheckPathExists = True
            .OverwritePrompt = True
            .RestoreDirectory = True
            .InitialDirectory = INI.Variables.LastPathSaveAsOpen
            .Filter = "Files (*.xml)|*.xml"
            If Project.Info.ProjectName = "" Then
                .FileName = "myProject"
            Else
                .FileName = Project.Info.ProjectName
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If Not (UCase(.FileName).EndsWith(UCase(".xml"))) Then
                    Project.Info.ProjectPath = .FileName & ".xml"
                Else
                    Project.Info.ProjectPath = .FileName
                End If

                Project.Info.ProjectName = .FileName
                Dim ProjectNamePHP As String = Project.Info.ProjectName
                ' As in Save As: dropping ".xml" leaves the project's own device folder, so only
                ' *.dev files under it are deleted, and any delete failure propagates out of this
                ' function.
                ProjectNamePHP = ProjectNamePHP.Substring(0, ProjectNamePHP.Length - 4)
                Dim item As Integer

                If My.Computer.FileSystem.FileExists(Project.Info.ProjectName) Then
                    My.Computer.FileSystem.DeleteFile(Project.Info.ProjectName)

                    Dim theFilesToBeDeleted = My.Computer.FileSystem.GetFiles(ProjectNamePHP, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.dev")
                    For i As Integer = 0 To theFilesToBeDeleted.Count - 1
                        My.Computer.FileSystem.DeleteFile(theFilesToBeDeleted(i))
                    Next

                End If
                Project.WriteProjectFile(Project.Info.ProjectPath)

                INI.Variables.LastPathSaveAsOpen = Project.Info.ProjectPath
                item = 0
                For i As Integer = 0 To Project.Devices.Count - 1
                    Project.Devices.Item(i).Instance.Identification.sProjectFolder = GetPath(Project.Info.ProjectPath) & "\" & GetFileName(Project.Info.ProjectName)
                Next
                Me.Text = "ObveZo : " & GetFile(Project.Info.ProjectPath)

                INI.AddLastOpen(Project.Info.ProjectPath)
                MenuControl()
            Else
                Answer = False
            End If

            Return Answer
        End With


    End Function

#End Region

#Region "Save"
    ''' <summary>
    ''' Readers cannot save. Setting the edit flag makes Save write the file even when nothing has
    ''' changed.
    ''' </summary>
    Private Sub TSM_File_Save_Click(sender As Object, e As System.EventArgs) Handles TSM_File_Save.Click
        If (INI.UserManagement.CurrentUser.Role = e_UserRole.Reader) Then
            Exit Sub
        End If
        Project.FlagEdited = True
        Save(False)
    End Sub
    ''' <summary>
    ''' Returns True when the project is written, was not edited, or the user declines the prompt;
    ''' declining clears the edit flag and discards the changes. It returns False only when a needed
    ''' Save As is cancelled. Without a path the save goes through SaveAs.
    ''' </summary>
    Private Function Save(Ask As Boolean) As Boolean
        If Project.FlagEdited Then
            Dim Answer As Boolean = True

            If Ask = True Then
                Answer = (MsgBox(msg("WantToSave"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes)
            End If
            If Answer Then
                If Project.Info.ProjectPath <> "" Then
                    Project.WriteProjectFile(Project.Info.ProjectPath)
                    Return True
                Else
                    Return SaveAs()
                End If
            Else 'cancel or not Edited
                Project.FlagEdited = False
                Return True
            End If
        Else
            Return True
        End If
    End Function
#End Region

#Region "Open"
    Private Sub TSM_File_Open_Click(sender As Object, e As System.EventArgs) Handles TSM_File_Open.Click
        Dim pf As New OpenFileDialog
        pf.Title = msg("OpenProject")
        pf.Filter = "Project-Files|*.xml"
        pf.Multiselect = False
        pf.InitialDirectory = INI.Variables.LastPathSaveAsOpen
        ' The old project is closed only after a file is picked, so cancelling the dialog leaves
        ' it open.
        If (pf.ShowDialog = Windows.Forms.DialogResult.OK) Then
            CloseCurrentProject()
            If Project.Info.ProjectPath <> "" Or Project.FlagEdited Then Exit Sub
            StartMonitorIfOnline()
            INI.Variables.LastPathSaveAsOpen = GetPath(pf.FileName)
            Project.Info.ProjectPath = pf.FileName
            Project.LoadProjectFile(Project.Info.ProjectPath)
            INI.AddLastOpen(Project.Info.ProjectPath)
            Me.Text = "ObveZo : " & GetFile(Project.Info.ProjectPath)
            ucTopology1.ShowTopology()
            MenuControl()
        End If

    End Sub
#End Region

#Region "Close"
    ''' <summary>
    ''' For readers the edit flag is cleared, so their changes are dropped without a prompt. A
    ''' cancelled save exits before anything is cleared.
    ''' </summary>
    Private Sub CloseCurrentProject()
        If (INI.UserManagement.CurrentUser.Role = e_UserRole.Reader) Then
            Project.FlagEdited = False 'Force sans sauvegarde
        End If
        If Project.FlagEdited Then
            If Not (Save(True)) Then
                Exit Sub
            End If
        End If

        bProjectChanged = True

        ' Project windows close before Project.Clean, so they go away while their project data is
        ' still loaded; the frame tracing window stays.
        CMS_CloseALLProjectWin()
        Project.Clean()

        ucTopology1.ShowTopology()
        Me.Text = "ObveZo"
        MenuControl()
    End Sub
#End Region

#Region "New"
    Private Sub TSM_File_New_Click(sender As Object, e As System.EventArgs) Handles TSM_File_New.Click

        CloseCurrentProject()
        ' As for Open: a cancelled save leaves the old project (path or edit flag) and no new one.
        If Project.Info.ProjectPath <> "" Or Project.FlagEdited Then Exit Sub

        ' A new project starts with a single root PLC device keyed "PLC", with no parent, at
        ' position V2_Major. It is added only when a PLC device tool is found.
        Dim varSupp As New clsDevice
        Dim Select_Device_Number As Integer = -1

        varSupp.DeviceTool = DeviceTools.GetDeviceToolByName("PLC", DeviceCategory.PLC)

        Select_Device_Number = DeviceCategory.PLC

        If Not IsNothing(varSupp.DeviceTool) Then
            varSupp.Instance = varSupp.DeviceTool.GetNewDevice(Select_Device_Number)
            varSupp.DataInterface = Nothing
            varSupp.VariantNumber = Select_Device_Number
            varSupp.Key = "PLC"       'a unique value
            varSupp.ParentKey = ""
            varSupp.Position = e_CommStructure.V2_Major

            Project.InsertDevice(varSupp, True)
            ucTopology1.ShowTopology()
        End If

        ' The project properties dialog opens in every case, even when no PLC device could be
        ' added.
        TSM_File_ProjectProperties.PerformClick()

    End Sub
#End Region

#End Region

#Region "Exit menu"
    ''' <summary>
    ''' Closes the main form, which ends the application's main window.
    ''' </summary>
    Private Sub TSM_File_End_Click(sender As Object, e As System.EventArgs) Handles TSM_File_End.Click
        Me.Close()
    End Sub
#End Region

End Class
