Imports TalriZo

''' <summary>
''' Data logger window of one device: the device's logged process values (LogData
''' K1LoggerElements) with their latest value, refreshed every second.
''' </summary>
Public Class frmK1Logger
    Implements iSetLanguage

    Public Id As String = ""
    Public myFramework As iFrameworkCallback
    ''' <summary>
    ''' Only the constructor sets this field, and every refresh reads LogData through it.
    ''' </summary>
    Private myDevice As clsDevice

    Public Sub New(ByVal dev As clsDevice)
        InitializeComponent()
        myDevice = dev
    End Sub

    Private Sub frmK1Logger_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetLanguage()
        ShowValues()
        TmrRefresh.Enabled = True
    End Sub

    Private Sub ShowValues()
        ' The list is rebuilt from scratch on each call, so it always mirrors what LogData holds
        ' at that moment.
        LvValues.Items.Clear()
        Dim log As clsLogData = myDevice.Instance.LogData
        If IsNothing(log) OrElse IsNothing(log.K1LoggerElements) Then Exit Sub
        For Each k As KeyValuePair(Of String, clsK1Logger) In log.K1LoggerElements
            If Not k.Value.enabledInLogger Then Continue For
            Dim sValue As String = ""
            ' The latest value is the last array element: Value {3, 5, 7} shows "7", while Nothing
            ' or an empty array shows "".
            If Not IsNothing(k.Value.Value) AndAlso k.Value.Value.Length > 0 Then sValue = k.Value.Value(k.Value.Value.Length - 1).ToString
            LvValues.Items.Add(New ListViewItem({k.Value.Name, sValue, k.Value.unit}))
        Next
    End Sub

    Private Sub TmrRefresh_Tick(sender As Object, e As EventArgs) Handles TmrRefresh.Tick
        ShowValues()
    End Sub

    Private Sub frmK1Logger_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The timer stops before the framework is told, so no tick runs ShowValues on the closed
        ' form.
        TmrRefresh.Enabled = False
        If Not IsNothing(myFramework) Then myFramework.frmClosing(Id)
    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = clsDLLMLSupport.eLanguage.en) Implements iSetLanguage.SetLanguage
        Trans.SetLanguage(Me, {}, lang)
    End Sub
End Class
