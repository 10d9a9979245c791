Imports TalriZo
Imports TalriZo.Types

''' <summary>
''' The devices the monitor reports online. Each found device is kept in DevicesFound (its index
''' stays valid while the program runs) and listed with that index in the last column; a device
''' is put into the project by dragging it onto the topology or with Add (AddTopologyMember).
''' </summary>
Public Class frmTopologyScan
    Implements iSearchCallback
    Implements iSetLanguage

    ''' <summary>
    ''' Id is passed to myFramework.frmClosing on close. myFramework must be set by the caller,
    ''' because Add calls AddTopologyMember on it without a check.
    ''' </summary>
    Public Id As String = ""
    Public myFramework As iFrameworkCallback
    ''' <summary>The DevicesFound indexes whose device reports blinking (kept over Refresh_Display).</summary>
    Private Blinking As New List(Of Integer)

    Private Sub frmTopologyScan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The shared ActualDeviceSearcher points at this window while it is open. FormClosed
        ' clears it only if it still points here, so a window registered later is not unhooked.
        ActualDeviceSearcher = Me
        SetLanguage()
        ' The role is applied before the list is filled; dragging also depends on it, since
        ' ItemDrag checks BtnAdd.Enabled.
        Refresh_userrole()
        Refresh_Display()
    End Sub

    Private Sub frmTopologyScan_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If ActualDeviceSearcher Is Me Then ActualDeviceSearcher = Nothing
        If Not IsNothing(myFramework) Then myFramework.frmClosing(Id)
    End Sub

    ''' <summary>Adding changes the project: only for roles that may save it.</summary>
    Public Sub Refresh_userrole()
        ' Only roles above OPERATOR get Add and drag-and-drop.
        BtnAdd.Enabled = INI.UserManagement.CurrentUser.Role > e_UserRole.OPERATOR
    End Sub

    Private Shared Function GetMac(ByVal id As clsIdentifikation) As String
        ' The MAC is the fourth comm parameter. It is upper-cased so comparisons ignore case, and
        ' it is empty when the parameters are missing, shorter than four or Nothing there.
        If IsNothing(id.CommParameters) OrElse id.CommParameters.Length < 4 OrElse IsNothing(id.CommParameters(3)) Then Return ""
        Return UCase(id.CommParameters(3))
    End Function

    Private Shared Function IsSameDevice(ByVal a As clsIdentifikation, ByVal b As clsIdentifikation) As Boolean
        ' When a has a MAC, only MACs are compared, so a device without a MAC never matches one
        ' that has it. Otherwise serial and ident numbers must both agree.
        If GetMac(a) <> "" Then Return GetMac(a) = GetMac(b)
        Return a.SerialNr = b.SerialNr And a.IdentNr = b.IdentNr
    End Function

    Private Function FindFound(ByVal id As clsIdentifikation) As Integer
        ' Linear search returning the first matching index, or -1.
        For i As Integer = 0 To DevicesFound.Count - 1
            If IsSameDevice(DevicesFound.Item(i).identData, id) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Takes the monitor's online devices into DevicesFound (the plug-in is found by
    ''' DeviceTools.SearchDevice) and lists them.
    ''' </summary>
    Public Sub Refresh_Display()
        ' DevicesFound is created once and never cleared here, so an index stays tied to its
        ' device across refreshes. The list shows only devices online now.
        If IsNothing(DevicesFound) Then DevicesFound = New List(Of clsFoundDevice)
        LvDevices.Items.Clear()
        If IsNothing(Monitor) Then Exit Sub
        Dim online() As clsIdentifikation = Monitor.GetOnlineDevices()
        If IsNothing(online) Then Exit Sub
        For Each id As clsIdentifikation In online
            ' Incomplete identifications are skipped until a later refresh delivers them complete.
            If IsNothing(id) OrElse Not id.isComplete() Then Continue For
            Dim nr As Integer = FindFound(id)
            If nr < 0 Then
                Dim found As New clsFoundDevice
                found.identData = id
                found.device = DeviceTools.SearchDevice(id, found.info)
                ' A device for which no plug-in is found is neither kept nor listed, and it is
                ' searched again on the next refresh.
                If IsNothing(found.device) Then Continue For
                DevicesFound.Add(found)
                ' The new entry's index is the last position; for example, the third device found
                ' gets 2.
                nr = DevicesFound.Count - 1
            End If
            With DevicesFound.Item(nr)
                ' inProject is worked out again on every refresh, so devices added or deleted in
                ' the project change their mark.
                .inProject = Not IsNothing(Project.SearchDeviceByIdent(id, True))
                ' The columns are plug-in name, display name, firmware, first comm parameter, MAC,
                ' in-project mark and the DevicesFound index. Other handlers read that index back
                ' from the last column.
                Dim item As New ListViewItem({ .info.Name, id.Anzeigename(), id.FWString, If(IsNothing(id.CommParameters), "", id.CommParameters(0)), GetMac(id), If(.inProject, "x", ""), nr.ToString})
                If .inProject Then item.ForeColor = SystemColors.GrayText
                ' The rows were cleared, so the blink highlight is restored from Blinking.
                If Blinking.Contains(nr) Then item.BackColor = Color.Yellow
                LvDevices.Items.Add(item)
            End With
        Next
    End Sub

    Public Sub Refresh_Blink(ByVal bBlink As Boolean, ByVal id As clsIdentifikation)
        Dim nr As Integer = FindFound(id)
        ' Remove before Add keeps each index in Blinking at most once.
        Blinking.Remove(nr)
        If bBlink Then Blinking.Add(nr)
        For Each item As ListViewItem In LvDevices.Items
            ' Rows are matched through the index kept in their last column.
            If CInt(item.SubItems(item.SubItems.Count - 1).Text) = nr Then
                ' Switching blinking off gives the row the normal window background again.
                item.BackColor = If(bBlink, Color.Yellow, SystemColors.Window)
            End If
        Next
    End Sub

    Public Sub DeviceWasInserted(ByVal nr As Integer) Implements iSearchCallback.DeviceWasInserted
        ' Any insert in the project rebuilds the whole list, which refreshes the in-project marks.
        Refresh_Display()
    End Sub

    Public Sub DeviceWasDeleted(Optional ByVal codierNr As Integer = 0, Optional Bezeichnung As String = "") Implements iSearchCallback.DeviceWasDeleted
        Refresh_Display()
    End Sub

    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        Refresh_Display()
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        For Each item As ListViewItem In LvDevices.SelectedItems
            ' Selected devices already in the project are skipped; each other selected row is
            ' added.
            If Not DevicesFound.Item(CInt(item.SubItems(item.SubItems.Count - 1).Text)).inProject Then
                myFramework.AddTopologyMember(item)
            End If
        Next
        ' The list is rebuilt so the devices just added show as in the project.
        Refresh_Display()
    End Sub

    Private Sub SendBlink(ByVal bOn As Boolean)
        If IsNothing(Monitor) Then Exit Sub
        For Each item As ListViewItem In LvDevices.SelectedItems
            Dim id As clsIdentifikation = DevicesFound.Item(CInt(item.SubItems(item.SubItems.Count - 1).Text)).identData
            ' By MAC where the device has one, else by IP.
            If GetMac(id) <> "" Then
                ' The first argument tells the monitor how to address the device: False sends by
                ' MAC, True by the first comm parameter.
                Monitor.SendBlinkCommand(False, bOn, id.CommParameters(3))
            ElseIf Not IsNothing(id.CommParameters) Then
                Monitor.SendBlinkCommand(True, bOn, id.CommParameters(0))
            End If
        Next
    End Sub

    Private Sub BtnBlinkOn_Click(sender As Object, e As EventArgs) Handles BtnBlinkOn.Click
        SendBlink(True)
    End Sub

    Private Sub BtnBlinkOff_Click(sender As Object, e As EventArgs) Handles BtnBlinkOff.Click
        SendBlink(False)
    End Sub

    Private Sub LvDevices_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles LvDevices.ItemDrag
        ' Rows are dragged as copies, and only when adding is allowed for the current role.
        If BtnAdd.Enabled Then LvDevices.DoDragDrop(e.Item, DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' Without an argument the texts are set for English.
    ''' </summary>
    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
