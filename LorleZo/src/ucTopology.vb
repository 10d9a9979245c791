' Shows the project's devices as a tree and keeps that tree in step with Project.Devices, through
' drag-and-drop, an add call, key and mouse handling and a context menu. New devices come either
' from catalog tree nodes, which are built fresh and named in a parameter dialog, or from
' list-view items, which index into DevicesFound and reuse an already discovered device instance.
' Every structural change goes through Project.InsertDevice or Project.RemoveDeviceByKey and is
' followed by ShowTopology, which clears and rebuilds the whole tree, so each node's Name equals a
' device Key. TopoNodeAtMouseDown is the shared "current device": mouse, key and focus handlers
' set it, and the menu commands and showAttributes read it. Child keys take the form
' parentKey_name#n and parents are found through ParentKey links, so a parent must already be in
' the tree before its children are added.
Imports TalriZo
Imports TalriZo.clsDLLMLSupport
Imports TalriZo.Types
Public Class ucTopology
    Implements iSetLanguage


    ''' <summary>
    ''' Carries the Key of the device to open. CMS_Open_Click and TV_DoubleClick raise it for any
    ''' node except the one named "PLC".
    ''' </summary>
    Public Event FormOpen(ByVal key As String)

    ''' <summary>
    ''' The combo box gets a single fixed entry that is selected and then hidden. TV.Select gives
    ''' the tree keyboard focus from the start.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        cbView.Items.Clear()
        cbView.Items.Add("System 500")
        cbView.SelectedIndex = 0
        cbView.Visible = False
        TV.Select()
    End Sub

    ''' <summary>
    ''' The node the menu commands, showAttributes and the focus-color handlers act on. MouseDown,
    ''' KeyUp, FocusActiveDevice and the delete paths set it. It stays Nothing until one of them
    ''' runs, so the handlers that use it check it first.
    ''' </summary>
    Private TopoNodeAtMouseDown As TreeNode = Nothing
    ''' <summary>
    ''' Handles two kinds of drag payload. A TreeNode payload comes from a catalog, and its Name is
    ''' a device-tool key. A ListViewItem payload is a discovered device, and the text of its last
    ''' subitem is an index into DevicesFound. Each branch marks the project edited, inserts through
    ''' Project.InsertDevice and then rebuilds the tree with ShowTopology.
    ''' </summary>
    Private Sub TV_DragDrop(ByVal sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TV.DragDrop
        If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
            Dim S = CType(CType(e.Data.GetData("System.Windows.Forms.TreeNode"), Windows.Forms.TreeNode), System.Windows.Forms.TreeNode)
            Project.FlagEdited = True
            'get node at drop location

            Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            Dim parentnode As TreeNode = CType(sender, TreeView).GetNodeAt(pt)
            ' A drop on empty space creates the root entry with Key "PLC". TV_DragOver grants Copy
            ' over empty space only while the tree has no nodes, and it first calls CreatePLC,
            ' which fills an empty tree whenever a PLC tool is found.
            If IsNothing(parentnode) Then
                Dim dev As New clsDevice
                Dim variantnr As Integer
                dev.DeviceTool = DeviceTools.GetDeviceToolVariantFromKey(S.Name, variantnr).DeviceTool
                ' If the key does not resolve to a tool, the root is still inserted, but with no
                ' Instance. Otherwise a fresh instance is created for the variant, and its
                ' ConnectedDataInterface is set to the device's DataInterface, which is Nothing
                ' here.
                If IsNothing(dev.DeviceTool) Then
                    dev.Instance = Nothing
                Else
                    dev.Instance = dev.DeviceTool.GetNewDevice(variantnr)
                    dev.DataInterface = Nothing
                    dev.Instance.ConnectedDataInterface = dev.DataInterface
                End If
                dev.VariantNumber = variantnr
                dev.Key = "PLC"
                dev.ParentKey = ""
                dev.Position = 1
                Project.InsertDevice(dev, True)
                ShowTopology()
                ' ShowTopology clears every node, so any selection is lost. The first root is
                ' selected again so the tree always has a current node after an insert.
                If IsNothing(TV.SelectedNode) Then TV.SelectedNode = TV.Nodes.Item(0)
            Else
                ' A drop on a node makes that node's device the parent. value starts at 1 and is
                ' then passed to the key lookup. Whatever it holds afterward picks the variant for
                ' GetNewDevice, for the Variants lookup and for VariantNumber.
                Dim NewDevice As New clsDevice
                Dim PositionOfDevice As clsDevice = Project.SearchDeviceByKey(parentnode.Name)
                Dim value As Integer = 1
                NewDevice.DeviceTool = DeviceTools.GetDeviceToolVariantFromKey(S.Name, value).DeviceTool
                NewDevice.Instance = NewDevice.DeviceTool.GetNewDevice(value)

                Dim frmParam As New frmDeviceParameter
                frmParam.device = NewDevice.Instance

                ' The dialog treats the device as a bus device when the variant's supported
                ' interface is anything other than ethernet.
                frmParam.bBusdevice = NewDevice.DeviceTool.Info.Variants(value).SupportedComInterface <> e_ComInterfaces.ComInterface_ethernet
                frmParam.bEditDeviceName = True
                frmParam.ParameterMode = frmDeviceParameter.eParameterMode.E_NEW_DEVICE
                frmParam.ShowDialog()
                ' The new device is kept only if at least one of the four name fields is non-empty
                ' once the dialog closes. An empty live name is then filled from its _copy field.
                ' If all four are empty, nothing is inserted and the dialog is only disposed.
                If frmParam.device.Identification.NetzwerkName <> "" Or frmParam.device.Identification.Geraetename <> "" Or frmParam.device.Identification.NetzwerkName_copy <> "" Or frmParam.device.Identification.Geraetename_copy <> "" Then
                    If frmParam.device.Identification.NetzwerkName = "" Then frmParam.device.Identification.NetzwerkName = frmParam.device.Identification.NetzwerkName_copy
                    If frmParam.device.Identification.Geraetename = "" Then frmParam.device.Identification.Geraetename = frmParam.device.Identification.Geraetename_copy

                    NewDevice.Name = NewDevice.Instance.Identification.Anzeigename
                    NewDevice.DataInterface = New clsDataInterfaceChipCom
                    NewDevice.VariantNumber = value
                    ' Sibling keys get the next free number. For example, parent "PLC" with
                    ' children "PLC_A#1" and "PLC_B#3", dropping catalog key "C", gives "PLC_C#4",
                    ' because GetMax1 returns 3 + 1.
                    NewDevice.Key = parentnode.Name & "_" & S.Name & "#" & GetMax1(parentnode.Nodes)
                    NewDevice.ParentKey = parentnode.Name
                    ' The child's Position is the parent's Position plus one, converted through a
                    ' numeric string. With a parent Position of 1, Enum.Parse("2") yields
                    ' e_CommStructure value 2. Enum.Parse accepts numeric strings even for
                    ' undefined values, and only DragOver checks IsDefined.
                    NewDevice.Position = CType(System.Enum.Parse(GetType(e_CommStructure), CStr(CType(PositionOfDevice.Position, Integer) + 1)), e_CommStructure)
                    ' The communication parameter default comes from the parent variant's
                    ' supported interface, not from the new device's own interface.
                    NewDevice.ComParam = NewDevice.GetDefaultName(PositionOfDevice.DeviceTool.Info.Variants(PositionOfDevice.VariantNumber).SupportedComInterface)
                    Project.InsertDevice(NewDevice, True)
                    ShowTopology()
                    ' The monitor is restarted after the topology changes, but only if one exists.
                    If Not IsNothing(Monitor) Then Monitor.StartMonitor()
                    If IsNothing(TV.SelectedNode) Then TV.SelectedNode = TV.Nodes.Item(0)
                End If
                frmParam.Dispose()

            End If
        ElseIf (e.Data.GetDataPresent("System.Windows.Forms.ListViewItem", False)) Then
            Dim S = CType(CType(e.Data.GetData("System.Windows.Forms.ListViewItem"), Windows.Forms.ListViewItem), System.Windows.Forms.ListViewItem)
            Project.FlagEdited = True
            Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            Dim parentnode As TreeNode = CType(sender, TreeView).GetNodeAt(pt)
            If IsNothing(parentnode) Then Exit Sub

            Dim NewDevice As New clsDevice
            Dim PositionOfDevice As clsDevice = Project.SearchDeviceByKey(parentnode.Name)
            ' The last subitem's text is converted with CInt and used as the DevicesFound index.
            ' The found entry supplies the variant number, the tool key and the already created
            ' device instance, so no parameter dialog is shown.
            Dim value As Integer = DevicesFound.Item(CInt(S.SubItems.Item(S.SubItems.Count - 1).Text)).info.VariantNumber
            NewDevice.DeviceTool = DeviceTools.GetDeviceToolVariantFromKey(DevicesFound.Item(CInt(S.SubItems.Item(S.SubItems.Count - 1).Text)).info.key, value).DeviceTool
            NewDevice.Instance = DevicesFound.Item(CInt(S.SubItems.Item(S.SubItems.Count - 1).Text)).device
            NewDevice.DataInterface = New clsDataInterfaceChipCom
            ' The data interface is wired three ways. Its CommInterface is the monitor's entry for
            ' this identification, the instance points back to it, and the interface registers
            ' itself as a client of that CommInterface. This relies on Monitor being set, which
            ' this branch does not check.
            NewDevice.DataInterface.CommInterface = Monitor.Item(NewDevice.Instance.Identification)
            NewDevice.Instance.ConnectedDataInterface = NewDevice.DataInterface
            NewDevice.DataInterface.CommInterface.AddClient(NewDevice.DataInterface)
            NewDevice.VariantNumber = value
            NewDevice.Key = parentnode.Name & "_" & DevicesFound.Item(CInt(S.SubItems.Item(S.SubItems.Count - 1).Text)).info.Name & "#" & GetMax1(parentnode.Nodes)
            NewDevice.ParentKey = parentnode.Name
            ' Same Position rule as catalog drops: the parent's Position plus one, regardless of
            ' the parent's PluggedCommStructure.
            NewDevice.Position = CType(System.Enum.Parse(GetType(e_CommStructure), CStr(CType(PositionOfDevice.Position, Integer) + 1)), e_CommStructure)

            NewDevice.ComParam = NewDevice.GetDefaultName(PositionOfDevice.DeviceTool.Info.Variants(PositionOfDevice.VariantNumber).SupportedComInterface)
            NewDevice.Name = "no name"
            ' Discovered devices enter the project marked online and get the placeholder name "no
            ' name".
            NewDevice.isOnline = True
            Project.InsertDevice(NewDevice, True)
            ' Setting inProject makes TV_DragOver and addMember refuse this found entry from now
            ' on. The searcher, if one exists, is told which index was used.
            DevicesFound.Item(CInt(S.SubItems.Item(S.SubItems.Count - 1).Text)).inProject = True
            If Not IsNothing(ActualDeviceSearcher) Then
                ActualDeviceSearcher.DeviceWasInserted(CInt(S.SubItems.Item(S.SubItems.Count - 1).Text))
            End If
            ShowTopology()
            If Not IsNothing(Monitor) Then Monitor.StartMonitor()
            If IsNothing(TV.SelectedNode) Then TV.SelectedNode = TV.Nodes.Item(0)

        End If

    End Sub

    ''' <summary>
    ''' Returns one more than the highest number after the last "#" among the given nodes, or 1 for
    ''' an empty collection. Mid starts at LastIndexOf("#") + 2, which in 1-based Mid is the first
    ''' character after "#", and reads up to 5 characters. For "PLC_A#12" that reads "12". A name
    ''' without "#" gives LastIndexOf -1, so reading starts at character 1 and Val of "PLC" is 0.
    ''' Val returns 0 for any text without leading digits, so such nodes never raise the maximum.
    ''' </summary>
    Private Function GetMax1(ByRef Nodes As TreeNodeCollection) As Integer
        Dim value As Integer = 1
        Dim max As Integer = 0
        For Each n As TreeNode In Nodes
            Dim s As String = Mid(n.Name, n.Name.LastIndexOf("#") + 2, 5)
            value = CInt(Val(s))
            If value > max Then max = value

        Next
        max += 1

        GetMax1 = max
    End Function

    ''' <summary>
    ''' Decides per mouse move whether a drop would be accepted, and sets Copy or None. CreatePLC
    ''' runs on every call but acts only while the tree is empty. As a result, the first drag over
    ''' an empty tree normally inserts the root device before any payload is checked.
    ''' </summary>
    Private Sub TV_DragOver(ByVal sender As Object, e As System.Windows.Forms.DragEventArgs) Handles TV.DragOver
        CreatePLC()
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then

            Dim S = CType(CType(e.Data.GetData("System.Windows.Forms.TreeNode"), Windows.Forms.TreeNode), System.Windows.Forms.TreeNode)
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                'get node at drop location
                Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
                Dim parentnode As TreeNode = CType(sender, TreeView).GetNodeAt(pt)
                If IsNothing(parentnode) Then
                    Dim variantnr As Integer
                    ' Over empty space, a catalog device is accepted only if the first entry of
                    ' the looked-up Variants is allowed at the PLC level and the tree is still
                    ' empty.
                    If DeviceTools.GetDeviceToolVariantFromKey(S.Name, variantnr).Variants(0).IsAllowedIn(e_CommStructure.PLC) Then
                        If TV.Nodes.Count = 0 Then
                            e.Effect = System.Windows.Forms.DragDropEffects.Copy
                        Else
                            e.Effect = System.Windows.Forms.DragDropEffects.None
                        End If
                    Else
                        e.Effect = System.Windows.Forms.DragDropEffects.None
                    End If
                Else
                    Dim RelevantDevice As clsDevice = Project.SearchDeviceByKey(parentnode.Name)
                    ' The target level for a child is computed from the parent. If the parent's
                    ' Position + 1 is not a defined e_CommStructure value, nothing may go below
                    ' it. Otherwise the target is Position + 1, raised to the parent variant's
                    ' PluggedCommStructure when that is higher. For example, Position 1 with
                    ' PluggedCommStructure 3 gives a target of 3, and Position 1 with
                    ' PluggedCommStructure 2 gives 2. This target only gates the drop; the
                    ' inserted device still gets Position + 1.
                    If System.Enum.IsDefined(GetType(e_CommStructure), CInt(RelevantDevice.Position) + 1) Then
                        Dim tmpCommStructure As e_CommStructure = RelevantDevice.Position
                        If CInt(tmpCommStructure) + 1 < CInt(RelevantDevice.DeviceTool.Info.Variants(RelevantDevice.VariantNumber).PluggedCommStructure) Then
                            tmpCommStructure = RelevantDevice.DeviceTool.Info.Variants(RelevantDevice.VariantNumber).PluggedCommStructure
                        Else
                            tmpCommStructure = CType(System.Enum.Parse(GetType(e_CommStructure), CStr(CType(RelevantDevice.Position, Integer) + 1)), e_CommStructure)
                        End If

                        Dim variantnr As Integer
                        If DeviceTools.GetDeviceToolVariantFromKey(S.Name, variantnr).Variants(0).IsAllowedIn(tmpCommStructure) Then
                            ' CanInsertDeviceAt returns True for any non-null node, so the
                            ' IsAllowedIn test is the real gate here.
                            If CanInsertDeviceAt(parentnode, S.Name) Then e.Effect = System.Windows.Forms.DragDropEffects.Copy Else e.Effect = System.Windows.Forms.DragDropEffects.None
                        Else
                            e.Effect = System.Windows.Forms.DragDropEffects.None
                        End If
                    Else
                        e.Effect = DragDropEffects.None
                    End If
                End If


            End If
        ElseIf (e.Data.GetDataPresent("System.Windows.Forms.ListViewItem")) Then
            Dim S = CType(CType(e.Data.GetData("System.Windows.Forms.ListViewItem"), Windows.Forms.ListViewItem), System.Windows.Forms.ListViewItem)
            ' The item's Name is overwritten with its first column's text. That is the string
            ' handed to CanInsertDeviceAt, and the change persists on the dragged item itself.
            S.Name = S.SubItems(0).Text
            Dim pt As Point = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))
            Dim parentnode As TreeNode = CType(sender, TreeView).GetNodeAt(pt)
            If IsNothing(parentnode) Then
                e.Effect = System.Windows.Forms.DragDropEffects.None
            Else

                Dim RelevantDevice As clsDevice = Project.SearchDeviceByKey(parentnode.Name)
                If System.Enum.IsDefined(GetType(e_CommStructure), CInt(RelevantDevice.Position) + 1) Then

                    Dim tmpCommStructure As e_CommStructure = RelevantDevice.Position
                    If CInt(tmpCommStructure) + 1 < CInt(RelevantDevice.DeviceTool.Info.Variants(RelevantDevice.VariantNumber).PluggedCommStructure) Then
                        tmpCommStructure = RelevantDevice.DeviceTool.Info.Variants(RelevantDevice.VariantNumber).PluggedCommStructure
                    Else
                        tmpCommStructure = CType(System.Enum.Parse(GetType(e_CommStructure), CStr(CType(RelevantDevice.Position, Integer) + 1)), e_CommStructure)
                    End If

                    ' A found device that is already in the project cannot be dropped again,
                    ' wherever the target is.
                    If Not DevicesFound.Item(CInt(S.SubItems.Item(S.SubItems.Count - 1).Text)).inProject Then
                        If DeviceTools.GetDeviceToolVariantFromKey(DevicesFound.Item(CInt(S.SubItems.Item(S.SubItems.Count - 1).Text)).info.key, DevicesFound.Item(CInt(S.SubItems.Item(S.SubItems.Count - 1).Text)).info.VariantNumber).Variants(0).IsAllowedIn(tmpCommStructure) Then
                            If CanInsertDeviceAt(parentnode, S.Name) Then e.Effect = System.Windows.Forms.DragDropEffects.Copy Else e.Effect = System.Windows.Forms.DragDropEffects.None
                        Else
                            e.Effect = System.Windows.Forms.DragDropEffects.None
                        End If
                    Else
                        e.Effect = System.Windows.Forms.DragDropEffects.None
                    End If
                Else
                    e.Effect = DragDropEffects.None
                End If
            End If
        Else
            e.Effect = System.Windows.Forms.DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Accepts any non-null node. The newDevice argument is not consulted, so every caller's
    ''' insertion rule rests on the IsAllowedIn checks.
    ''' </summary>
    Private Function CanInsertDeviceAt(ByVal aNode As TreeNode, ByVal newDevice As String) As Boolean
        If IsNothing(aNode) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' While the tree has focus, the remembered node returns to normal window colors, and the
    ''' tree's own selection highlight takes over.
    ''' </summary>
    Private Sub TV_GotFocus(ByVal sender As Object, e As System.EventArgs) Handles TV.GotFocus
        If Not IsNothing(TopoNodeAtMouseDown) Then
            TopoNodeAtMouseDown.BackColor = System.Drawing.SystemColors.Window
            TopoNodeAtMouseDown.ForeColor = System.Drawing.SystemColors.WindowText
        End If
    End Sub

    ''' <summary>
    ''' Paints the remembered node with highlight colors so it stays visible after focus leaves. If
    ''' the main form has an active MDI child, its Name is then treated as a device key and that
    ''' device is highlighted instead, through FocusActiveDevice.
    ''' </summary>
    Private Sub TV_LostFocus(ByVal sender As Object, e As System.EventArgs) Handles TV.LostFocus
        If Not IsNothing(TopoNodeAtMouseDown) Then
            TopoNodeAtMouseDown.BackColor = SystemColors.MenuHighlight
            TopoNodeAtMouseDown.ForeColor = SystemColors.HighlightText
        End If
        If Not IsNothing(frmMain.ActiveMdiChild) Then
            FocusActiveDevice(frmMain.ActiveMdiChild.Name)
        End If
    End Sub
    ''' <summary>
    ''' Recursively resets the colors of every node in the collection and in all levels below it.
    ''' FocusActiveDevice uses it before highlighting a single node.
    ''' </summary>
    Private Sub ResetFocus(ByRef Nodes As TreeNodeCollection)
        If Nodes.Count > 0 Then
            For Each N As TreeNode In Nodes
                N.BackColor = SystemColors.Window
                N.ForeColor = SystemColors.WindowText
                If CType(N, TreeNode).Nodes.Count > 0 Then
                    Dim NodeCol As TreeNodeCollection = N.Nodes
                    ResetFocus(NodeCol)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' MouseEventArgs already holds client coordinates, so no PointToClient call is needed. Any
    ''' button updates the remembered node, which means a right-click makes the context menu act on
    ''' the clicked node. A click on empty space leaves the previous node in place.
    ''' </summary>
    Private Sub TV_MouseDown(ByVal sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TV.MouseDown
        Dim pt As Point = New Point(e.X, e.Y)
        Dim ClickNode As TreeNode = CType(sender, TreeView).GetNodeAt(pt)
        If Not IsNothing(ClickNode) Then
            TopoNodeAtMouseDown = ClickNode
            If Not IsNothing(ClickNode) Then
                SelectNode(TV, TV.Nodes, ClickNode.Name)
                showAttributes()
            End If
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
        End If
    End Sub

    ''' <summary>
    ''' The hardware variant of the device last saved to copy.dev. It is reset to empty when an
    ''' upload starts and is set only after a successful save. CMS_DownLoad_Click compares against
    ''' it.
    ''' </summary>
    Dim HW_Variante_Copy As String = ""
    ''' <summary>
    ''' Saves the selected non-PLC device's content to copy.dev in the project device directory.
    ''' CMS_Opening hides this menu item.
    ''' </summary>
    Private Sub CMS_UpLoad_Click(ByVal sender As Object, e As System.EventArgs) Handles CMS_UpLoad.Click
        'Hochladen für Kopieren ist offen

        HW_Variante_Copy = ""
        If Not IsNothing(TopoNodeAtMouseDown) Then
            If TopoNodeAtMouseDown.Name = "PLC" Then
            Else
                Dim tmpDevice As clsDevice = Project.SearchDeviceByKey(TopoNodeAtMouseDown.Name)
                If Not IsNothing(tmpDevice) Then
                    Dim fname = Project.Info.GetProjectDeviceDir
                    fname &= "\copy.dev"
                    If tmpDevice.Instance.SaveContent(fname) = e_ErrorType.NoError Then
                        HW_Variante_Copy = tmpDevice.Instance.Identification.HWVariante
                    Else
                        MessageBox.Show("Error saving: " & fname)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads copy.dev into the selected device only if its hardware variant equals the one recorded
    ''' at upload. It then saves the result under Key.dev, and flags the project edited only if both
    ''' steps succeed. With no prior upload, the recorded variant is empty and matches only a device
    ''' whose HWVariante is empty.
    ''' </summary>
    Private Sub CMS_DownLoad_Click(ByVal sender As Object, e As System.EventArgs) Handles CMS_DownLoad.Click
        'kopieren ist noch offen
        If Not IsNothing(TopoNodeAtMouseDown) Then
            If TopoNodeAtMouseDown.Name = "PLC" Then
            Else
                Dim tmpDevice As clsDevice = Project.SearchDeviceByKey(TopoNodeAtMouseDown.Name)
                If Not IsNothing(tmpDevice) Then
                    Dim fname = Project.Info.GetProjectDeviceDir
                    fname &= "\copy.dev"
                    If tmpDevice.Instance.Identification.HWVariante = HW_Variante_Copy Then
                        If tmpDevice.Instance.LoadContent(fname) = e_ErrorType.NoError Then
                            fname = Project.Info.GetProjectDeviceDir & "\" & tmpDevice.Key & ".dev"
                            If tmpDevice.Instance.SaveContent(fname) = e_ErrorType.NoError Then
                                Project.FlagEdited = True
                            Else
                                MessageBox.Show("Error saving: " & fname)
                            End If

                        Else
                            MessageBox.Show("Error loading: " & fname)
                        End If

                    Else
                        MessageBox.Show("Different device-types: " & HW_Variante_Copy & "<>" & tmpDevice.Instance.Identification.HWVariante)
                    End If

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item is hidden in ucTopology_Load. When the remembered node is not named "PNC" and has
    ''' children, a Yes/No/Cancel question about resetting subordinate devices is shown.
    ''' </summary>
    Private Sub CMS_ResetToFactorySettings_Click(ByVal sender As Object, e As System.EventArgs) Handles CMS_ResetToFactorySettings.Click


        If TopoNodeAtMouseDown.Name <> "PNC" Then
            ' System-Server RESET
            If TopoNodeAtMouseDown.Nodes.Count > 0 Then
                Dim antwortText = "Sollen auch alle untergeordneten Geräte auf die Werkseinstellungen zurückgesetzt werden"
                MsgBox(antwortText, MsgBoxStyle.YesNoCancel, "Auf Werkseinstellungen zurücksetzen: " & TopoNodeAtMouseDown.Text)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Removes the device, rebuilds the tree and notifies the searcher and the main form. The old
    ''' node object still carries its Name after the rebuild, so the deleted key is what frmMain
    ''' receives. The first root's first child, or the root itself if it has no children, then
    ''' becomes the remembered node.
    ''' </summary>
    Private Sub CMS_Delete_Click(ByVal sender As Object, e As System.EventArgs) Handles CMS_Delete.Click
        If Not IsNothing(TopoNodeAtMouseDown) Then
            Project.RemoveDeviceByKey(TopoNodeAtMouseDown.Name)
            ShowTopology()
            If Not IsNothing(ActualDeviceSearcher) Then
                ActualDeviceSearcher.DeviceWasDeleted(0, "")
            End If
            frmMain.DeviceWasDeleted(0, TopoNodeAtMouseDown.Name)
            If TV.Nodes.Count > 0 Then
                TV.SelectedNode = TV.Nodes(0)
                If TV.Nodes(0).Nodes.Count > 0 Then TV.SelectedNode = TV.Nodes(0).Nodes(0)
                TopoNodeAtMouseDown = TV.SelectedNode
            End If
            showAttributes()
        End If
    End Sub

    Dim TV_collapsed As Boolean = False
    ''' <summary>
    ''' Clicking the label toggles between collapsing and expanding every node. The flag starts
    ''' False, so the first click collapses.
    ''' </summary>
    Private Sub lblTopology_Click(sender As Object, e As EventArgs) Handles lblTopology.Click
        TV_collapsed = Not TV_collapsed
        If TV_collapsed Then TV.CollapseAll() Else TV.ExpandAll()
    End Sub

    ''' <summary>
    ''' Finds a device's tree node by walking ParentKey links up to a root and then indexing down by
    ''' key. For example, "PLC_A#1" with parent "PLC" resolves to TV.Nodes("PLC").Nodes("PLC_A#1").
    ''' An unknown key, or a parent not yet in the tree, makes a lookup fail.
    ''' </summary>
    Private Function GetNode(ByVal parent As String) As TreeNode

        Dim s = Project.SearchDeviceByKey(parent)
        If s.ParentKey = "" Then
            Return TV.Nodes(s.Key)
        Else
            Return GetNode(s.ParentKey).Nodes(s.Key)
        End If

    End Function

    ''' <summary>
    ''' Picks an image key by substring. The tests run in a fixed order and a later match overwrites
    ''' an earlier one, so a name containing both "FCU" and "IC" ends up as "IC". No match leaves
    ''' "CATALOG". Blinking takes precedence over the online state. For example, "FCU500" while
    ''' offline gives "FCU_offline.png".
    ''' </summary>
    Private Function GetImageKey(ByVal Name As String, ByVal bOnline As Boolean, ByVal bBlink As Boolean) As String
        Dim result As String = "CATALOG"
        If Name.Contains("BCU") Then result = "BCU"
        If Name.Contains("CBFF") Then result = "CBFF"
        If Name.Contains("FCU") Then result = "FCU"
        If Name.Contains("FDU") Then result = "FDU"
        If Name.Contains("UVC") Then result = "UVC"
        If Name.Contains("TC") Then result = "TC"
        If Name.Contains("IC") Then result = "IC"
        If bBlink Then
            result &= "_blink"
        Else
            If bOnline Then
                result &= "_online"
            Else
                result &= "_offline"
            End If
        End If
        Return result & ".png"
    End Function

    ''' <summary>
    ''' Rebuilds the tree from scratch, in Project.Devices order. Roots use the "CATALOG" image, and
    ''' children get an address prefix and a state-dependent image. All nodes are then expanded and
    ''' the attribute labels emptied.
    ''' </summary>
    Public Sub ShowTopology()


        If Not IsNothing(TV.Nodes) Then TV.Nodes.Clear()

        Dim addr As String = ""
        For Each a As clsDevice In Project.Devices
            If a.ParentKey = "" Then
                ' A root whose variant name contains "PLC" is labeled with its Geraetename, or an
                ' empty label when that is Nothing. Any other root is labeled with its variant
                ' name.
                If a.DeviceTool.Info.Variants(a.VariantNumber).Name.Contains("PLC") Then
                    Dim name As String = ""
                    If Not IsNothing(a.Instance.Identification.Geraetename) Then name = a.Instance.Identification.Geraetename
                    TV.Nodes.Add(a.Key, name, "CATALOG", "CATALOG")
                Else
                    TV.Nodes.Add(a.Key, a.DeviceTool.Info.Variants(a.VariantNumber).Name, "CATALOG", "CATALOG")
                End If
            Else
                'Add Parameter-Adress
                If a.Instance.Identification.CodierschalterAdr <> 4096 Then
                    ' Any CodierschalterAdr other than 4096 becomes an uppercase hex prefix padded
                    ' to at least three digits. For example, 26 becomes "1A", then "01A", then "
                    ' [01A] ". Values with more than three hex digits are left unpadded.
                    addr = Hex(a.Instance.Identification.CodierschalterAdr)
                    If addr.Length < 2 Then addr = "0" & addr
                    If addr.Length < 3 Then addr = "0" & addr
                    addr = " [" & addr & "] "
                Else
                    addr = ""
                End If

                'Add device
                Dim s As String = a.DeviceTool.Info.Variants(a.VariantNumber).Name
                ' For KundenVariante 4, or a key containing "CBFF", "BCU465" in the variant name
                ' is rewritten to "CBFF" so GetImageKey picks the CBFF image instead of BCU. This
                ' affects only the icon; the text shown comes from Anzeigename.
                If a.Instance.Identification.KundenVariante = 4 Or a.Key.Contains("CBFF") Then
                    s = s.Replace("BCU465", "CBFF")
                End If
                GetNode(a.ParentKey).Nodes.Add(a.Key, addr & a.Instance.Identification.Anzeigename, GetImageKey(s, a.isOnline, a.isBlinking), GetImageKey(s, a.isOnline, a.isBlinking))
            End If
        Next

        TV.ExpandAll()
        ' Clears every label because the rebuild invalidated the nodes. showAttributes must run
        ' again to fill them.
        ClearAttributes(True)

    End Sub

    ''' <summary>
    ''' With bComplete False, only the name, SafetyLink, IP and MAC labels are emptied, and the
    ''' identity labels (FW, ident number, build state, serial, HW) stay as they are.
    ''' </summary>
    Private Sub ClearAttributes(bComplete As Boolean)
        If bComplete Then
            LblFW.Text = ""
            LblIdentNr.Text = ""
            LblBaustand.Text = ""
            LblSerialNr.Text = ""
            LblHW.Text = ""
        End If
        lblname.Text = ""
        Lbl_FSoE.Text = ""
        LblIPAdr.Text = ""
        LblMacAdr.Text = ""
    End Sub

    ''' <summary>
    ''' Translates the texts first, then hides the factory-reset item and empties all attribute
    ''' labels.
    ''' </summary>
    Private Sub ucTopology_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetLanguage()
        CMS_ResetToFactorySettings.Visible = False
        ClearAttributes(True)
    End Sub
    ''' <summary>
    ''' default_not_set is replaced by the main application's current language. The control is
    ''' translated, the menu items get their texts through msg keys, and showAttributes reruns
    ''' because its labels contain translated prefixes.
    ''' </summary>
    Public Sub SetLanguage(Optional lang As eLanguage = eLanguage.default_not_set) Implements iSetLanguage.SetLanguage
        If lang = eLanguage.default_not_set Then lang = Trans.CurrentLanguageMain
        Trans.SetLanguage(Me, {}, lang)

        CMS_Open.Text = msg("Geraeteparametrierung_oeffnen")
        CMS_UpLoad.Text = msg("Geraeteparametrierung_laden")
        CMS_DownLoad.Text = msg("Geraeteparametrierung_uebertragen")
        CMS_ChangeName.Text = msg("Geraetebezeichnung_aendern")
        CMS_ResetToFactorySettings.Text = msg("Werksreset")
        CMS_ChangeNetwork.Text = msg("Netzwerkkonfig_aendern")
        CMS_DownloadNetwork.Text = msg("Netzwerkkonfig_uebertragen")
        CMS_ChangeFSoE.Text = msg("FSoEkonfig_aendern")
        CMS_DownloadFSoE.Text = msg("FSoEkonfig_uebertragen")
        CMS_StartVerifyFSoE.Text = msg("FSoEkonfig_verify")
        CMS_Delete.Text = msg("Geraet_entfernen")
        CMS_SollIstVergleich.Text = msg("Soll_Ist_Vergleich")


        showAttributes()
    End Sub

    ''' <summary>
    ''' Asks the host to open the selected device's form. The root "PLC" node is ignored.
    ''' </summary>
    Private Sub CMS_Open_Click(sender As Object, e As EventArgs) Handles CMS_Open.Click
        If Not IsNothing(TopoNodeAtMouseDown) Then
            If TopoNodeAtMouseDown.Name = "PLC" Then
            Else
                RaiseEvent FormOpen(TopoNodeAtMouseDown.Name)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the node recorded by the MouseDown that precedes the double-click.
    ''' </summary>
    Private Sub TV_DoubleClick(sender As Object, e As EventArgs) Handles TV.DoubleClick
        If Not IsNothing(TopoNodeAtMouseDown) Then
            If TopoNodeAtMouseDown.Name = "PLC" Then
            Else
                RaiseEvent FormOpen(TopoNodeAtMouseDown.Name)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when no "PLC" device exists. For PLC variant 0 it returns IsBusdevice, for
    ''' variant 3 it returns Not IsBusdevice, and for any other variant it returns False.
    ''' </summary>
    Function SameBusForPLCandDevice(IsBusdevice As Boolean) As Boolean
        Dim dev As clsDevice = Project.SearchDeviceByKey("PLC")
        If Not IsNothing(dev) Then
            If dev.VariantNumber = 0 Then Return IsBusdevice
            If dev.VariantNumber = 3 Then Return Not IsBusdevice
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs only on an empty tree. It inserts variant 3 of the tool named "PLC" as the root, with
    ''' Key "PLC", no parent and Position 1, and then rebuilds. If no such tool exists, nothing is
    ''' created and the tree stays empty.
    ''' </summary>
    Private Sub CreatePLC()
        If TV.Nodes.Count = 0 Then
            Dim dev As New clsDevice
            dev.DeviceTool = DeviceTools.GetDeviceToolByName("PLC", 3)
            If IsNothing(dev.DeviceTool) Then Exit Sub
            dev.Instance = dev.DeviceTool.GetNewDevice(3)
            dev.DataInterface = Nothing
            dev.VariantNumber = 3
            dev.Key = "PLC"
            dev.ParentKey = ""
            dev.Position = 1
            Project.InsertDevice(dev, True)
            ShowTopology()
        End If
    End Sub
    ''' <summary>
    ''' Adds a discovered list-view item under the first root without a drag. It creates the root
    ''' first if needed, and skips entries already in the project. It also applies the same level
    ''' check as TV_DragOver and refuses with a message when that check fails. Unlike a drop, it
    ''' also sets BeOnline and WSOrderPath on the instance.
    ''' </summary>
    Public Sub addMember(ByRef org As ListViewItem)
        If IsNothing(org) Then Exit Sub
        Project.FlagEdited = True
        Dim parentnode As TreeNode

        If TV.Nodes.Count > 0 Then parentnode = TV.Nodes(0) Else parentnode = Nothing
        If IsNothing(parentnode) Then CreatePLC()


        ' The root is re-read because CreatePLC may just have filled the tree. If it is still
        ' empty, nothing is added.
        If TV.Nodes.Count > 0 Then parentnode = TV.Nodes(0) Else parentnode = Nothing
        If IsNothing(parentnode) Then

        Else
            ' The last subitem's text is the index into DevicesFound, matching the drop path.
            Dim anzMidafenDevice As Integer = CInt(org.SubItems.Item(org.SubItems.Count - 1).Text)
            If DevicesFound.Item(anzMidafenDevice).inProject Then Exit Sub
            Dim PositonDeviceU8Box As clsDevice = Project.SearchDeviceByKey(parentnode.Name)

            Dim bInsert As Boolean = False
            If System.Enum.IsDefined(GetType(e_CommStructure), CInt(PositonDeviceU8Box.Position) + 1) Then
                Dim tmpCommStructure As e_CommStructure = PositonDeviceU8Box.Position
                If CInt(tmpCommStructure) + 1 < CInt(PositonDeviceU8Box.DeviceTool.Info.Variants(PositonDeviceU8Box.VariantNumber).PluggedCommStructure) Then
                    tmpCommStructure = PositonDeviceU8Box.DeviceTool.Info.Variants(PositonDeviceU8Box.VariantNumber).PluggedCommStructure
                Else
                    tmpCommStructure = CType(System.Enum.Parse(GetType(e_CommStructure), CStr(CType(PositonDeviceU8Box.Position, Integer) + 1)), e_CommStructure)
                End If

                Dim variantnr As Integer
                If DeviceTools.GetDeviceToolVariantFromKey(DevicesFound.Item(anzMidafenDevice).info.key, variantnr).Variants(0).IsAllowedIn(tmpCommStructure) Then
                    If CanInsertDeviceAt(parentnode, DevicesFound.Item(anzMidafenDevice).info.key) Then bInsert = True
                End If

            End If
            ' Either an undefined next level under the root or an IsAllowedIn refusal ends up
            ' here.
            If Not bInsert Then
                MessageBox.Show("Invalid position. Please use Drag-Drop.")
                Exit Sub
            End If

            Dim NewDevice As New clsDevice
            Dim value As Integer = DevicesFound.Item(anzMidafenDevice).info.VariantNumber
            NewDevice.DeviceTool = DeviceTools.GetDeviceToolVariantFromKey(DevicesFound.Item(anzMidafenDevice).info.key, value).DeviceTool
            NewDevice.Instance = DevicesFound.Item(anzMidafenDevice).device
            NewDevice.DataInterface = New clsDataInterfaceChipCom
            NewDevice.DataInterface.CommInterface = Monitor.Item(NewDevice.Instance.Identification)
            NewDevice.Instance.ConnectedDataInterface = NewDevice.DataInterface
            NewDevice.DataInterface.CommInterface.AddClient(NewDevice.DataInterface)
            NewDevice.VariantNumber = value
            ' Same key scheme as a drop: the root's name, the found device's info Name and the
            ' next sibling number from GetMax1.
            NewDevice.Key = parentnode.Name & "_" & DevicesFound.Item(anzMidafenDevice).info.Name & "#" & GetMax1(parentnode.Nodes)
            NewDevice.ParentKey = parentnode.Name
            NewDevice.Position = CType(System.Enum.Parse(GetType(e_CommStructure), CStr(CType(PositonDeviceU8Box.Position, Integer) + 1)), e_CommStructure)

            NewDevice.ComParam = NewDevice.GetDefaultName(PositonDeviceU8Box.DeviceTool.Info.Variants(PositonDeviceU8Box.VariantNumber).SupportedComInterface)
            NewDevice.Name = "no name"
            NewDevice.isOnline = True
            NewDevice.Instance.Identification.BeOnline = True
            NewDevice.Instance.WSOrderPath = INI.Variables.WSOrderPath
            Project.InsertDevice(NewDevice, True)
            ' The entry is flagged as used and the searcher is told its index, so the same device
            ' cannot be added twice.
            DevicesFound.Item(anzMidafenDevice).inProject = True
            If Not IsNothing(ActualDeviceSearcher) Then
                ActualDeviceSearcher.DeviceWasInserted(anzMidafenDevice)
            End If

            ShowTopology()
            If IsNothing(TV.SelectedNode) Then TV.SelectedNode = TV.Nodes.Item(0)
        End If

    End Sub

    ''' <summary>
    ''' Every key release syncs the remembered node with the tree's selection, so arrow-key
    ''' navigation updates the labels. Delete removes the device only for users whose role is at
    ''' least E_OPERATOR. Afterwards the first root becomes current; the delete menu command instead
    ''' moves to its first child.
    ''' </summary>
    Private Sub TV_KeyUp(sender As Object, e As KeyEventArgs) Handles TV.KeyUp
        TopoNodeAtMouseDown = TV.SelectedNode
        If Not IsNothing(TopoNodeAtMouseDown) Then

            If e.KeyCode = Keys.Delete AndAlso INI.UserManagement.CurrentUser.Role >= e_OperatorLevel.E_OPERATOR Then
                Project.RemoveDeviceByKey(TopoNodeAtMouseDown.Name)
                ShowTopology()
                If Not IsNothing(ActualDeviceSearcher) Then
                    ActualDeviceSearcher.DeviceWasDeleted(0, "")
                End If
                frmMain.DeviceWasDeleted(0, TopoNodeAtMouseDown.Name)
                If TV.Nodes.Count > 0 Then
                    TV.SelectedNode = TV.Nodes(0)
                    TopoNodeAtMouseDown = TV.SelectedNode
                End If
            End If

            showAttributes()

        End If
    End Sub
    ''' <summary>
    ''' Does nothing for an ID that is not a device key. Otherwise it clears highlight colors on the
    ''' whole tree, selects the device's node, makes the resulting TV.SelectedNode the remembered
    ''' node, highlights it and refreshes the labels.
    ''' </summary>
    Public Sub FocusActiveDevice(ID As String)
        'Selecteer de node met key=ID
        Dim dev As clsDevice = Project.SearchDeviceByKey(ID)
        If Not IsNothing(dev) Then
            'reset nodes
            ResetFocus(TV.Nodes)
            'Select nodes
            SelectNode(TV, TV.Nodes, dev.Key)
            TopoNodeAtMouseDown = TV.SelectedNode
            TopoNodeAtMouseDown.BackColor = SystemColors.MenuHighlight
            TopoNodeAtMouseDown.ForeColor = SystemColors.HighlightText
            showAttributes()
        End If
    End Sub
    ''' <summary>
    ''' Does nothing while no node is remembered. The "PLC" node and unknown keys clear every label.
    ''' A device without Identification keeps the identity labels and clears the network ones.
    ''' Geraetetyp 0 shows the identity labels but clears the network ones. Otherwise the IP comes
    ''' from CommParameters(0) and the MAC from CommParameters(3). A Nothing or empty array shows
    ''' "?" for both.
    ''' </summary>
    Public Sub showAttributes()

        If Not IsNothing(TopoNodeAtMouseDown) Then
            Dim tmpDevice As clsDevice
            tmpDevice = Project.SearchDeviceByKey(TopoNodeAtMouseDown.Name)
            If TopoNodeAtMouseDown.Name = "PLC" Then tmpDevice = Nothing
            If Not IsNothing(tmpDevice) Then
                If Not IsNothing(tmpDevice.Instance.Identification) Then
                    LblFW.Text = "FW: " & tmpDevice.Instance.Identification.FWString
                    LblIdentNr.Text = msg("IdentNr") & ": " & tmpDevice.Instance.Identification.IdentNr
                    LblBaustand.Text = msg("Baustand") & ": " & tmpDevice.Instance.Identification.Baustand & " " & tmpDevice.Instance.Identification.Jahr & "/" & tmpDevice.Instance.Identification.KW
                    LblSerialNr.Text = msg("Seriennummer") & ": " & tmpDevice.Instance.Identification.SerialNr
                    LblHW.Text = "HW:" & tmpDevice.Instance.Identification.HWConfigStr
                    If tmpDevice.Instance.Identification.Geraetetyp = 0 Then
                        ClearAttributes(False)
                    Else
                        lblname.Text = msg("Netzwerkname") & ": " & tmpDevice.Instance.Identification.NetzwerkName
                        Lbl_FSoE.Text = "SafetyLink: " & tmpDevice.Instance.Identification.AnzeigeFSoE
                        If Not IsNothing(tmpDevice.Instance.Identification.CommParameters) Then
                            If tmpDevice.Instance.Identification.CommParameters.Length > 0 Then
                                LblIPAdr.Text = msg("IPAdr") & ": " & tmpDevice.Instance.Identification.CommParameters(0)
                                LblMacAdr.Text = msg("MACAdr") & ": " & tmpDevice.Instance.Identification.CommParameters(3)
                            Else
                                LblMacAdr.Text = msg("MACAdr") & ":?"
                                LblIPAdr.Text = msg("IPAdr") & ":?"
                            End If
                        Else
                            LblMacAdr.Text = msg("MACAdr") & ":?"
                            LblIPAdr.Text = "IP-Adress: ?"
                        End If
                    End If
                Else
                    ClearAttributes(False)
                End If
            Else
                ClearAttributes(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Edits the device name in the parameter dialog. Offline devices are only marked edited and
    ''' redrawn. Online devices have the name written through the monitor. On a failed write, the
    ''' labels and tree are refreshed from current data, and the project is marked edited only on
    ''' success.
    ''' </summary>
    Private Sub CMS_ChangeName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMS_ChangeName.Click
        Using frmname As New frmDeviceParameter

        Dim tmpdevice As clsDevice = Project.SearchDeviceByKey(TopoNodeAtMouseDown.Name)
        frmname.device = tmpdevice.Instance
        frmname.bEditDeviceName = True
        frmname.ParameterMode = frmDeviceParameter.eParameterMode.E_MODIFY_DEVICE
        frmname.ShowDialog()
        If frmname.bHasChanged Then
            TV.Select()
            If frmname.device.Identification.BeOnline Then
                ' Firmware strings containing "040D" use a fixed argument set and no password
                ' prompt.
                If frmname.device.Identification.FWString.Contains("040D") Then
                    If Monitor.ChangeMidafenDeviceName(frmname.device.Identification, 4660, "040") = e_ErrorType.NoError Then
                        Project.FlagEdited = True
                    Else
                        showAttributes()
                        ShowTopology()
                    End If

                Else

                    Dim bPWMatch As Boolean = True
                    Dim frmpw As New frmPasswordDlg

                    ' Firmware containing "0400" or "051" sets Streaming_Device_name and skips the
                    ' password dialog, with iPW 0. Any other firmware asks for a password, and the
                    ' write happens only when Match is above zero.
                    If frmname.device.Identification.FWString.Contains("0400") Or frmname.device.Identification.FWString.Contains("051") Then
                        frmname.device.Identification.Streaming_Device_name = True
                        frmpw.iPW = 0
                    Else
                        frmpw.ShowDialog()
                        bPWMatch = frmpw.Match > 0
                    End If

                    If bPWMatch Then

                        If Monitor.ChangeMidafenDeviceName(frmname.device.Identification, CUShort(frmpw.Password), "") = e_ErrorType.NoError Then
                            Project.FlagEdited = True
                        Else
                            showAttributes()
                            ShowTopology()
                        End If
                    End If
                    frmpw.Dispose()
                End If
            Else
                Project.FlagEdited = True
                showAttributes()
                ShowTopology()
            End If
        Else
            MessageBox.Show(msg("msgNoDataChanged"))
            Exit Sub
        End If
        End Using

    End Sub

    ''' <summary>
    ''' Edits network settings in the dialog. For online devices on a serial interface, the change
    ''' is sent with a password and the pre-dialog values are restored if the password is refused.
    ''' On any other interface, the change is sent by MAC address and the device is marked offline.
    ''' Offline devices are only marked edited and redrawn.
    ''' </summary>
    Private Sub CMS_ChangeNetwork_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMS_ChangeNetwork.Click
        Using frmParam As New frmDeviceParameter
        Dim tmpdevice As clsDevice = Project.SearchDeviceByKey(TopoNodeAtMouseDown.Name)
        ' CommParameters and NetzwerkName are snapshotted before the dialog edits them in place,
        ' so they can be restored if the password is rejected. When CommParameters is Nothing
        ' no copy of it is kept.
        If Not IsNothing(tmpdevice.Instance.Identification.CommParameters) Then
            ReDim tmpdevice.Instance.Identification.CommParameters_copy(tmpdevice.Instance.Identification.CommParameters.Length - 1)
            For i = 0 To tmpdevice.Instance.Identification.CommParameters_copy.Length - 1
                tmpdevice.Instance.Identification.CommParameters_copy(i) = tmpdevice.Instance.Identification.CommParameters(i)
            Next
        Else
            tmpdevice.Instance.Identification.CommParameters_copy = Nothing
        End If
        tmpdevice.Instance.Identification.NetzwerkName_copy = tmpdevice.Instance.Identification.NetzwerkName

        frmParam.device = tmpdevice.Instance
        frmParam.bBusdevice = True
        frmParam.bEditDeviceName = False
        frmParam.ParameterMode = frmDeviceParameter.eParameterMode.E_MODIFY_DEVICE
        frmParam.ShowDialog()
        If frmParam.bHasChanged Then
            TV.Select()
            If frmParam.device.Identification.BeOnline Then
                If (INI("ComInterface", "") = "Serial") Then
                    Dim bPWMatch As Boolean = True
                    Dim frmpw As New frmPasswordDlg
                    ' Firmware containing "0400" skips the password prompt with iPW 0. Otherwise
                    ' the dialog's Match must be above zero.
                    If frmParam.device.Identification.FWString.Contains("0400") Then
                        frmpw.iPW = 0
                    Else
                        frmpw.ShowDialog()
                        bPWMatch = frmpw.Match > 0
                    End If

                    If bPWMatch Then
                        If Monitor.ChangeNetworkDeviceSerial(frmParam.device.Identification, CUShort(frmpw.Password)) = e_ErrorType.NoError Then
                            Project.FlagEdited = True
                        Else
                            showAttributes()
                            ShowTopology()
                        End If
                    Else
                        tmpdevice.Instance.Identification.NetzwerkName = tmpdevice.Instance.Identification.NetzwerkName_copy
                        If Not IsNothing(tmpdevice.Instance.Identification.CommParameters_copy) Then
                            ' Copies the snapshot back element by element, over the length of the
                            ' current CommParameters array.
                            For i = 0 To tmpdevice.Instance.Identification.CommParameters.Length - 1
                                tmpdevice.Instance.Identification.CommParameters(i) = tmpdevice.Instance.Identification.CommParameters_copy(i)
                            Next
                        End If
                    End If
                    frmpw.Dispose()

                Else
                    ' The MAC address and scan flag come from the dialog. The device is then shown
                    ' as offline.
                    Monitor.ChangeNetworkDevice(frmParam.MacAddress, frmParam.ScanDevice)
                    tmpdevice.isOnline = False
                    Project.FlagEdited = True
                    showAttributes()
                    ShowTopology()
                End If
            Else
                Project.FlagEdited = True
                showAttributes()
                ShowTopology()
            End If
        Else
            MessageBox.Show(msg("msgNoDataChanged"))
            Exit Sub
        End If
        End Using
    End Sub
    Private Sub CMS_ChangeFSoE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMS_ChangeFSoE.Click
    End Sub
    ''' <summary>
    ''' Writes the master/slave configuration to the selected device, skipping the "PLC" node.
    ''' CMS_Opening currently keeps this item hidden.
    ''' </summary>
    Private Sub CMS_DownloadFSoE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMS_DownloadFSoE.Click
        If Not IsNothing(TopoNodeAtMouseDown) Then
            If TopoNodeAtMouseDown.Name = "PLC" Then
            Else
                Dim dev As clsDevice = Project.SearchDeviceByKey(TopoNodeAtMouseDown.Name)
                If Not IsNothing(dev) Then dev.Instance.WriteMasterSlaveConfig(True, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Configures the menu for the remembered device. Open is always enabled. Renaming needs a role
    ''' above E_OPERATOR, deleting needs at least E_OPERATOR, and network and FSoE items need at
    ''' least E_ADMIN. The network item is shown only when Geraetetyp is above zero. Without a
    ''' device the menu is cancelled with a message.
    ''' </summary>
    Private Sub CMS_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CMS.Opening

        Dim bSerial As Boolean = (INI("ComInterface", "") = "Serial")
        Dim dev As clsDevice = Nothing
        Dim DevIsBu As Boolean = False
        Dim HasSL As Boolean = False
        Dim NoDevice As Boolean = False
        If Not IsNothing(TopoNodeAtMouseDown) Then
            dev = Project.SearchDeviceByKey(TopoNodeAtMouseDown.Name)
            If Not IsNothing(dev) Then
                DevIsBu = dev.Instance.Identification.Geraetetyp > 0
                HasSL = dev.Instance.Identification.FSoE_active > 1
                CMS_Open.Enabled = True
                CMS_ChangeName.Enabled = (INI.UserManagement.CurrentUser.Role > e_OperatorLevel.E_OPERATOR)
                CMS_Delete.Enabled = (INI.UserManagement.CurrentUser.Role >= e_OperatorLevel.E_OPERATOR)
                CMS_ChangeNetwork.Visible = DevIsBu
                CMS_ChangeNetwork.Enabled = (INI.UserManagement.CurrentUser.Role >= e_OperatorLevel.E_ADMIN)

                ' HasSL is forced to False after being computed, so the four FSoE items are always
                ' hidden, whatever the interface or device type.
                HasSL = False
                CMS_ChangeFSoE.Visible = (Not bSerial) And DevIsBu And HasSL
                CMS_ChangeFSoE.Enabled = (INI.UserManagement.CurrentUser.Role >= e_OperatorLevel.E_ADMIN)
                CMS_DownloadFSoE.Visible = (Not bSerial) And DevIsBu And HasSL
                CMS_DownloadFSoE.Enabled = (INI.UserManagement.CurrentUser.Role >= e_OperatorLevel.E_ADMIN)
                CMS_ReadFSoE.Visible = (Not bSerial) And DevIsBu And HasSL
                CMS_ReadFSoE.Enabled = (INI.UserManagement.CurrentUser.Role >= e_OperatorLevel.E_ADMIN)
                CMS_StartVerifyFSoE.Visible = (Not bSerial) And DevIsBu And HasSL
                CMS_StartVerifyFSoE.Enabled = (INI.UserManagement.CurrentUser.Role >= e_OperatorLevel.E_ADMIN)

                ' For the root, every item is disabled first, and then only delete and rename are
                ' re-enabled by role.
                If TopoNodeAtMouseDown.Name = "PLC" Then
                    For i = 0 To CMS.Items.Count - 1
                        CMS.Items.Item(i).Enabled = False
                    Next
                    CMS_Delete.Enabled = (INI.UserManagement.CurrentUser.Role >= e_OperatorLevel.E_OPERATOR)
                    CMS_ChangeName.Enabled = (INI.UserManagement.CurrentUser.Role > e_OperatorLevel.E_OPERATOR)

                End If
                CMS_Separator1.Visible = (TopoNodeAtMouseDown.Name <> "PLC")
                CMS_Separator2.Visible = (TopoNodeAtMouseDown.Name <> "PLC")
                CMS_SollIstVergleich.Visible = (TopoNodeAtMouseDown.Name <> "PLC")
                CMS_Open.Visible = (TopoNodeAtMouseDown.Name <> "PLC")
                ' Upload and download are hidden for every device, so the copy commands cannot be
                ' reached from this menu.
                CMS_UpLoad.Visible = False 'oder Unvollstaendig??
                CMS_DownLoad.Visible = False
            Else
                NoDevice = True
            End If
        Else
            NoDevice = True
        End If
        If NoDevice Then
            MessageBox.Show("Please select a device before opening menu.")

            e.Cancel = True

        End If
    End Sub

    Private Sub CMS_DownloadNetwork_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMS_DownloadNetwork.Click

    End Sub

    ''' <summary>
    ''' Only shows a message that the function is not yet available.
    ''' </summary>
    Private Sub SollIstVergleichToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMS_SollIstVergleich.Click
        MessageBox.Show("Funktion noch nicht enthalten!")
    End Sub

    ''' <summary>
    ''' Reads the master and then the slave configuration of the selected non-PLC device.
    ''' CMS_Opening hides this item as well.
    ''' </summary>
    Private Sub CMS_ReadFSoE_Click(sender As Object, e As EventArgs) Handles CMS_ReadFSoE.Click
        If Not IsNothing(TopoNodeAtMouseDown) Then
            If TopoNodeAtMouseDown.Name = "PLC" Then
            Else
                Dim dev As clsDevice = Project.SearchDeviceByKey(TopoNodeAtMouseDown.Name)
                If Not IsNothing(dev) Then
                    dev.Instance.ReadMasterConfig()
                    dev.Instance.ReadSlaveConfig()
                End If
            End If
        End If

    End Sub

    Private Sub TV_KeyDown(sender As Object, e As KeyEventArgs) Handles TV.KeyDown


    End Sub
End Class
