Imports System.IO
Imports TalriZo
Imports Xunit

''' <summary>
''' The shared library as the main program uses it: the plug-in loader over the built output
''' folder, the dongle check.
''' </summary>
Public Class TalriZoTests

    ''' <summary>The folder every part builds into, beside this one (tests/bin).</summary>
    Friend Shared ReadOnly Property OutputFolder As String
        Get
            ' Uses CodeBase rather than Location so the path starts from where the assembly was
            ' built, not from a shadow copy; from a directory A\B\C the two ".." steps give A, and
            ' the result is A\bin.
            Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(TalriZoTests).Assembly.CodeBase).LocalPath), "..", "..", "bin"))
        End Get
    End Property

    <Fact>
    Public Sub LoaderFindsThePlcToolInTheOutputFolder()
        ' The loader scans the whole output folder, so the PLC tool is found among every other
        ' tool built there.
        Dim tools = clsDeviceToolEnumerator.GetDeviceTools(OutputFolder)
        ' Single fails the test if no tool, or more than one, reports the name "PLC".
        Dim plc = tools.Single(Function(t) t.Info.Name = "PLC")
        Assert.Equal(4, plc.Info.Variants.Length)
        Assert.Equal("NC_PLC_PLCSPS", plc.Info.Variants(3).key)
        Assert.True(plc.Info.Variants(0).IsAllowedIn(Types.e_CommStructure.PLC))
        ' Variant 3 is the one whose key was checked above, so the device created here belongs to
        ' that variant.
        Dim device As iDevice = plc.GetNewDevice(3)
        Assert.Equal("clsDevicePLC", device.GetType.Name)
        Dim framework As New RecordingFramework
        ' The framework is connected before the form is created, so the form's closing is reported
        ' to the recorder.
        plc.ConnectedFramework = framework
        Using frm = plc.GetNewForm("PLC 1", device)
            frm.Show()
            ' Lets the shown form handle its pending window messages before its caption is
            ' checked.
            Application.DoEvents()
            Assert.Equal("PLC 1", frm.Text)
            frm.Close()
        End Using
        ' The close must be reported exactly once, with the form's name as its ID.
        Assert.Equal({"PLC 1"}, framework.Closed.ToArray())
    End Sub

    <Fact>
    Public Sub LoaderRefusesAToolWithOtherIdentification()
        ' A fresh folder for each run (GUID in "N" form, digits only), so no other tool can be
        ' found there.
        Dim folder = Path.Combine(Path.GetTempPath(), "loader" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Try
            ' Only this test assembly is in the folder, so its AcceptedTool and OtherVersionTool
            ' are the candidates; the loader must keep the first and drop the second.
            File.Copy(GetType(TalriZoTests).Assembly.Location, Path.Combine(folder, "Tests.dll"))
            Dim tools = clsDeviceToolEnumerator.GetDeviceTools(folder)
            Assert.Equal({"accepted"}, tools.Select(Function(t) t.Info.Name).ToArray())
        Finally
            ' The recursive delete runs in Finally, so the folder is removed even when an
            ' assertion fails.
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub DongleCheckFindsNoKey()
        ' Starts at -1 so the assertion below shows that the check wrote 0 back.
        Dim feature As Integer = -1
        Assert.False(New clsHaspKey().GetHaspAccess(feature))
        Assert.Equal(0, feature)
        Assert.Equal(0, New clsHaspKey().GetHaspUserID())
    End Sub
End Class

''' <summary>The framework side of a plug-in window's events, as the main program receives them.</summary>
Public Class RecordingFramework
    Implements iFrameworkCallback
    ''' <summary>
    ''' Keeps the IDs passed to frmClosing, in the order they arrive.
    ''' </summary>
    Public ReadOnly Closed As New List(Of String)
    Public ReadOnly Messages As New List(Of Integer)
    Public Sub frmClosing(ID As String) Implements iFrameworkCallback.frmClosing
        Closed.Add(ID)
    End Sub
    Public Sub frmGotFocus(ID As String) Implements iFrameworkCallback.frmGotFocus
    End Sub
    Public Sub LogbookEntry(Change As Types.clsProjectChanges) Implements iFrameworkCallback.LogbookEntry
    End Sub
    Public Sub GlobalException(ex As Exception) Implements iFrameworkCallback.GlobalException
    End Sub
    ''' <summary>
    ''' Only the message number is kept; the handle and both parameters are ignored.
    ''' </summary>
    Public Sub SendMessage2Framework(hndle As Integer, wMessage As Integer, wPara As Integer, lPara As Integer) Implements iFrameworkCallback.SendMessage2Framework
        Messages.Add(wMessage)
    End Sub
    Public Sub ResetKeys() Implements iFrameworkCallback.ResetKeys
    End Sub
    Public Sub SendRestartInterface(startorstop As Integer) Implements iFrameworkCallback.SendRestartInterface
    End Sub
    Public Sub AddTopologyMember(ByRef Item As ListViewItem) Implements iFrameworkCallback.AddTopologyMember
    End Sub
End Class

''' <summary>Device tools the loader test puts into a folder of its own.</summary>
Public Class AcceptedTool
    Inherits clsBaseDeviceTool
    ''' <summary>
    ''' The name and an empty variant list are all this tool supplies; its identification comes from
    ''' clsBaseDeviceTool.
    ''' </summary>
    Public Overrides Function Info() As iDeviceTool.clsDeviceToolInfo
        Return New iDeviceTool.clsDeviceToolInfo With {.Name = "accepted", .Variants = {}}
    End Function
End Class

Public Class OtherVersionTool
    Implements iDeviceTool
    Public Function PrideToIdentification() As iDeviceTool.s_InterfaceInfo Implements iDeviceTool.PrideToIdentification
        ' Reports interface version "0.2", the identification the loader test expects to be
        ' refused.
        Return New iDeviceTool.s_InterfaceInfo With {.DLLType = "Lantevex LorleZo Device Tool", .InterfaceVersion = "0.2"}
    End Function
    Public Function Info() As iDeviceTool.clsDeviceToolInfo Implements iDeviceTool.Info
        Return New iDeviceTool.clsDeviceToolInfo With {.Name = "other version"}
    End Function
    Public Function GetNewForm(Name As String, ByRef Device As iDevice) As Form Implements iDeviceTool.GetNewForm
        Return Nothing
    End Function
    ''' <summary>
    ''' Like the other members here, this is a stub, since the tool only has to be identified and
    ''' refused.
    ''' </summary>
    Public Function GetNewDevice(VariantNumber As Integer) As iDevice Implements iDeviceTool.GetNewDevice
        Return Nothing
    End Function
    Public WriteOnly Property ConnectedFramework As iFrameworkCallback Implements iDeviceTool.ConnectedFramework
        Set(value As iFrameworkCallback)
        End Set
    End Property
    Public Function GetNewDeviceByIdent(IdentData As clsIdentifikation, ByRef variantInfo As iDeviceTool.s_Variant) As iDevice Implements iDeviceTool.GetNewDeviceByIdent
        Return Nothing
    End Function
End Class
